Imports System.Security.Permissions

Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Text

Imports System.Net
Imports System.Net.Mime.MediaTypeNames

Imports Microsoft.Win32

Imports System.Windows

Imports System.Threading
Imports DevComponents.Editors
Imports DevComponents.DotNetBar

Imports System.Web
Imports MelnoRex.Functions
Imports SHDocVw

Imports mshtml
Imports SpeechLib
Imports MelnoRex.GlobalVariables
Imports System.Runtime.InteropServices.Marshal
Imports DevComponents.DotNetBar.Rendering
Imports AxAgentObjects
Imports AgentObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tmrBookshelfAudio As System.Windows.Forms.Timer
    Friend WithEvents Inet As AxInetCtlsObjects.AxInet
    Friend WithEvents tmrRss As System.Windows.Forms.Timer
    Friend WithEvents wbAd As AxSHDocVw.AxWebBrowser
    Friend WithEvents barStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents bSecureIcon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboRSS As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents CurProgress As DevComponents.DotNetBar.ProgressBarItem
    Friend WithEvents uDataInter1 As AxDataInter.AxuDataInter
    Friend WithEvents wbUsers As AxSHDocVw.AxWebBrowser
    Friend WithEvents balloonTip As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents FontLarger As DevComponents.Editors.ComboItem
    Friend WithEvents FontNormal As DevComponents.Editors.ComboItem
    Friend WithEvents FontSmaller As DevComponents.Editors.ComboItem
    Friend WithEvents FontSmallest As DevComponents.Editors.ComboItem
    Friend WithEvents RibbonBar15 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents bPhonics As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents wbPhonics As AxSHDocVw.AxWebBrowser
    Friend WithEvents ControlContainerItem15 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem14 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer40 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bRegister As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bLoadArrays As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Inet2 As AxInetCtlsObjects.AxInet
    Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
    Friend WithEvents DockSite4 As DevComponents.DotNetBar.DockSite
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents Office2007StartButton1 As DevComponents.DotNetBar.Office2007StartButton
    Friend WithEvents ItemContainer39 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer41 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer42 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer43 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents labelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer44 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonPanel5 As DevComponents.DotNetBar.RibbonPanel
    Friend WithEvents rtView As DevComponents.DotNetBar.RibbonTabItem
    Friend WithEvents RibbonBar11 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer45 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer46 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents chkSummaryOnly As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents RibbonBar14 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer25 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bMP3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer29 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bSetAudioFolder As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bViewAudioFiles As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar4 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer13 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bIE As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bFirefox As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar3 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer12 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bCopy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bClipboard As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar10 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer30 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bLoadPF As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer31 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents chkAutoFriendly As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer32 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents chkExcludeDomain As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer26 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents scrPitch As DevComponents.DotNetBar.SliderItem
    Friend WithEvents scrSpeed As DevComponents.DotNetBar.SliderItem
    Friend WithEvents RibbonBar13 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer15 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents cboVoices As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemContainer16 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents lFormat As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboFormat As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents rbReadOptions As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer34 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents bRead As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents bSkipSentence As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer21 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer27 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents cboMode As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents bPronounce As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ThemeVistaGlass As DevComponents.Editors.ComboItem

