Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Documents"

    ''' <summary>
    ''' Opens URL in a new page window and tab. With Focus False the page loads in the background
    ''' and the current window stays in front.
    ''' </summary>
    Public Function CreateNewDocument(ByVal URL As String, ByVal Focus As Boolean) As frmDocument
        Dim NewDoc As New frmDocument
        Dim Current As frmDocument = Curwin
        CreatingNewDocument = True
        NewDoc.MdiParent = Me
        NewDoc.WindowState = FormWindowState.Maximized
        NewDoc.Show()
        For Each Tab As DevComponents.DotNetBar.TabItem In tsMain.Tabs
            If Tab.AttachedControl Is NewDoc Then NewDoc.bTab = Tab
        Next
        If Focus Or Current Is Nothing Then
            Curwin = NewDoc
        Else
            SetSelectedTab(Current)
            Curwin = Current
        End If
        CreatingNewDocument = False
        NewDoc.NavigateTo(URL)
        ' A page open twice loses one of its windows, once it has loaded.
        tmrDuplicateWindows.Enabled = True
        Return NewDoc
    End Function

    ''' <summary>Closes a page window and its tab.</summary>
    Public Sub RemoveTab(ByVal doc As frmDocument)
        doc.Close()
    End Sub

    ''' <summary>Called when a page window has closed: Curwin and ReadWin leave it.</summary>
    Friend Sub DocumentClosed(ByVal doc As frmDocument)
        If IsReadWin(doc) Then ReadWin = Nothing
        If IsCurWin(doc) Then Curwin = Nothing
        For Each Child As Form In Me.MdiChildren
            If Child IsNot doc AndAlso Not Child.IsDisposed AndAlso Curwin Is Nothing Then Curwin = Child
        Next
    End Sub

    ''' <summary>
    ''' A page has been read to its end: it leaves the bookshelf, and reading goes on with its next
    ''' part or the next page of the bookshelf, in the window preloaded for it if there is one.
    ''' </summary>
    Friend Sub PageFinished(ByVal doc As frmDocument)
        Dim NextPage As String = doc.NextURL
        Dim NextDoc As frmDocument
        RemoveBook(doc.DocURL)
        If doc.InitialURL <> doc.DocURL Then RemoveBook(doc.InitialURL)
        If NextPage.Length = 0 Then NextPage = GetBook(0)
        SetReadingCommands(False)
        ReadWin = Nothing
        If NextPage.Length = 0 Then Exit Sub
        FindURL(NextDoc, NextPage)
        If NextDoc Is Nothing OrElse NextDoc Is doc Then NextDoc = CreateNewDocument(NextPage, True)
        NextDoc.AutoFriendly = True
        SetSelectedTab(NextDoc)
        Curwin = NextDoc
        ReadWin = NextDoc
        RemoveTab(doc)
        ReadWhenComplete(NextDoc)
    End Sub

#End Region

#Region "Speech"

    ''' <summary>True while a page is being read aloud.</summary>
    Public Function Reading() As Boolean
        Return ReadWin IsNot Nothing AndAlso Not ReadWin.IsDisposed AndAlso ReadWin.ReadingNow
    End Function

    ''' <summary>
    ''' Says Text with the reading voice: the character (cboVoices 0) or the speech voice, after
    ''' what is being said (callers that interrupt stop it first). Flags is not used.
    ''' </summary>
    Public Sub Say(ByVal Text As String, ByVal Flags As Integer)
        SpeakText(Text, 0)
    End Sub

    ''' <summary>
    ''' Speaks Text, each word as the dictionary says it should sound (BuildAgentMap), and raises
    ''' bookmark Bookmark once it has been said (none for 0).
    ''' </summary>
    Friend Sub SpeakText(ByVal Text As String, ByVal Bookmark As Integer)
        Dim Map As String = ""
        Dim Word As String
        Dim Format As String = IIf(cboVoices.SelectedIndex > 0, "xml", "")
        For Each Word In Split(Trim(Text), " ")
            If Word.Length > 0 Then BuildAgentMap(Word, LookupException(CleanString(Word, Characters & "'")), Format, Map)
        Next
        If cboVoices.SelectedIndex <= 0 Then
            Agent.Speak(VoiceHeader & Map & IIf(Bookmark > 0, "\mrk=" & Bookmark & "\", ""))
        Else
            Map = "<volume level=""" & ReadingVolume & """>" & Map & IIf(Bookmark > 0, "<bookmark mark=""" & Bookmark & """/>", "") & "</volume>"
            Voice.Speak(Map, SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechLib.SpeechVoiceSpeakFlags.SVSFIsXML)
        End If
    End Sub

    ''' <summary>Speaks Text into an audio file named after Title in the audio folder.</summary>
    Friend Sub SpeakToFile(ByVal Text As String, ByVal Title As String)
        Dim Stream As New SpeechLib.SpFileStream
        Dim Filename As String = RSSAttachmentFolder & "\" & CleanString(Title, CharactersSpace & "-") & ".wav"
        IO.Directory.CreateDirectory(RSSAttachmentFolder)
        Stream.Format.Type = VoiceFormats(Math.Max(cboFormat.SelectedIndex, 0))
        Stream.Open(Filename, SpeechLib.SpeechStreamFileMode.SSFMCreateForWrite)
        Voice.AudioOutputStream = Stream
        Voice.Speak(Text, SpeechLib.SpeechVoiceSpeakFlags.SVSFDefault)
        Stream.Close()
        Voice.AudioOutputStream = Nothing
        AllBooks &= Filename & "|"
    End Sub

    ''' <summary>The speech callback: 2 ends a sentence being read, 3 the word being learnt.</summary>
    Public Sub VoiceBookmark(ByVal BookmarkId As Integer)
        Select Case BookmarkId
            Case 2
                If Reading() Then ReadWin.ReadNextSentence()
            Case 3
                Agent.Listen(True)
        End Select
    End Sub

    ''' <summary>Shows the character when the Reader button is down, hides it otherwise.</summary>
    Public Sub ShowAgent()
        If Agent Is Nothing Then Exit Sub
        AgentVisible = chkViewReader.Checked
        If AgentVisible Then Agent.Show() Else Agent.Hide()
    End Sub

    Public Sub UnloadAgent()
        AgentControl.Characters.Unload(AgentName)
        Agent = Nothing
        AgentName = ""
    End Sub

    ''' <summary>Highlights the word being learnt and keeps it as the window's selection.</summary>
    Public Sub trSelect(ByVal doc As frmDocument, ByVal r As MSHTML.IHTMLTxtRange)
        If doc Is Nothing Then Exit Sub
        doc.trSelection = r.duplicate
        r.select()
    End Sub

#End Region

End Class
