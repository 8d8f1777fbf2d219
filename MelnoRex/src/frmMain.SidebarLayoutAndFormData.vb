' Wires the main form's sidebar and ribbon controls to file opening, form-data storage, ad
' blocking and radio shortcuts. Sidebar trees are laid out to fill the selected panel below
' barBookshelf, and only after Loading clears. Remembered form fields live in three parallel
' arrays (FormPage, FormID, FormData) that share one index per entry. LoadFormData fills them from
' form.txt, SaveFormData appends to both the arrays and the file, and GetFormData searches them.
' Downloads queue into the growing RemoteFiles/LocalFiles arrays before GetNextFile is called.
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32


Imports MSHTML
Imports SHDocVw
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls

Imports System.Net
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Global Variables"

#End Region
#Region "File Opening"
    ''' <summary>
    ''' FilterIndex is 1-based over the six filter pairs, so 1 selects web pages and 0 is raised to
    ''' 1. Cancelling the dialog, or any runtime error, leaves silently without opening anything.
    ''' </summary>
    Private Sub OpenFileDialog(ByRef DefaultType As Short)
        On Error GoTo ErrHandler
        With dlgBOpen
            .Title = "What file do you want to open?"
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "htm"
            .InitialDirectory = AppPath
            .Filter = "Web Pages (*.htm*) |*.htm*|Text Files (*.txt)|*.txt|MelnoRex Groups (*.fmg)|" & "*.fmg|Bookshelf Files (*.fmb)|*.fmb|MelnoRex Scripts (*.fmr)|*.fmr|All Files (*.*)|*.*"
            If DefaultType = 0 Then DefaultType = 1
            .FilterIndex = DefaultType
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        OpenFile(dlgBOpen.FileName)
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub
    Private Sub bOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOpen.Click
        OpenFileDialog(1)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Routes by the last four characters, lowercased, so "Notes.FMG" gives ".fmg" and runs as a
    ''' script, while "page.html" gives "html" and opens as a document. Nothing or an empty name is
    ''' ignored.
    ''' </summary>
    Private Sub OpenFile(ByRef Filename As String)
        If Filename Is Nothing Then Exit Sub
        If Filename.Length = 0 Then Exit Sub
        Select Case Microsoft.VisualBasic.Right(LCase(Filename), 4)
            Case ".fmr", ".fmg", ".fmb"
                ExecScriptFile(Filename)
            Case Else
                CreateNewDocument(Filename, True)
        End Select
    End Sub
#End Region
#Region "File Saving"
    Private Sub bGroupCreate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bGroupCreate.Click
        SaveFileDialog(1)
    End Sub
#End Region
#Region "User Reporting"
    Private Sub wbUsers_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles wbUsers.DocumentComplete
        'When page opens, Report User
        Dim url As String = CStr(e.uRL)
        ' Case-insensitive substring test, so any page under the reporting address matches. Such a
        ' page also starts tmrUsers.
        If InStr(1, url, "http://www.product.example/users", CompareMethod.Text) Then
            Me.tmrUsers.Enabled = True
            ' An empty cookie is seeded with the app version as major.minor.revision; version
            ' 3.1.0 writes "version=3.1.0". An existing cookie is copied into the Cookie field
            ' instead.
            If wbUsers.Document.Cookie = "" Then
                wbUsers.Document.Cookie = "version=" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
            Else
                Cookie = wbUsers.Document.Cookie
            End If
        End If
    End Sub
#End Region
#Region "File Types"
    Private Sub bSetAudioFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSetAudioFolder.Click
        Call StopReading("mnuAttachmentFolder_Click")
        Say("Enter the folder where you want MelnoRex to save RSS Feed audio attachments (usually MP3s)", 0)
        ' Cancelling the input box also returns an empty string, so both cancel and a blank entry
        ' fall back to DefaultAttachmentFolder.
        RSSAttachmentFolder = InputBox("Enter the folder where you want MelnoRex to save RSS Feed audio attachments (usually MP3s)", "RSS Attachment Folder", RSSAttachmentFolder)
        If RSSAttachmentFolder = "" Then
            RSSAttachmentFolder = DefaultAttachmentFolder
        End If
    End Sub

#End Region

#Region "Bookshelf Import / Export"
    Private Sub bBookshelfExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bBookshelfExport.Click
        ExportBookshelf()
    End Sub
    Private Sub bBookshelfImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bBookshelfImport.Click
        ImportBookshelf()
    End Sub
#End Region

#Region "Sidebar"
    ''' <summary>
    ''' Each panel handler sizes its tree from npSidebar.SelectedPanel, not from the panel being
    ''' resized. With a 400-pixel panel and a 25-pixel bar, the tree is 375 high at y=25, directly
    ''' under the bar.
    ''' </summary>
    Private Sub nppFavorites_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles nppFavorites.Resize
        If Loading Then Exit Sub
        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvFavorites
            .Size = wSize
            .Location = wLoc
        End With
    End Sub
    Private Sub nppGroups_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles nppGroups.Resize
        If Loading Then Exit Sub
        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvGroups
            .Size = wSize
            .Location = wLoc
        End With
    End Sub
    Private Sub nppRadio_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles nppRadio.Resize
        If Loading Then Exit Sub
        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvRadio
            .Size = wSize
            .Location = wLoc
        End With
    End Sub
    Private Sub nppRSS_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles nppRSS.Resize
        If Loading Then Exit Sub
        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvRSS
            .Size = wSize
            .Location = wLoc
        End With
    End Sub
    Private Sub nppBookshelf_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles nppBookshelf.Resize
        If Loading Then Exit Sub
        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvBookshelf
            .Size = wSize
            .Location = wLoc
        End With
    End Sub

    ''' <summary>
    ''' Sizes all five trees at once, so panels that are not showing already fit when they are
    ''' selected. Does nothing while Loading is set, like the per-panel handlers.
    ''' </summary>
    Public Sub ResizeSidebarPanels()
        'OnResize is too sensitive
        If Loading Then Exit Sub

        Dim wSize = New Size(barBookshelf.Width, npSidebar.SelectedPanel.Height - barBookshelf.Height)
        Dim wLoc As New Point(0, barBookshelf.Height)

        With tvBookshelf
            .Size = wSize
            .Location = wLoc
        End With
        With tvFavorites
            .Size = wSize
            .Location = wLoc
        End With
        With tvRadio
            .Size = wSize
            .Location = wLoc
        End With
        With tvRSS
            .Size = wSize
            .Location = wLoc
        End With
        With tvGroups
            .Size = wSize
            .Location = wLoc
        End With
    End Sub

