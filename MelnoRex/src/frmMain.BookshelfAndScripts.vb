Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Bookshelf"

    ''' <summary>
    ''' Puts a page on the bookshelf (Name its URL, Text its title, its site's favicon) unless it is
    ''' there already or its URL is a bad one. Save writes the shelf out afterwards.
    ''' </summary>
    Public Sub AddToBookshelf(ByVal Title As String, ByVal URL As String, ByVal Save As Boolean)
        Dim Icon As String = "Page"
        If IsBadURL(BadURLs, URL) Or NodeExists(tvBookshelf, URL) Then Exit Sub
        GetFavIcon(URL, Icon)
        tvBookshelf.Nodes.Add(URL, Title, Icon, Icon)
        If Save Then SaveBookshelf()
    End Sub

    ''' <summary>Keeps URL, a page taken off the bookshelf, in the read list that bClear empties.</summary>
    Public Sub AddToUnloadedPageList(ByVal URL As String)
        UnloadedBookshelfPages.Append(URL & vbCrLf)
        AppendFileString(URL, AppPath & "\UnloadedBookshelfPages.txt")
    End Sub

    ''' <summary>Writes the bookshelf, in its order, to AppPath\bookshelf.txt: a "url|title" line a page.</summary>
    Public Sub SaveBookshelf()
        Dim Shelf As New System.Text.StringBuilder
        For Each Node As TreeNode In tvBookshelf.Nodes
            Shelf.Append(Node.Name & "|" & Node.Text & vbCrLf)
        Next
        SaveStringToFile(Shelf.ToString, AppPath & "\bookshelf.txt", True)
    End Sub

    ''' <summary>Loads the bookshelf and its read list as they were saved.</summary>
    Public Sub LoadBookshelf()
        Dim Page() As String
        tvBookshelf.Nodes.Clear()
        For Each Line As String In Split(LoadFileToString(AppPath & "\bookshelf.txt", False), vbCrLf)
            Page = Split(Line, "|", 2)
            If UBound(Page) = 1 Then AddToBookshelf(Page(1), Page(0), False)
        Next
        UnloadedBookshelfPages.Length = 0
        UnloadedBookshelfPages.Append(LoadFileToString(AppPath & "\UnloadedBookshelfPages.txt", False))
    End Sub

    ''' <summary>Saves the bookshelf as a .fmb script that puts its pages back when it is run.</summary>
    Public Sub ExportBookshelf()
        SaveFileDialog(4)
    End Sub

    Private Sub bBookshelfRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBookshelfRemove.Click
        ' Also the Delete key on the shelf (e is Nothing then). With Ctrl held every page goes.
        If My.Computer.Keyboard.CtrlKeyDown Then
            tvBookshelf.Nodes.Clear()
        ElseIf tvBookshelf.SelectedNode IsNot Nothing Then
            tvBookshelf.SelectedNode.Remove()
        Else
            Exit Sub
        End If
        SaveBookshelf()
    End Sub

    Private Sub bNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNext.Click
        ' Also "next" from the remote-control channel (e is Nothing then). While reading, the page
        ' is left as if read to its end; else the page goes on to its next part, or the bookshelf's
        ' first page opens.
        Dim Doc As frmDocument = ReadOrCurWin()
        If Reading() Then
            ReadWin.StopReading("bNext_Click")
            PageFinished(ReadWin)
        ElseIf BrowserExists(Doc) AndAlso Doc.NextURL.Length > 0 Then
            Doc.NavigateTo(Doc.NextURL)
        Else
            OpenBookshelf()
        End If
    End Sub

#End Region

#Region "Scripts and groups"

    ''' <summary>
    ''' Runs a script, a command a line: open URL, addtobookshelf URL|title (what ExportBookshelf
    ''' writes), addfeedtobookshelf URL, readbookshelf N (reading starts with the shelf's first
    ''' page, as ReadBookshelf does), startreading, learnnextword, closephonics. Other lines are
    ''' passed over.
    ''' </summary>
    Public Sub ExecScript(ByVal Script As String)
        Dim Command, Argument As String
        Dim Page() As String
        For Each Line As String In Split(Script, vbCrLf)
            Command = LCase(Split(Trim(Line), " ")(0))
            Argument = Trim(Mid(Trim(Line), Command.Length + 1))
            Select Case Command
                Case "open"
                    CreateNewDocument(Argument, True)
                Case "addtobookshelf"
                    Page = Split(Argument, "|", 2)
                    If UBound(Page) = 1 Then AddToBookshelf(Page(1), Page(0), True)
                Case "addfeedtobookshelf"
                    AddFeedToBookshelf(Argument)
                Case "readbookshelf"
                    ReadBookshelf()
                Case "startreading"
                    StartReading()
                Case "learnnextword"
                    LearnNextWord()
                Case "closephonics"
                    WasReadingBeforePhonics = False
                    ShowBookshelf()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Runs a script file (.fmr, .fmg, .fmb). A name from the remote-control channel is also looked
    ''' for in AppPath and its FeedScripts folder, and an http URL is fetched and run. Nothing
    ''' happens when there is no such script.
    ''' </summary>
    Public Sub ExecScriptFile(ByVal Filename As String)
        For Each ScriptPath As String In New String() {Filename, AppPath & "\" & Filename, AppPath & "\FeedScripts\" & Filename, AppPath & "\FeedScripts\" & Filename & ".fmr"}
            If File.Exists(ScriptPath) Then
                ExecScript(LoadFileToString(ScriptPath, False))
                Exit Sub
            End If
        Next
        RunRemoteScript(Filename)
    End Sub

    ''' <summary>Lists the groups, the .fmg files of AppPath, in tvGroups: Name the file, Text its name.</summary>
    Public Sub EnumGroups()
        Dim Groups() As String = Directory.GetFiles(AppPath, "*.fmg")
        Array.Sort(Groups)
        tvGroups.Nodes.Clear()
        For Each Group As String In Groups
            tvGroups.Nodes.Add(Path.GetFileName(Group), Path.GetFileNameWithoutExtension(Group))
        Next
    End Sub

    Private Sub tvGroups_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvGroups.DoubleClick
        ' A group's "open" lines open each of its pages.
        If tvGroups.SelectedNode Is Nothing Then Exit Sub
        ExecScriptFile(AppPath & "\" & tvGroups.SelectedNode.Name)
    End Sub

#End Region

#Region "Feeds and downloads"

    ''' <summary>
    ''' Lists a feed's items (RSS, as EnumFeed leaves it) under the feed's node in tvRSS in place of
    ''' those listed before: Name the item's link, Text its title, image 3.
    ''' </summary>
    Public Sub GetHeadlines(ByVal FeedURL As String, ByVal FeedXML As String)
        Dim Item, Link As String
        Dim Headline As TreeNode
        Dim Feed As TreeNode = tvRSS.Nodes(FeedURL)
        ' Nothing when the feed was deleted while it was being fetched.
        If Feed Is Nothing Then Exit Sub
        Feed.Nodes.Clear()
        Do
            Item = GetToken(1, FeedXML, "<item", "</item>")
            If Item.Length > 0 Then
                Link = Trim(GetToken(1, Item, "<link>", "</link>"))
                If Link.Length = 0 Then GetAtomLink(Item, Link)
                Headline = Feed.Nodes.Add(Link, Trim(GetToken(1, Item, "<title>", "</title>")))
                Headline.ImageIndex = 3
                Headline.SelectedImageIndex = 3
            End If
        Loop Until Item.Length = 0
    End Sub

    ''' <summary>Unsubscribes from a feed: it leaves SubscribedFeeds, rss.txt and tvRSS.</summary>
    Public Sub DeleteFeed(ByVal FeedURL As String)
        Dim Feeds As New System.Text.StringBuilder
        For Each Feed As String In Split(SubscribedFeeds, vbCrLf)
            If Feed.Length > 0 And Feed <> FeedURL Then Feeds.Append(Feed & vbCrLf)
        Next
        SubscribedFeeds = Feeds.ToString
        SaveStringToFile(SubscribedFeeds, AppPath & "\rss.txt", True)
        ' So that subscribing again lists the feed again.
        RSSFeeds.Replace(FeedURL & vbCrLf, "")
        tvRSS.Nodes.RemoveByKey(FeedURL)
    End Sub

    ''' <summary>
    ''' Starts the next downloads of the queue GetFile fills (RemoteFiles to LocalFiles), one on each
    ''' Inet control that is free. Inet_StateChanged writes each file, hands it on and starts the next.
    ''' </summary>
    Private Sub GetNextFile()
        Dim FreeInet As AxInetCtlsObjects.AxInet
        Do While CurInetFile < MaxInetFile
            If Not Inet.StillExecuting Then
                FreeInet = Inet
            ElseIf Not Inet2.StillExecuting Then
                FreeInet = Inet2
            Else
                Exit Sub
            End If
            CurInetFile += 1
            FreeInet.Tag = CurInetFile
            Directory.CreateDirectory(Path.GetDirectoryName(Replace(LocalFiles(CurInetFile), "\", Path.DirectorySeparatorChar)))
            FreeInet.Execute(RemoteFiles(CurInetFile), "GET")
        Loop
    End Sub

    Private Sub Inet_StateChanged(ByVal sender As Object, ByVal e As AxInetCtlsObjects.DInetEvents_StateChangedEvent) Handles Inet.StateChanged, Inet2.StateChanged
        Dim Filename As String = LocalFiles(sender.Tag)
        Dim Chunk() As Byte
        ' 12: the file has come. A feed goes to EnumFeed. A favicon is now in the icons folder,
        ' where GetFavIcon finds it, and an update of SetupFiles in its place.
        If e.state = 12 Then
            Using Output As New FileStream(Filename, FileMode.Create)
                Do
                    Chunk = sender.GetChunk(65536, 1)
                    Output.Write(Chunk, 0, Chunk.Length)
                Loop While Chunk.Length > 0
            End Using
            If InStr(Filename, "\enumfeed", CompareMethod.Text) > 0 Then
                EnumFeed(Filename)
            ElseIf InStr(Filename, "\icons\", CompareMethod.Text) = 0 Then
                FilesUpdated += 1
            End If
        End If
        GetNextFile()
    End Sub

#End Region

#Region "Search, voices, clipboard, files"

    ''' <summary>
    ''' Fills both site lists and SearchURLs with the sites of SearchType, and cboSearchTypes with
    ''' the types, from url.txt and lookup2.txt: "Type|Site name|URL template" lines, the template's
    ''' xxx the search text, yyy the current host, zzz the current URL.
    ''' </summary>
    Public Sub LoadSearchSites()
        Dim Site() As String
        Dim Count As Integer = 0
        cboSearchSites.Items.Clear()
        cboSearchSites2.Items.Clear()
        ReDim SearchURLs(0)
        For Each Line As String In Split(LoadFileToString(AppPath & "\url.txt", False) & vbCrLf & LoadFileToString(AppPath & "\lookup2.txt", False), vbCrLf)
            Site = Split(Line, "|")
            If UBound(Site) = 2 Then
                If Not cboSearchTypes.Items.Contains(Site(0)) Then cboSearchTypes.Items.Add(Site(0))
                If Site(0) = SearchType Then
                    ReDim Preserve SearchURLs(Count)
                    SearchURLs(Count) = Site(2)
                    cboSearchSites.Items.Add(Site(1))
                    cboSearchSites2.Items.Add(Site(1))
                    Count += 1
                End If
            End If
        Next
        cboSearchTypes.SelectedItem = SearchType
        If Count > 0 Then
            cboSearchSites.SelectedIndex = Math.Max(0, cboSearchSites.Items.IndexOf(SearchSite))
            cboSearchSites2.SelectedIndex = cboSearchSites.SelectedIndex
        End If
        SetSearchString("")
    End Sub

    Private Sub cboSearchSites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearchSites.Click
        SetSearchString("")
    End Sub

    ''' <summary>Leaves no text highlighted in the ribbon's text boxes, as showing a tab does.</summary>
    Public Sub DeselectCombos()
        For Each Combo As DevComponents.DotNetBar.ComboBoxItem In New DevComponents.DotNetBar.ComboBoxItem() {lstAddress, cboSearchString, cboSearchSites, cboSearchString2}
            Combo.ComboBoxEx.SelectionLength = 0
        Next
    End Sub

    Private Sub cboVoices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVoices.Click
        ' Index 0 is the character, i the speech voice Voices(i). Both stop, so that reading goes on
        ' from its sentence in the voice chosen.
        Dim Restart As Boolean = Reading()
        If Restart Then ReadWin.StopReading("cboVoices_Click")
        Agent.StopAll()
        Voice.Speak("", SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        If cboVoices.SelectedIndex > 0 Then Voice.Voice = Voice.GetVoices().Item(cboVoices.SelectedIndex - 1)
        If Restart Then ReadWin.StartReading()
    End Sub

    Private Sub cboFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormat.Click
        Voice.AllowAudioOutputFormatChangesOnNextSet = False
        Voice.AudioOutputStream.Format.Type = VoiceFormats(cboFormat.SelectedIndex)
        Voice.AudioOutputStream = Voice.AudioOutputStream
    End Sub

    ''' <summary>Opens the clipboard's text as a page in a new tab; nothing when it holds none.</summary>
    Public Sub OpenClipboard()
        Dim Text As String = Clipboard.GetText()
        If Text.Length = 0 Then Exit Sub
        CreateNewDocument("", True).ShowText(Text)
    End Sub

    ''' <summary>Asks where to save, then SaveFile saves there what DefaultType names.</summary>
    Private Sub SaveFileDialog(ByVal DefaultType As Short)
        With dlgBSave
            .Title = "Where do you want to save the file?"
            .InitialDirectory = IIf(DefaultType = 2, GetConditionalFolder(RSSAttachmentFolder, AppPath), AppPath)
            .Filter = "MelnoRex Groups (*.fmg)|*.fmg|Audio Files (*.wav)|*.wav|Text Files (*.txt)|*.txt|Bookshelf Files (*.fmb)|*.fmb|Web Pages (*.htm)|*.htm"
            .FilterIndex = DefaultType
            .FileName = ""
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            SaveFile(.FileName, DefaultType)
        End With
    End Sub

    ''' <summary>
    ''' Saves to Filename: 1 the open pages as a group, 2 the current page spoken into an audio file
    ''' (its folder becomes the audio folder), 4 the bookshelf as a script, 5 the current page, its
    ''' HTML for a web page file, else its text.
    ''' </summary>
    Private Sub SaveFile(ByVal Filename As String, ByVal FileType As Short)
        Dim Text As New System.Text.StringBuilder
        If (FileType = 2 Or FileType = 5) And Not BrowserExists(Curwin) Then Exit Sub
        Select Case FileType
            Case 1
                For Each Doc As frmDocument In Me.MdiChildren
                    Text.Append("open " & Doc.DocURL & vbCrLf)
                Next
                SaveStringToFile(Text.ToString, Filename, True)
                EnumGroups()
            Case 2
                RSSAttachmentFolder = Path.GetDirectoryName(Filename)
                SpeakToFile(Curwin.Doc.body.innerText, Path.GetFileNameWithoutExtension(Filename))
            Case 4
                For Each Node As TreeNode In tvBookshelf.Nodes
                    Text.Append("addtobookshelf " & Node.Name & "|" & Node.Text & vbCrLf)
                Next
                SaveStringToFile(Text.ToString, Filename, True)
            Case 5
                If IsDocument(Filename) Then
                    SaveStringToFile(CType(Curwin.Doc, MSHTML.IHTMLDocument3).documentElement.outerHTML, Filename, False)
                Else
                    SaveStringToFile(Curwin.Doc.body.innerText, Filename, False)
                End If
        End Select
    End Sub

#End Region

End Class
