' Holds the main ribbon form's shared state as fields that other parts of the partial class read
' and set, and adds its constructor and disposal. Most fields start with fixed defaults, such as a
' reading volume of 100 and a Loading flag that begins true.
Option Explicit On

Imports System.Net
Imports System.Text
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Public Version As Integer = 2808

    Public DomainChecking As Boolean = False

    Public WasReadingBeforePhonics As Boolean = False

    Dim AnnouncePreload As Boolean = True

    Dim ExplainLearnModeWait As Boolean = False

    ''' <summary>
    ''' This and BadURLs below each hold entries separated by a pipe character.
    ''' </summary>
    Public BadTitle As String = "blank|about:blank|no page to display"

    Public BadURLs As String = "http:///|res:"

    Public PhoneticLearning As Boolean = False

    Public AskedForRegistration As Boolean = False

    Dim CreatingNewDocument As Boolean = False

    Dim StationCount As Integer = -1

    Dim FavoriteStation As String = "http://www.feeds.example/feedscripts/usatoday.com news - top stories.fmr"

    Dim Theme As Integer = 0

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 101 entries, indexes 0 through 100.
    ''' </summary>
    Dim VoiceFormats(100) As Integer

    Dim Cookie As String = ""

    Dim CurInetFile As Integer = 0
    Dim MaxInetFile As Integer = 0

    Public SkipRadioRead As Boolean = False

    Public RegistrationDone As Boolean = False

    Public CurUser As String = ""

    Public IgnoreRSS As Boolean = False

    Public EraseDomains As New System.Text.StringBuilder

    Dim RSSFeeds As New System.Text.StringBuilder

    Public LastAd As Integer = 20

    Dim tmrRSSCount As Integer = -1

    Dim DownloadedFiles As New System.Text.StringBuilder

    Dim setup3 As String = ""

    Public UnloadedBookshelfPages As New System.Text.StringBuilder

    Public Radio As String = ""

    Public RadioIcons As String = ""

    Public SearchType As String = "Web"

    Public SearchSite As String = "Google"

    Public UserAgent As String = "soda"

    Public AgentName As String = ""

    Public ReadingVolume As Integer = 100

    Public Loading As Boolean = True

    Public Unloading As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to run first so the designer-built controls exist before other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, not during finalization, and
        ' the base form then disposes its own resources either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