#End Region

#Region "Practice"

    Private Sub bPronounce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPronounce.Click
        TrainPronunciation()
    End Sub

#End Region

#Region "Form Data"
    ''' <summary>
    ''' Linear search that returns the first entry matching both Domain and ID. A matched slot that
    ''' is Nothing, or whose data is "undefined", yields "". If nothing matches, the result is also
    ''' "".
    ''' </summary>
    Public Function GetFormData(ByRef Domain As String, ByRef ID As String) As String
        Dim i As Short
        Dim Response As String = ""

        For i = 0 To UBound(FormPage)
            If (FormPage(i) = Domain) AndAlso (FormID(i) = ID) Then
                If FormData(i) Is Nothing Then Exit For
                If FormData(i) = "undefined" Then
                Else
                    Response = FormData(i)
                End If
                Exit For
            End If
        Next

        Return Response
    End Function
    Public Function SaveFormData(ByRef Domain As String, ByRef ID As String, ByRef Data As String) As Boolean
        Dim FileText As String, NewForm As String

        ' Data is lowercased before it is checked against NoSave, so the match ignores the case of
        ' the data.
        If IncludesAnyArrayB(LCase(Data), NoSave) Then
        ElseIf InStr(1, Domain, "www.google.com", CompareMethod.Text) Then
            'Don't bother saving searches
        Else
            ' The file is read again on every save, so the duplicate check sees entries written
            ' since LoadFormData ran.
            FileText = LoadFileToString(AppPath & "\form.txt", False)
            NewForm = Domain & vbTab & ID & vbTab & Data
            ' CR/LF pairs are removed only from the file record; the arrays keep Data unchanged.
            ' Domain "a.com", ID "user" and Data "x" give the record "a.com", TAB, "user", TAB,
            ' "x".
            NewForm = Replace(NewForm, vbCrLf, "")
            ' A case-insensitive substring match anywhere in the file counts as a duplicate, and
            ' then nothing is stored. The function returns True only when an entry is appended;
            ' every other path returns the default False.
            If InStr(1, FileText, NewForm, CompareMethod.Text) Then
            Else
                ' All three arrays grow together so the new entry shares one index across
                ' FormPage, FormID and FormData.
                ReDim Preserve FormPage(UBound(FormPage) + 1)
                ReDim Preserve FormID(UBound(FormID) + 1)
                ReDim Preserve FormData(UBound(FormData) + 1)
                FormPage(UBound(FormPage)) = Domain
                FormID(UBound(FormID)) = ID
                FormData(UBound(FormData)) = Data

                FileText = FileText & vbCrLf & NewForm
                SaveStringToFile(FileText, AppPath & "\form.txt", True)
                Return True
            End If
        End If
    End Function
    Private Sub LoadFormData()
        Dim i As Short
        Dim Lines As Object
        Dim FileText As String

        FileText = LoadFileToString(AppPath & "\form.txt", False)
        ' An empty file is replaced by one placeholder line, so the arrays still get at least one
        ' filled entry.
        If FileText.Length = 0 Then FileText = "http://www.example.com/" & vbTab & "txtformid" & vbTab & "pw"

        ' Repeated passes collapse runs of blank lines, because one Replace only halves a long
        ' run.
        Do While InStr(FileText, vbCrLf & vbCrLf) > 0
            FileText = Replace(FileText, vbCrLf & vbCrLf, vbCrLf)
        Loop
        Lines = Split(FileText, vbCrLf)

        ' The arrays are sized to the line count, so array index i matches line i after the blank
        ' lines are collapsed.
        ReDim FormPage(UBound(Lines))
        ReDim FormID(UBound(Lines))
        ReDim FormData(UBound(Lines))
        For i = 0 To UBound(Lines)
            If Lines(i).Length > 0 Then
                Dim Fields = Split(Lines(i), vbTab)
                ' A line needs at least three tab-separated fields; "p", TAB, "id" has UBound 1
                ' and is skipped. Fields after the third are ignored.
                If UBound(Fields) < 2 Then GoTo skip
                ' Lines with a missing or empty ID or data field are skipped. Their slots, and
                ' those of empty lines, stay Nothing.
                For FieldIndex As Integer = 1 To 2
                    If Fields(FieldIndex) = "" Then GoTo skip
                Next
                FormPage(i) = Fields(0)
                FormID(i) = Fields(1)
                FormData(i) = Fields(2)
            End If
skip:
        Next

    End Sub
#End Region
#Region "Ad Blocking"
    Private Sub chkTextAds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTextAds.Click
        ' A denied feature unchecks the box again. When the box is checked, the blocker runs again
        ' on every open document. DirectCast throws if any MDI child is not a frmDocument.
        If FeatureAvailable("Text Ad Blocking") = False Then
            chkTextAds.Checked = False
            Exit Sub
        End If
        If chkTextAds.Checked Then
            For i As Integer = 0 To Me.MdiChildren.Length - 1
                Dim Doc As MelnoRex.frmDocument = DirectCast(Me.MdiChildren(i), MelnoRex.frmDocument)
                Doc.EliminateAds(Doc.Doc, 0, False)
            Next
        End If
    End Sub
    Private Sub chkImageAds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImageAds.Click
        If FeatureAvailable("Ad Blocking") = False Then
            chkImageAds.Checked = False
            Exit Sub
        End If
        If chkImageAds.Checked Then
            For i As Integer = 0 To Me.MdiChildren.Length - 1
                Dim Doc As MelnoRex.frmDocument = DirectCast(Me.MdiChildren(i), MelnoRex.frmDocument)
                Doc.EliminateAds(Doc.Doc, 0, False)
            Next
        End If
    End Sub
    ''' <summary>
    ''' When not Registered, opens the purchase page, shows a hint, and returns the default False.
    ''' </summary>
    Private Function FeatureAvailable(ByRef Message As String) As Boolean
        If Registered Then
            Return True
        Else
            CreateNewDocument("http://www.product.example/purchase.html", True)
            Hint("Advanced Feature", Message & " is not available for MelnoRex Free users.")
        End If
    End Function
