' Sets the mode selector from a read-mode name and falls back to the first mode when no name
' matches.
Imports System.Threading
Imports DevComponents.DotNetBar
Imports SHDocVw
Imports MSHTML

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Dimensions "

    Public WithEvents tmrDuplicateWindows As System.Windows.Forms.Timer
    Private WithEvents BalloonHint As DevComponents.DotNetBar.Balloon
    Public WithEvents Voice As SpeechLib.SpVoice
#End Region

    Public Sub SetReadMode(ByVal NewMode As String)
        Dim modes() As Object = {"Read To Me", "Read With Me", "Listen To Me"}
        For intMode As Integer = 0 To 2
            ' For example, "Listen To Me" matches at index 2, so SelectedItem becomes 2, and
            ' Return skips the fallback below.
            If NewMode = CType(modes(intMode), String) Then
                cboMode.SelectedItem = intMode 'Read to me = 0
                Return
            End If
        Next
        ' Reached only when nothing matches, such as an empty string.
        cboMode.SelectedItem = 0
    End Sub

End Class
