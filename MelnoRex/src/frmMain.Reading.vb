' Drives the main window's reading and word-training side. It walks the current document's word
' list to pick the next word to train and builds agent speech markup for a word and its
' pronunciation. It routes start, stop and skip requests to the reading or current document
' window, keeps bookshelf URLs and the preloaded next page in step, loads the agent character and
' its commands, and merges the custom and base dictionaries into one string. The members share
' state through form-level fields such as PhonicsWordCount, Words, NumWords, TrainWord,
' TrainPhonetic, strDictionary, ReadWin and Curwin. LoadAgent must run before LearnNextWord,
' because LearnNextWord changes the "Learn" command that LoadAgent adds.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports DevComponents.DotNetBar
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Moves PhonicsWordCount forward until it reaches a word that passes CleanStringAny and can be
    ''' found in the current selection. It then selects that word, gives the Learn command a spoken
    ''' preview of up to five upcoming words, and either reads the word aloud or asks the user to
    ''' say it.
    ''' </summary>
    Public Sub LearnNextWord()

        Dim found As Boolean
        Dim i As Integer
        Dim strWord As String
        Dim WordRange As MSHTML.IHTMLTxtRange
        found = False

        EnableAgentCommands(True)

        ' The loop ends only through the two Exit Sub statements: one when no more text is
        ' available, the other once a word has been found and presented.
        While Not found 'do until we are out of words (and then exit) or we found a new word

            PhonicsWordCount = PhonicsWordCount + 1 'Increment the number of words to learn

            ' Once the counter passes the last word, more text is requested. An empty sentence
            ' from GetSentence means the document is exhausted, so reading stops.
            If PhonicsWordCount > NumWords Then 'We need to get more text to train with
                If Curwin.GetSentence("", False, False, True, False).Length = 0 Then
                    StopReading("LearnNextWord")
                    Exit Sub
                End If
            End If

            If CleanStringAny(Words(PhonicsWordCount), Characters) Then
                If Curwin.GetSelection(WordRange) Then
                    TrainWord = Words(PhonicsWordCount)
                    ' A large positive count makes findText search forward through the rest of the
                    ' range. On success WordRange is narrowed to the matched word.
                    found = WordRange.findText(TrainWord, 1073741823, 0)
                End If
            End If

            If Not found Then
                WordRange = Nothing
                'Need to move to the next word
            Else
                SetReadingButtons(True)
                WordRange.select() 'selection is never visible unless we have the focus

                'Let the end user know we are going to learn a new word
                With Agent.Commands.Command("Learn")
                    .Caption = "Next Word"
                    Dim RequestCaption As String
                    Dim Phonetic As String
                    Dim WordCount As Integer
                    RequestCaption = "Next Word" 'Let the user know what is next in case they want to hit the skip button
                    WordCount = 0
                    ' Builds the preview from the current word onward and stops after five words
                    ' or at NumWords. For example, "cat" then "sat" with no dictionary entries
                    ' gives RequestCaption "Next Word |  cat |  cat sat", and each alternative is
                    ' a longer prefix of the run.
                    For i = PhonicsWordCount To NumWords
                        Phonetic = GetDictEntry(Words(i) & "")
                        ' With no dictionary pronunciation, the cleaned spelling is spoken
                        ' instead.
                        If Phonetic.Length = 0 Then
                            Phonetic = CleanString(Words(i), Characters)
                        End If
                        WordCount = WordCount + 1
                        ' Only the first word of the run becomes TrainPhonetic, which ReadWord
                        ' later speaks.
                        If i = PhonicsWordCount Then
                            TrainPhonetic = Phonetic
                        End If
                        strWord = strWord & " " & Phonetic
                        RequestCaption = RequestCaption & " | " & strWord
                        If WordCount >= 5 Then Exit For ' limit the game to reasonable chunks at a time to avoid user information overload
                    Next i
                    ' Wrapping the alternatives in parentheses turns them into the command's voice
                    ' grammar, so saying any listed prefix triggers Learn.
                    .Voice = "(" & RequestCaption & ")"
                    .Enabled = True
                    .Visible = True
                End With

                ' In "Read With Me" mode the agent says the word first; every other mode leaves
                ' the user to say it while the agent listens.
                If cboMode.SelectedItem.ToString = "Read With Me" Then
                    ReadWord() 'Say out the word first
                Else
                    'let the user think through while you read
                    Agent.Think("Say """ & TrainWord & """")
                    Agent.Listen(True)
                End If
                WordRange.scrollIntoView(True)
                trSelect(ReadWin, WordRange)
                WordRange = Nothing
                Exit Sub
            End If
        End While ' loop back up and get the next word

        WordRange = Nothing

    End Sub

    ''' <summary>
    ''' One-shot timer whose Tag holds the URL of the next page. At the end the timer is disabled
    ''' and the Tag cleared, whatever happened, so each scheduled URL is handled at most once.
    ''' </summary>
    Private Sub tmrNextDoc_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrNextDoc.Tick
        Dim Remainder As String
        Dim Window As frmDocument
        Remainder = ""
        ' The Tag is read late-bound as a string, which Option Strict Off permits. A missing or
        ' empty Tag just turns the timer off.
        If tmrNextDoc.Tag Is Nothing Then
            tmrNextDoc.Enabled = False
            Exit Sub
        End If
        If tmrNextDoc.Tag.Length = 0 Then
            tmrNextDoc.Enabled = False
            Exit Sub
        End If

        Dim strPage As String
        strPage = tmrNextDoc.Tag.ToString
        ' Preloading happens only while reading is active.
        If Reading() Then

            FindURL(Window, strPage)
            If Window Is Nothing Then
                Remainder = "nothing"
            Else
                Remainder = Replace(strPage, Window.DocURL, "", 1, -1, CompareMethod.Text)
            End If
            If Len(Remainder) > 0 Then

                ' The preload hint is shown once, then suppressed by clearing AnnouncePreload.
                If AnnouncePreload Then
                    Hint("Preloading Next Page", "MelnoRex is preloading the next page on your bookshelf and will read it when this page is finished.")
                    AnnouncePreload = False
                End If
                Dim NewDoc As frmDocument
                NewDoc = CreateNewDocument(strPage, False)
                NewDoc.AutoFriendly = True
                NewDoc.Preloading = True
            End If
        End If

        tmrNextDoc.Enabled = False
        tmrNextDoc.Tag = ""

    End Sub

    ''' <summary>
    ''' Any mode after the first combo entry counts as learning.
    ''' </summary>
    Public Function Learning() As Boolean
        Learning = cboMode.SelectedIndex > 0
    End Function

    ''' <summary>
    ''' Points bookshelf entries, and the reading window's queued next page, at a new URL. Returns
    ''' True only when at least one bookshelf node was renamed.
    ''' </summary>
    Public Function UpdateBookshelf(ByRef OldURL As String, ByRef ReplacementURL As String) As Boolean
        OldURL = Replace(OldURL, "file://file://", "file://", 1, -1, CompareMethod.Text)
        UpdateBookshelf = False

        ' A null or empty URL on either side leaves everything unchanged and returns False.
        If OldURL Is Nothing Or ReplacementURL Is Nothing Then
        ElseIf OldURL.Length = 0 Or ReplacementURL.Length = 0 Then
        Else

            If Not (ReadWin Is Nothing) Then
                If ReadWin.NextURL.Length > 0 Then
                    If SimilarURL(ReadWin.NextURL, OldURL) Then
                        ReadWin.NextURL = ReplacementURL
                    End If
                End If
            End If

            Dim l As Integer
            For l = 0 To tvBookshelf.Nodes.Count - 1
                If InStr(tvBookshelf.Nodes(l).Name, OldURL, CompareMethod.Text) > 0 Or InStr(OldURL, tvBookshelf.Nodes(l).Name, CompareMethod.Text) > 0 Then
                    tvBookshelf.Nodes(l).Name = ReplacementURL
                    UpdateBookshelf = True
                End If
            Next

            ' The bookshelf is saved, and a pending NewURL redirected, only when something
            ' actually changed.
            If UpdateBookshelf Then
                SaveBookshelf()
                If OldURL = MelnoRex.NewURL Then
                    MelnoRex.NewURL = ReplacementURL
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Thin wrapper that returns GetDictEntry's pronunciation for the word.
    ''' </summary>
    Public Function LookupException(ByRef Word As String) As String 'Returns the phonetic translation of a word based on the User Exception Dictionary

        LookupException = GetDictEntry(Word)

    End Function

    ''' <summary>
    ''' Appends one word to AgentMap, which is ByRef. When SpeechFormat is "xml" or a voice other
    ''' than the first combo entry is selected, it uses an XML P tag with DISP and PRON; otherwise
    ''' it uses an agent \Map tag. Word and Exception are also ByRef, so the edits below reach the
    ''' caller's variables.
    ''' </summary>
    Private Sub BuildAgentMap(ByRef Word As String, ByRef Exception As String, ByRef SpeechFormat As String, ByRef AgentMap As String)

        Dim c As String
        ' When IsAbbreviation returns 2, periods are replaced with spaces, but only for the XML or
        ' non-agent path.
        If SpeechFormat = "xml" Or cboVoices.SelectedIndex > 0 Then 'Dealing with CAPS and periods
            c = Word & ""
            If IsAbbreviation(c) = 2 Then Word = Replace(Word, ".", " ")
            c = Exception & ""
            If IsAbbreviation(c) = 2 Then Exception = Replace(Exception, ".", " ")
        End If

        ' A pronunciation tag is emitted only when the pronunciation is non-empty, differs from
        ' the spelling, and IsATT is false. Otherwise the plain word is appended.
        If Not Exception.Length = 0 And Not (Exception = Word) And Not IsATT() Then
            If SpeechFormat = "xml" Or cboVoices.SelectedIndex > 0 Then
                AgentMap = AgentMap & "<P DISP=""" & Replace(Word, "-", " ") & " " & """ PRON=""" & Replace(Exception, "-", " ") & """>" & Replace(Exception, "-", " ") & " </P>"
            Else
                ' Agent \Map syntax puts the spoken text first and the balloon text second. For
                ' example, Word "colonel" with Exception "kernel" gives \Map="kernel "="colonel "\
                ' followed by a space.
                AgentMap = AgentMap & "\Map=""" & Exception & " ""="""
                ' The cleaned, trimmed spelling is written back through the ByRef Word, so the
                ' caller's variable changes as well.
                Word = CleanString(Trim(Word), Characters)
                AgentMap = AgentMap & Word & " ""\ "
            End If
        Else
            If SpeechFormat = "xml" Or cboVoices.SelectedIndex > 0 Then
                AgentMap = AgentMap & Replace(Word, "-", " ") & " "
            Else
                AgentMap = AgentMap & Word & " "
            End If
        End If

    End Sub

    ''' <summary>
    ''' Abandoning the new pronunciation simply resumes reading.
    ''' </summary>
    Private Sub CancelException()
        StartReading()
    End Sub

    ''' <summary>
    ''' Stores the user's pronunciation for TrainWord in lowercase and marks the word as now being
    ''' in the dictionary.
    ''' </summary>
    Private Sub CreateException()
        TrainWord = CleanString(TrainWord, Characters)
        TrainWord = LCase(TrainWord)
        TrainException = LCase(Trim(TrainException))
        AddException(TrainWord, TrainException) 'English Key = Technical String
        ' Removes the "|word|" marker from the correctly-pronounced list, then appends the same
        ' marker to strDictionary.
        WordsPronouncedCorrectly = Replace(WordsPronouncedCorrectly, "|" & TrainWord & "|", "") 'To cover the case if a word that is spelled incorrectly is phonetically correct the first time it is pronounced
        strDictionary = strDictionary & "|" & TrainWord & "|"
    End Sub

    Public Sub AddException(ByRef Word As String, ByRef Exception As String)
        InsertDictionaryEntry(Word, Exception)
    End Sub

    Private Sub ReadWord()
        Dim AgentMap As String

        ' An empty SpeechFormat means the agent \Map form is used unless a non-agent voice is
        ' selected. Because TrainWord is passed ByRef, BuildAgentMap may rewrite it here.
        BuildAgentMap(TrainWord, TrainPhonetic, "", AgentMap)

        ' The trailing \mrk=3\ bookmark raises AgentControl_Bookmark with id 3 after the word has
        ' been spoken, and that handler passes the id on to VoiceBookmark.
        Agent.Speak(VoiceHeader & AgentMap & "\mrk=3\")
    End Sub

    Private Sub Voice_Bookmark(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Bookmark As String, ByVal BookmarkId As Integer) Handles Voice.Bookmark
        VoiceBookmark(BookmarkId)
    End Sub

    ''' <summary>
    ''' For the IsATT voice, the end of a stream while reading is reported as bookmark 2. A "skip"
    ''' tag on bRead swallows one such end and is cleared.
    ''' </summary>
    Private Sub Voice_EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Handles Voice.EndStream
        If IsATT() Then
            If Reading() Then
                If bRead.Tag = "skip" Then
                    bRead.Tag = ""
                Else
                    VoiceBookmark(2)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first voice entry is the agent, which is stopped directly. For other voices, speaking an
    ''' empty string with SVSFPurgeBeforeSpeak flushes the queued speech.
    ''' </summary>
    Public Sub ShutUp()
        If cboVoices.SelectedIndex = 0 Then
            Agent.StopAll()
        Else
            Voice.Speak("", SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        End If
    End Sub

    Private Sub LoadAgent(ByVal CharacterName As String)
        ' The incoming name is overwritten here, so the same character file is loaded whatever the
        ' caller passes.
        CharacterName = "soda"
        AgentControl.Connected = True
        ' Reloading the character that is already loaded is skipped. A different loaded character
        ' is unloaded first.
        If AgentName = CharacterName Then Exit Sub
        If AgentName.Length > 0 Then UnloadAgent()

        ' Strips one ".acs" extension, ignoring case, so the load below never doubles it.
        CharacterName = Replace(CharacterName, ".acs", "", 1, 1, CompareMethod.Text)

        AgentControl.Characters.Load(CharacterName, AgentPath & CharacterName & ".acs")
        Agent = AgentControl.Characters.Item(CharacterName)
        AgentHeight = Agent.Height
        AgentWidth = Agent.Width
        AgentAspectRatio = AgentHeight / AgentWidth
        AgentName = CharacterName
        ShowAgent()
        ' &H409 is the English (United States) language identifier.
        Agent.LanguageID = &H409S

        ' Without speech input the user cannot answer by voice, so the mode falls back to "Read To
        ' Me".
        If Not AgentControl.SpeechInput.Enabled Then
            SetReadMode("Read To Me")
        End If

        With Agent.Commands
            .Caption = CharacterName & " Commands"
            .Visible = True
            .Voice = CharacterName & " Commands"

            ' Learn is added disabled and hidden with no caption. LearnNextWord later fills in its
            ' caption and voice and makes it visible.
            .Add("Learn", System.Reflection.Missing.Value, System.Reflection.Missing.Value, False, False)
            .Add("Read", "Play", "(Play | Read)", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Skip", "Skip Sentence", "(Skip | Sentence)", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Train", "Train", "Train", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Definition", "Definition", "Definition", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Summary", "Summary", "Summary", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Minimize", "Minimize", "Minimize", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
            .Add("Quit", "Quit", "Quit", System.Reflection.Missing.Value, System.Reflection.Missing.Value)
        End With

        Dim Command
        ' Every command gets the same low recognition threshold and failure text, and its voice
        ' caption is copied from its caption.
        For Each Command In Agent.Commands
            Command.ConfidenceText = "Didn't understand your request."
            Command.Confidence = -25
            Command.VoiceCaption = Command.Caption
        Next

        SetVoiceHeader()

        SetBalloonSize()
    End Sub

    ''' <summary>
    ''' Fills cboFormat with the speech audio format types in a fixed order, from lowest to highest
    ''' sample rate, each in 8-bit and 16-bit mono and stereo.
    ''' </summary>
    Private Sub AddVoiceFormats()

        AddVoiceFormat("SAFT8kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitMono)
        AddVoiceFormat("SAFT8kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitStereo)
        AddVoiceFormat("SAFT8kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitMono)
        AddVoiceFormat("SAFT8kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT8kHz16BitStereo)
        AddVoiceFormat("SAFT11kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitMono)
        AddVoiceFormat("SAFT11kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz8BitStereo)

        AddVoiceFormat("SAFT11kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitMono)
        AddVoiceFormat("SAFT11kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitStereo)
        AddVoiceFormat("SAFT12kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitMono)
        AddVoiceFormat("SAFT12kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz8BitStereo)
        AddVoiceFormat("SAFT12kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitMono)
        AddVoiceFormat("SAFT12kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT12kHz16BitStereo)
        AddVoiceFormat("SAFT16kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitMono)
        AddVoiceFormat("SAFT16kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz8BitStereo)
        AddVoiceFormat("SAFT16kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitMono)
        AddVoiceFormat("SAFT16kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT16kHz16BitStereo)
        AddVoiceFormat("SAFT22kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitMono)
        AddVoiceFormat("SAFT22kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz8BitStereo)
        AddVoiceFormat("SAFT22kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitMono)
        AddVoiceFormat("SAFT22kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT22kHz16BitStereo)
        AddVoiceFormat("SAFT24kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitMono)
        AddVoiceFormat("SAFT24kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT24kHz8BitStereo)
        AddVoiceFormat("SAFT24kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitMono)
        AddVoiceFormat("SAFT24kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT24kHz16BitStereo)
        AddVoiceFormat("SAFT32kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitMono)
        AddVoiceFormat("SAFT32kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz8BitStereo)
        AddVoiceFormat("SAFT32kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitMono)
        AddVoiceFormat("SAFT32kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT32kHz16BitStereo)
        AddVoiceFormat("SAFT44kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitMono)
        AddVoiceFormat("SAFT44kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz8BitStereo)
        AddVoiceFormat("SAFT44kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitMono)
        AddVoiceFormat("SAFT44kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT44kHz16BitStereo)
        AddVoiceFormat("SAFT48kHz8BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitMono)
        AddVoiceFormat("SAFT48kHz8BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz8BitStereo)
        AddVoiceFormat("SAFT48kHz16BitMono", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitMono)
        AddVoiceFormat("SAFT48kHz16BitStereo", SpeechLib.SpeechAudioFormatType.SAFT48kHz16BitStereo)

    End Sub

    ''' <summary>
    ''' The combo shows the enum's name, and VoiceFormats maps the combo position back to the enum
    ''' value.
    ''' </summary>
    Private Sub AddVoiceFormat(ByRef NewName As String, ByVal fmt As SpeechLib.SpeechAudioFormatType)
        Dim cbindex As Integer
        cbindex = cboFormat.Items.Add(fmt.ToString)
        ' VoiceFormats is indexed by combo position, so it must already be large enough for every
        ' item in cboFormat; AddVoiceFormats alone adds 36.
        VoiceFormats(cbindex) = fmt
    End Sub

    ''' <summary>
    ''' Builds strDictionary from the custom dictionary text followed by the base dictionary.txt
    ''' file.
    ''' </summary>
    Private Sub LoadDictionary()

        Dim strDictionaryFilename As String
        Dim Fields
        Dim l As Integer

        strDictionaryFilename = AppPath & "\CustDict.txt"
        ' The custom dictionary file takes priority. When it is absent, the registry setting is
        ' read and written out as the file, so later loads use the file.
        If IO.File.Exists(strDictionaryFilename) Then
            strCustomDictionary = LoadFileToString(strDictionaryFilename, False)
        Else
            strCustomDictionary = GetSetting("MelnoRex", "Dictionary", "Custom", "")
            SaveStringToFile(strCustomDictionary, strDictionaryFilename, True)
        End If

        'split out the dictionary into a string array

        If InStr(strCustomDictionary, "|") > 0 Then
            ' Pipe-separated text is read as word|pronunciation pairs and appended as
            ' "word=pronunciation" lines. For example, "cat|kat|dog|dawg" appends CRLF "cat=kat"
            ' and CRLF "dog=dawg", while the original pipe text stays at the front.
            Fields = Split(strCustomDictionary, "|")
            l = 0
            ' Stopping before UBound keeps Fields(l + 1) inside the array.
            Do While l < UBound(Fields)
                ' An empty field is stepped over one position, so the pairs that follow stay
                ' aligned.
                If Not (Fields(l) = "") Then
                    strCustomDictionary = strCustomDictionary & vbCrLf & Fields(l) & "=" & Fields(l + 1)
                    l = l + 2
                Else
                    l = l + 1
                End If
            Loop
        End If

        ' The leading CRLF means every entry, including the first, sits after a line break in the
        ' combined string.
        If VB.Left(strCustomDictionary, 2) <> vbCrLf Then
            strCustomDictionary = vbCrLf & strCustomDictionary
        End If
        If strCustomDictionary.Length > 0 Then
            strDictionary = strDictionary & strCustomDictionary
        End If

        If VB.Left(strDictionary, 2) <> vbCrLf Then
            strDictionary = vbCrLf & strDictionary
        End If

        strDictionary = strDictionary & LoadFileToString(AppPath & "\dictionary.txt", True)

    End Sub

    ''' <summary>
    ''' Sends the stop to the reading window while it is still visible. If the user closed it, the
    ''' current window gets the stop instead.
    ''' </summary>
    Public Sub StopReading(ByVal Reason As String)
        If ReadWin Is Nothing Then
            If Curwin IsNot Nothing Then Curwin.StopReading(Reason)
        ElseIf ReadWin.Visible = False Then ' User closed the current window while it was being used to read
            Curwin.StopReading(Reason)
        Else
            ReadWin.StopReading(Reason)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors StopReading. A hidden reading window is replaced by the current window before
    ''' reading restarts.
    ''' </summary>
    Public Sub StartReading()
        If ReadWin Is Nothing Then 'start reading from where ever we are
            Curwin.StartReading()
        ElseIf ReadWin.Visible = False Then ' User closed the current window while it was being used to read
            ReadWin = Curwin
            Curwin.StartReading()
        Else
            ReadWin.StartReading()
        End If
    End Sub

    ''' <summary>
    ''' Toggles reading based on bRead's checked state. With no document open, it reads the favorite
    ''' station when the bookshelf is empty, or otherwise opens a bookshelf document and queues the
    ''' first book.
    ''' </summary>
    Public Sub ReadStartStop()
        If bRead.Checked = True Then
            StopReading("bRead_Click")
        Else
            If Me.MdiChildren.Length = 0 Then 'if there are no child forms then
                If tvBookshelf.Nodes.Count = 0 Then 'if there are no book shelf entried, then
                    Hint("Reading Favorite Station", "Since there is no page loaded and the bookshelf is empty, MelnoRex will read pages from your favorite station, which can be set on the Read toolbar.")
                    RunRemoteScript(FavoriteStation)
                Else
                    Hint("Reading Bookshelf", "Since there is no page loaded, MelnoRex will read the first page from the bookshelf.")
                    Dim Window As frmDocument
                    Window = CreateNewDocument("bookshelf", True) 'create a new document
                    If Window Is Nothing Then
                    Else
                        NewURL = GetBook(0) 'Start reading from the beginning of the bookshelf
                    End If
                End If
            Else
                StartReading()
            End If
        End If
    End Sub

    Private Sub bRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRead.Click
        ReadStartStop()
    End Sub

    ''' <summary>
    ''' Compares windows by Index. When Curwin is unset it is filled in lazily from the active MDI
    ''' child, even if doc is Nothing.
    ''' </summary>
    Public Function IsCurWin(ByVal doc As frmDocument) As Boolean

        IsCurWin = False
        If Curwin Is Nothing Then
            Dim CurrentWin As frmDocument
            CurrentWin = Me.ActiveMdiChild
            If CurrentWin Is Nothing Then
                IsCurWin = False
            Else
                Curwin = CurrentWin
                IsCurWin = doc IsNot Nothing AndAlso CurrentWin.Index = doc.Index
            End If
            If doc Is Nothing Then
                IsCurWin = False
            End If
        ElseIf doc Is Nothing Then
            IsCurWin = False
        Else
            IsCurWin = Curwin.Index = doc.Index
        End If
    End Function

    ''' <summary>
    ''' True only when both the reading window and doc exist and share the same Index.
    ''' </summary>
    Public Function IsReadWin(ByVal doc As frmDocument) As Boolean
        IsReadWin = False
        If ReadWin Is Nothing Then
            IsReadWin = False
        ElseIf doc Is Nothing Then
            IsReadWin = False
        Else
            IsReadWin = ReadWin.Index = doc.Index
        End If
    End Function

    ''' <summary>
    ''' Returns the local icon path when a cached favicon could be loaded, otherwise "", and sets
    ''' NewIcon to the image key to use, defaulting to "Page".
    ''' </summary>
    Public Function GetFavIcon(ByVal LinkFile As String, ByRef NewIcon As String) As String
        Dim icDomain As String
        Dim LocalFile As String
        Dim strSource As String

        icDomain = GetDomain(LinkFile)
        LocalFile = AppPath & "\icons\" & icDomain & ".ico"
        NewIcon = "Page"
        strSource = ""
        If System.IO.File.Exists(LocalFile) Then
            Try
                ' The icon is added to the image list once per domain. A load failure leaves
                ' NewIcon as "Page".
                If ImageList1.Images(icDomain) Is Nothing Then ImageList1.Images.Add(icDomain, Image.FromFile(LocalFile))
                NewIcon = icDomain
                strSource = LocalFile
            Catch exp As Exception
                'Do Nothing
            End Try
        ElseIf Not icDomain = "" Then
            ' Wrapping the skip list in pipes lets a "|domain|" search match the first and last
            ' entries too.
            If Not NoFavIcon.StartsWith("|") Then NoFavIcon = "|" & NoFavIcon
            If Not NoFavIcon.EndsWith("|") Then NoFavIcon = NoFavIcon & "|"
            If InStr(NoFavIcon, "|" & icDomain & "|") = 0 Then
                If InStr(icDomain, "melnorex", CompareMethod.Text) = 0 Then
                    If InStr(icDomain, LocalDrive, CompareMethod.Text) = 0 Then
                        ' Domains that are in the skip list, or that contain "melnorex" or the
                        ' local drive, are never fetched. A download started here does not change
                        ' this call's result; a later call finds the saved file.
                        GetFile("http://" & icDomain & "/favicon.ico", LocalFile)
                    End If
                End If
            End If
        End If
        GetFavIcon = strSource
    End Function

    Private Sub AgentControl_Bookmark(ByVal sender As System.Object, ByVal e As AxAgentObjects._AgentEvents_BookmarkEvent) Handles AgentControl.Bookmark
        VoiceBookmark(e.bookmarkID)
    End Sub

    Private Sub AgentControl_DblClick(ByVal sender As System.Object, ByVal e As AxAgentObjects._AgentEvents_DblClickEvent) Handles AgentControl.DblClick
        ReadStartStop()
    End Sub

    Private Sub bSkipSentence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSkipSentence.Click
        If Reading() Then ReadWin.SkipSentence()
    End Sub

    Private Sub bSummarize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSummarize.Click
        ' Toggles summary view. Leaving it reloads the original URL; entering it summarizes at the
        ' level set on scrSummaryLevel.
        If Curwin.Summarized Then
            Curwin.Summarized = False
            Curwin.NavigateTo(Curwin.wb.LocationURL)
            Curwin.UnloadingURL = ""
        Else
            Curwin.UnloadingURL = ""
            Curwin.Summarize(scrSummaryLevel.Value)
        End If
        bSummarize.Checked = Curwin.Summarized
    End Sub

    Private Sub bBookshelfAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBookshelfAdd.Click
        Dim count As Integer
        count = tvBookshelf.Nodes.Count
        Try
            Curwin.AddSelectedLinksToBookshelf()
            ' Saving and redrawing happen only when the node count changed, so an add that
            ' contributed nothing leaves the bookshelf untouched.
            If Not count = tvBookshelf.Nodes.Count Then
                SaveBookshelf()
                ShowBookshelf()
            End If
        Catch exp As Exception
            ' Do Nothing; An exception is thrown when this is clicked without the expand node being selected
        End Try
    End Sub

End Class