#Region "Variables"

    'phonics training.

    Dim AgentHeight As Integer
    Dim AgentWidth As Integer
    Public OneSecond As Double

    ''' <summary>
    ''' The count is held apart from the array, so changing one leaves the other as it was. Stations
    ''' is Nothing until it is first ReDimmed.
    ''' </summary>
    Dim Stations() As String

    '------------------------------------------------------------
    'Compare strings accounting for language-specific character
    'groupings in the Arabic Langauge Code.
    '------------------------------------------------------------
    Private Const CHARSET_ENGINEPHONETIC As Short = 2
    'Legal options for the language dependent comparison flags. 
    Private Const REG_HKLM_IE50_GUID As String = "HKLM\Software\Microsoft\Internet Explorer\Extensions\{10954C80-4F0F-11d3-B17C-00C0DFE39736}\"
    Private NumPhonemes As Integer

    ''' <summary>
    ''' Late-bound like Words, so a misspelt member surfaces only when the line runs.
    ''' </summary>
    Public AdTags As Object

    'Word Array
    Dim FirstUse As Object 'ID of user the first time using program.

    'Inet Internet Controls: Variables
    ''' <summary>
    ''' Long is 64 bits here, so assigning this count to an Integer raises an OverflowException once
    ''' it passes 2,147,483,647.
    ''' </summary>
    Dim AdCount As Long 'This is the current ad count.


#End Region

    ''' <summary>
    ''' FormPage, FormID and FormData all start as Nothing. UBound or indexing on any of them throws
    ''' until it has been ReDimmed, and nothing in these declarations keeps their lengths equal.
    ''' </summary>
    Public FormPage() As String  'list of forms to fill in
    Public FormID() As String  'list of forms to fill in
    Public FormData() As String  'list of forms to fill in


    Dim RSSAttachmentFolder As String
    Dim FeedURLs() As String
    ''' <summary>
    ''' Voices is Nothing until it is filled, so a loop bounded by UBound(Voices) throws if it runs
    ''' first.
    ''' </summary>
    Public Voices() As String
    Public LocalDrive As String

    Dim RemoteFiles() As String 'list of remote files
    Dim LocalFiles() As String 'list of local files
    Dim FilesUpdated As Integer 'Total files updated during the update process.
    ''' <summary>
    ''' Declared As Object, so member calls on it are late-bound. They compile only with Option
    ''' Strict Off, and a wrong member name fails at run time, not at build time.
    ''' </summary>
    Public Words As Object

    Public DocsLoaded As Integer

    ''' <summary>
    ''' Integer caps at 2,147,483,647. Going past it raises an OverflowException under VB's default
    ''' checking.
    ''' </summary>
    Public SessionWordsRead As Integer
    Public DefaultAttachmentFolder As String
    Public TempFolder As String


    Public TrainException As String
    Public TrainWord As String
    Public UserSubject As String
    ''' <summary>
    ''' One As clause types every name in the list, so SpecialFormatCharacters and Common are both
    ''' String.
    ''' </summary>
    Public SpecialFormatCharacters, Common As String
    Public BadDomains As String

    Public VoiceStream As String
    Public TrainPhonetic As String
    Public PhonicsWord As String

    Public BetaUser As Boolean
    Public SentenceBookmark As String 'Used as return from a.m saying and suffice to indicate
    'which sentence we are returning to.
    'Optionally Plays sounds during certain actions

    Public UserURL As String
    Public ScriptHTML As String

    ''' <summary>
    ''' Short holds at most 32,767. Under VB's default overflow checking, one increment past that
    ''' raises an OverflowException rather than wrapping to a negative count.
    ''' </summary>
    Public PhonicsWordCount As Short

    '------------------------------------------------------------
    'Phonics Reading Test
    '------------------------------------------------------------
    Public DocCount As Integer 'The No. of bookmarks to return to.
    Public NoWord As Boolean  'True if reading test the text is not a word.
    ''' <summary>
    ''' A node removed from its tree stays reachable through this field, and its TreeView property
    ''' then returns Nothing.
    ''' </summary>
    Public CurNode As TreeNode
    Public CurBookNode As TreeNode
    '------------------------------------------------------------
    'Web Search Form
    '------------------------------------------------------------
    Public SearchURLs() As String

    Public WordsPronouncedCorrectly As String

    '------------------------------------------------------------
    'Agent Variables
    '------------------------------------------------------------
    ''' <summary>
    ''' This is a plain field: assigning it has no side effect, so it records the state but does not
    ''' show or hide the character.
    ''' </summary>
    Public AgentVisible As Boolean 'Agent Visible
    Dim AgentRECT As RECT1 'Actual coordonates of the agent in pixels
    Public AgentAspectRatio As Double
    Public ReadingSpeed As Integer 'Agent Speed
    Public Agent As AgentObjects.IAgentCtlCharacterEx
    Public AgentPath As String 'Location of agent files
    Public VoiceWord As Integer 'No. of the Word that has been read by the voice. (used to highlight
    'the appropriate word in the document as it is read).
    Public ReadingPitch As Integer 'Voice setting
    Public LastReadWord As Integer 'Document's last ReadWord when program closed.

    '---------------------------------------------------------------------------------
    'Common functions used through the entire program.
    '-------------------------------------------------
    Dim strDictionary As String

    ''' <summary>
    ''' These fields keep a document window reachable after it closes, and IsDisposed shows whether
    ''' it can still be used. Curwin and ReadWin may refer to the same form, so closing one can
    ''' leave the other pointing at a disposed window.
    ''' </summary>
    Public Curwin As frmDocument
    Public ReadWin As frmDocument



End Class
