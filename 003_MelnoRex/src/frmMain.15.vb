Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Bookshelf"

    Public Sub AddToBookshelf(ByVal Title As String, ByVal URL As String, ByVal flag As Boolean)
    End Sub

    Public Sub AddToUnloadedPageList(ByVal URL As String)
    End Sub

    Public Sub SaveBookshelf()
    End Sub

    Public Sub LoadBookshelf()
    End Sub

    Public Sub ExportBookshelf()
    End Sub

    Private Sub bBookshelfRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBookshelfRemove.Click
    End Sub

    Private Sub bNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNext.Click
    End Sub

#End Region

#Region "Scripts and groups"

    Public Sub ExecScript(ByVal Script As String)
    End Sub

    Public Sub ExecScriptFile(ByVal Filename As String)
    End Sub

    Public Sub EnumGroups()
    End Sub

#End Region

#Region "Feeds and downloads"

    Public Sub GetHeadlines(ByVal FeedURL As String, ByVal FeedXML As String)
    End Sub

    Public Sub DeleteFeed(ByVal FeedURL As String)
    End Sub

    Private Sub GetNextFile()
    End Sub

#End Region

#Region "Search, voices, clipboard, files"

    Public Sub LoadSearchSites()
    End Sub

    Public Sub DeselectCombos()
    End Sub

    Private Sub cboVoices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVoices.Click
    End Sub

    Public Sub OpenClipboard()
    End Sub

    Private Sub SaveFileDialog(ByVal DefaultType As Short)
    End Sub

#End Region

End Class