#End Region

    'Dragging files to sidebar
    Private Sub tvBookshelf_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvBookshelf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub tvBookshelf_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvBookshelf.ItemDrag
        ' The dragged node is stored before DoDragDrop, which does not return until the drag
        ' finishes.
        CurBookNode = e.Item
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub
    Private Sub tvBookshelf_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvBookshelf.KeyUp
        ' Delete reuses the remove button's handler with no event arguments. Every key release
        ' also reapplies the black colour scheme.
        If e.KeyCode = Keys.Delete Then bBookshelfRemove_Click(sender, Nothing)
        OfficeBlack()
    End Sub
    Private Sub tvBookshelf_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvBookshelf.MouseDoubleClick
        Dim i As Integer
        Dim Doc As frmDocument
        ' Scans only top-level nodes and opens each node's Name as an address. Holding Ctrl opens
        ' every top-level node, not just the selected one.
        For i = 0 To tvBookshelf.Nodes.Count - 1
            If tvBookshelf.Nodes(i).IsSelected = True Or My.Computer.Keyboard.CtrlKeyDown Then
                Doc = CreateNewDocument(tvBookshelf.Nodes(i).Name, True)
                If Not Doc Is Nothing Then
                    Doc.AutoFriendly = True
                End If
            End If
        Next
    End Sub

    Public Sub OfficeBlack()
        Call DevComponents.DotNetBar.RibbonPredefinedColorSchemes.ChangeOffice2007ColorTable(Me, DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black)
    End Sub
    Private Sub bIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bIE.Click
        ' Starts the helper executable with the browser name as its argument, minimized and
        ' without taking focus.
        Shell(AppPath & "\FMBrowser.exe iexplore", AppWinStyle.MinimizedNoFocus) 'Loadpage FMBrowser
    End Sub
    Private Sub bFirefox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFirefox.Click
        Shell(AppPath & "\FMBrowser.exe firefox", AppWinStyle.MinimizedNoFocus) 'Loadpage FMBrowser
    End Sub


    Private Sub bGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGroups.Click
        ShowSidebar()
        ' The groups tree is filled only the first time, while it is still empty.
        If tvGroups.Nodes.Count = 0 Then EnumGroups()
    End Sub
    Private Sub bFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFavorites.Click
        'Wasteful to load both lists if only one is used
        ShowSidebar()
        ' Tag is set to "" when it is Nothing, so the "loading" comparison has a string to test.
        ' The "loading" tag keeps a second click from starting another load while one is running.
        If tvFavorites.Tag Is Nothing Then tvFavorites.Tag = ""
        If tvFavorites.Nodes.Count = 0 AndAlso tvFavorites.Tag <> "loading" Then LoadFavorites()
    End Sub
    Private Sub bRadioAddBookshelf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRadioAddBookshelf.Click
        ' Sets SkipRadioRead before calling the same double-click handler that bRadioListen calls
        ' without setting it.
        SkipRadioRead = True
        tvRadio_DoubleClick(sender, e)
    End Sub
    Private Sub bRadioDesktopIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRadioDesktopIcon.Click
        If tvRadio.SelectedNode Is Nothing Then Exit Sub 'Some of these will be unneccessary
        ' Only a leaf node (a station with no children) gets a shortcut.
        If tvRadio.SelectedNode.Nodes.Count > 0 Then Exit Sub 'Only do it if a station is selected
        Dim URL As String = tvRadio.SelectedNode.Name
        ' Drops the first five characters of the node name; a 20-character name leaves its last
        ' 15. The shortcut is named from the parent's text, a space, and the station's text.
        URL = Microsoft.VisualBasic.Right(URL, URL.Length - 5)
        CreateDesktopURL(tvRadio.SelectedNode.Parent.Text & " " & tvRadio.SelectedNode.Text, URL)
    End Sub
    Public Sub CreateDesktopURL(ByVal [Name] As String, ByVal URL As String)
        Dim DesktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' A missing desktop folder means no shortcut is written.
        If Directory.Exists(DesktopPath) Then
            ' Name is passed ByVal, so rebuilding it as the full desktop path with a ".url"
            ' extension does not change the caller's string.
            [Name] = DesktopPath & "\" & CleanString([Name], Characters & " -") & ".url"
            CreateHyperlink([Name], URL)
        End If
    End Sub
    Private Sub bRadioListen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRadioListen.Click
        tvRadio_DoubleClick(sender, e)
    End Sub
    Private Sub bFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFileSave.Click
        SaveFileDialog(5)
    End Sub
    Private Sub bLoadPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLoadPF.Click
        ' Does nothing when there is no current document window.
        If Curwin Is Nothing Then Exit Sub
        Curwin.LoadPrinterFriendlyPage(False)
    End Sub
    Private Sub GetFile(ByRef URL As String, ByRef Filename As String)
        ' Reserves the next queue index for the download. Each array grows by 100 slots only when
        ' that index passes its upper bound; with an upper bound of 99, index 100 grows the array
        ' to 199.
        MaxInetFile = MaxInetFile + 1

        If MaxInetFile > UBound(RemoteFiles) Then ReDim Preserve RemoteFiles(UBound(RemoteFiles) + 100)
        RemoteFiles(MaxInetFile) = URL

        If MaxInetFile > UBound(LocalFiles) Then ReDim Preserve LocalFiles(UBound(LocalFiles) + 100)
        LocalFiles(MaxInetFile) = Filename

        GetNextFile()
    End Sub




End Class
