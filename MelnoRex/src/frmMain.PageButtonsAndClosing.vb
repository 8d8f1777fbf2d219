Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>The home page; once it has loaded, BuildMyMelnoRexRSS puts the subscribed feeds' headlines on it.</summary>
    Const HomePage As String = "http://www.headlines.example/home.htm"

#Region "Page"

    ''' <summary>
    ''' Each page button acts on Curwin and does nothing when BrowserExists reports no browser
    ''' there, so a click with no page open has no effect.
    ''' </summary>
    Private Sub bBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBack.Click
        If BrowserExists(Curwin) Then Curwin.wb.GoBack()
    End Sub

    Private Sub bStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bStop.Click
        If BrowserExists(Curwin) Then Curwin.wb.Stop()
    End Sub

    Private Sub bRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRefresh.Click
        ' Refresh is called on the document form itself, not on its wb browser as Back and Stop
        ' are.
        If BrowserExists(Curwin) Then Curwin.Refresh()
    End Sub

    Private Sub bHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHome.Click
        ' In the current tab; in a new one with Ctrl held or when none is open.
        Dim Home As frmDocument = Curwin
        ' Or evaluates both sides, so the Ctrl key state is read even when no browser exists.
        ' Either condition opens the home page in a new document.
        If Not BrowserExists(Home) Or My.Computer.Keyboard.CtrlKeyDown Then
            Home = CreateNewDocument(HomePage, True)
        Else
            Home.NavigateTo(HomePage)
        End If
    End Sub

    Private Sub bPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPrint.Click
        ' The default execution option lets the browser decide whether to prompt the user before
        ' printing.
        If BrowserExists(Curwin) Then Curwin.wb.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DODEFAULT, Nothing, Nothing)
    End Sub

    Private Sub bCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCopy.Click
        Dim Range As MSHTML.IHTMLTxtRange
        If Not BrowserExists(Curwin) Then Exit Sub
        ' GetSelection fills Range by reference. AndAlso keeps Range.text from being read when no
        ' selection is returned, and an empty selection leaves the clipboard unchanged.
        If Curwin.GetSelection(Range) AndAlso Range.text.Length > 0 Then Clipboard.SetText(Range.text)
    End Sub

    Private Sub bClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bClipboard.Click
        OpenClipboard()
    End Sub

    Private Sub bBlockPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBlockPage.Click
        ' The page's site joins the blocked list, and its window closes.
        If Not FeatureAvailable("Page Blocking") Then Exit Sub
        If Not BrowserExists(Curwin) Then Exit Sub
        ' Blocked holds one domain per line, and each block adds a leading line break. A domain
        ' that is already listed is appended again. The whole list is then rewritten to
        ' blocked.txt in the application folder.
        Blocked &= vbCrLf & Curwin.DocDomain
        SaveStringToFile(Blocked, AppPath & "\blocked.txt", True)
        RemoveTab(Curwin)
    End Sub

    Private Sub tsMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.Click
        Dim Tab As DevComponents.DotNetBar.TabItem = tsMain.SelectedTab
        SetCurWin(Tab)
    End Sub

    Private Sub bSidebar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSidebar.Click
        ' Hiding the sidebar is done here and also unchecks bSidebar. Showing it is left to
        ' ShowSidebar.
        If npSidebar.Visible Then
            npSidebar.Visible = False
            bSidebar.Checked = False
        Else
            ShowSidebar()
        End If
    End Sub

#End Region

#Region "Favorites"

    Private Sub tvFavorites_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFavorites.AfterSelect
        ' CurNode keeps the last selected favorites node for the rename and delete buttons. It
        ' stays set until another node is selected.
        CurNode = e.Node
    End Sub

    Private Sub bFavoriteRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFavoriteRename.Click
        ' The name is edited in the tree; tvFavorites_AfterLabelEdit renames the file or folder.
        If CurNode Is Nothing Then Exit Sub
        tvFavorites.LabelEdit = True
        CurNode.BeginEdit()
    End Sub

    Private Sub tvFavorites_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvFavorites.AfterLabelEdit
        Dim NewName As String
        tvFavorites.LabelEdit = False
        ' A cancelled edit gives a Nothing label, and an empty label is refused, so neither one
        ' renames anything. LabelEdit has already been switched off in both cases.
        If e.Label Is Nothing OrElse e.Label.Length = 0 Then Exit Sub
        ' Node names hold full paths, so the new name keeps the old parent folder. For example,
        ' "C:\Fav\News.url" relabelled "Daily" becomes "C:\Fav\Daily.url". Folders move without an
        ' extension.
        NewName = Path.Combine(Path.GetDirectoryName(e.Node.Name), e.Label)
        If Directory.Exists(e.Node.Name) Then
            Directory.Move(e.Node.Name, NewName)
        Else
            File.Move(e.Node.Name, NewName & ".url")
        End If
        ' The tree is rebuilt from disk so that node names match the moved paths.
        LoadFavorites()
    End Sub

    Private Sub bFavoriteDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFavoriteDelete.Click
        If CurNode Is Nothing Then Exit Sub
        If Directory.Exists(CurNode.Name) Then
            ' A folder is deleted recursively with everything in it. Any other node is deleted as
            ' a single file.
            Directory.Delete(CurNode.Name, True)
        Else
            File.Delete(CurNode.Name)
        End If
        LoadFavorites()
    End Sub

#End Region

#Region "Timers and closing"

    Private Sub tmrUsers_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUsers.Tick
        ' Reports the user to the product's users page once more; wbUsers_DocumentComplete starts
        ' the timer again when the page has loaded.
        tmrUsers.Enabled = False
        wbUsers.Navigate("http://www.product.example/users")
    End Sub

    Private Sub tmrBookshelfAudio_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBookshelfAudio.Tick
        ' ExportAllBooks has every bookshelf page spoken into a file; this says when all are done.
        For Each Doc As frmDocument In Me.MdiChildren
            ' A document with AutoMP3 above zero is still exporting, so this tick ends and the
            ' timer checks again on its next tick.
            If Doc.AutoMP3 > 0 Then Exit Sub
        Next
        tmrBookshelfAudio.Enabled = False
        ' The page count is the upper bound of AllBooks split on "|". For example, "a|b|c" gives
        ' 2, which equals the number of separators.
        Hint("Bookshelf Audio", UBound(Split(AllBooks, "|")) & " pages of the bookshelf are now audio files in " & RSSAttachmentFolder & ".")
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unloading is set before WriteSubjects runs. e.Cancel is never touched, so the close
        ' always goes ahead.
        Unloading = True
        WriteSubjects()
    End Sub

#End Region

End Class
