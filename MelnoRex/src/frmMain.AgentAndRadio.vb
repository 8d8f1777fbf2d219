' Handles the main window's ribbon and agent commands for a reading program. These cover the
' reading mode, the color theme, font size across all MDI document windows, the excluded-domain
' list, the speaking agent's commands and voice tags, and balloon hints. It also builds the radio
' station tree and combo and maintains the bookshelf tree. Shared form state ties the handlers
' together: Loading and Unloading make most handlers return early, ReadWin is the document being
' read, and Curwin is the active one. Bookshelf nodes carry their URL in Name, and FindURL is
' tried before CreateNewDocument so an already open window is reused. cboRadio_Click indexes the
' Stations array that EnumRadio fills, so EnumRadio must run first.
Option Explicit On

Imports System.Text

Partial Public Class frmMain

    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Load and unload forms"

    ''' <summary>
    ''' Opens or reuses a window for every bookshelf node that has a non-empty Name, which is
    ''' treated as its URL. AllBooks is emptied first and tmrBookshelfAudio is switched on before
    ''' the loop.
    ''' </summary>
    Private Sub ExportAllBooks()

        'Export all books on the bookshelf

        Dim AlreadyOpen As Boolean
        Dim x As Integer
        Dim doc As frmDocument
        Dim URL As String

        tmrBookshelfAudio.Enabled = True
        AllBooks = ""
        For x = 0 To tvBookshelf.Nodes.Count - 1
            URL = tvBookshelf.Nodes.Item(x).Name
            If URL IsNot Nothing AndAlso URL <> "" Then
                ' FindURL fills doc by reference with an open window for this URL, and
                ' CreateNewDocument is used only when it leaves doc as Nothing.
                FindURL(doc, URL)
                If doc Is Nothing Then
                    AlreadyOpen = False
                    doc = CreateNewDocument(URL, True)
                Else
                    AlreadyOpen = True
                End If
                If doc IsNot Nothing Then
                    ' AutoMP3 is 1 for a window that was already open and 2 for one created here.
                    ' Only already open windows get tmrDoc switched on directly.
                    doc.AutoMP3 = IIf(AlreadyOpen, 1, 2)
                    doc.AutoFriendly = True
                    If AlreadyOpen Then doc.tmrDoc.Enabled = True
                End If
            End If
        Next

    End Sub

#End Region

#Region "Read MODE (Read Write Speak Spell Teach)"

    ''' <summary>
    ''' Applies the chosen mode by its item text. Learning modes force the first voice, show the
    ''' reader and agent, and keep the agent's command set. Other modes pass False to
    ''' EnableAgentCommands, which shows and enables Skip through Quit. Any reading in progress is
    ''' stopped, and any item past index 0 gets a spoken explanation.
    ''' </summary>
    Private Sub cboMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.Click

        If Loading Or Unloading Then Exit Sub
        SetReadMode(cboMode.SelectedItem.ToString)

        If Learning() Then
            cboVoices.SelectedIndex = 0
            cboVoices_Click(sender, e)
            chkViewReader.Checked = True
            ShowAgent()
        Else
            EnableAgentCommands(False)
        End If
        If Reading() AndAlso ReadWin IsNot Nothing Then ReadWin.StopReading("cboMode_Click")
        If cboMode.SelectedIndex > 0 Then ExplainLearnMode()

    End Sub

#End Region

#Region "Theme and font size"

    ''' <summary>
    ''' Maps theme indexes 0 to 3 onto ribbon color schemes. Any other value leaves the current
    ''' scheme unchanged.
    ''' </summary>
    Public Sub SetTheme(ByVal NewTheme As Integer)

        Select Case NewTheme
            Case 0
                Ribbon.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass
            Case 1
                Ribbon.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black
            Case 2
                Ribbon.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
            Case 3
                Ribbon.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
        End Select

    End Sub

    Private Sub cboTheme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTheme.Click
        If Loading Or Unloading Then Exit Sub
        Theme = cboTheme.SelectedIndex
        SetTheme(Theme)
    End Sub

    ''' <summary>
    ''' BadDomains is a pipe-separated list of lowercased domains that begins with a separator. The
    ''' handler adds or removes the current window's domain, updates that window's printer-friendly
    ''' exclusion, and rewrites baddomains.txt. It does nothing while DomainChecking or Loading is
    ''' set, or when there is no current window or domain.
    ''' </summary>
    Private Sub chkExcludeDomain_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkExcludeDomain.CheckedChanged

        If DomainChecking Then Exit Sub
        If Loading Then Exit Sub
        If Curwin Is Nothing Then Exit Sub
        If Curwin.DocDomain = "" Then Exit Sub

        Dim BadDomain As String
        BadDomain = LCase(Curwin.DocDomain)
        If chkExcludeDomain.Checked Then
            ' Wrapping both the list and the entry in pipes matches whole entries only. Example:
            ' the list "|a.com" is searched as "|a.com|", so adding "a.com" is skipped while
            ' "b.com" is appended.
            If InStr(1, BadDomains & "|", "|" & BadDomain & "|") = 0 Then BadDomains = BadDomains & "|" & BadDomain
            Curwin.PrinterFriendlyURL = ""
        Else
            ' Removal ignores case and takes whole entries only. Collapsing the separators turns
            ' "|a.com|b.com" minus a.com into "|b.com".
            BadDomains = Replace(BadDomains & "|", "|" & BadDomain & "|", "|", 1, -1, CompareMethod.Text)
            ' Line breaks become separators and doubled separators are collapsed, which keeps the
            ' list in single-pipe form before the trailing cleanup.
            BadDomains = Replace(BadDomains, vbCrLf, "|")
            BadDomains = Replace(BadDomains, "||", "|")
            RemoveRightPipeline(BadDomains)
        End If
        Curwin.ExcludePrinterFriendly = chkExcludeDomain.Checked
        SaveStringToFile(BadDomains, AppPath & "\baddomains.txt", True)

    End Sub

    ''' <summary>
    ''' Acts only while a document is being read. Reading is stopped, the text is summarized at the
    ''' slider level or refreshed back to full text, and then reading restarts.
    ''' </summary>
    Private Sub chkSummaryOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSummaryOnly.CheckedChanged

        If ReadWin Is Nothing Then Exit Sub
        If Reading() Then
            ReadWin.StopReading("chkSummaryOnly")
            If chkSummaryOnly.Checked Then
                ReadWin.Summarize(scrSummaryLevel.Value)
            Else
                ReadWin.Refresh()
            End If
            StartReading()
        End If

    End Sub

    Private Sub bHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHorizontal.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub bVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVertical.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub bCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCascade.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' Every MDI child is assigned to a frmDocument variable, so all child windows must be
    ''' documents for this loop to work.
    ''' </summary>
    Public Sub SetFontSize()

        Dim x As Integer
        Dim doc As frmDocument
        For x = 0 To Me.MdiChildren.Length - 1
            doc = Me.MdiChildren(x)
            doc.SetFontSize()
        Next

    End Sub

    Private Sub cboFontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFontSize.Click
        SetFontSize()
    End Sub

    Private Sub bFontLarger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFontLarger.Click
        If Loading Or Unloading Then Exit Sub
        ' Keeps the size index within 0 to 4 and reapplies sizes only when it actually changes.
        If cboFontSize.SelectedIndex < 4 Then
            cboFontSize.SelectedIndex = cboFontSize.SelectedIndex + 1
            SetFontSize()
        End If
    End Sub

    Private Sub bFontSmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFontSmaller.Click
        If Loading Or Unloading Then Exit Sub
        ' Mirror of the larger-font button, stopping at index 0.
        If cboFontSize.SelectedIndex > 0 Then
            cboFontSize.SelectedIndex = cboFontSize.SelectedIndex - 1
            SetFontSize()
        End If
    End Sub

#End Region

#Region "Use of Agent"

    ''' <summary>
    ''' Builds inline voice tags from the user's settings. Volume 0 to 100 is scaled to 0 to 65535,
    ''' so 50 gives Int(32767.5) = 32767. ReadingSpeed 50 leaves the agent's speed unchanged, so
    ''' base speed 150 with setting 60 gives 160. Pitch is the agent's pitch plus ReadingPitch. Each
    ''' tag ends in a backslash and the next one begins with another.
    ''' </summary>
    Public Sub SetVoiceHeader()

        Dim sb As StringBuilder
        sb = New StringBuilder
        sb.Append("\Vol=")
        sb.Append(CStr(Int(ReadingVolume / 100 * 65535)))
        sb.Append("\")
        sb.Append("\Spd=")
        sb.Append(CStr(Agent.Speed + (ReadingSpeed - 50)))
        sb.Append("\")
        sb.Append("\Pit=")
        sb.Append(CStr(Agent.Pitch + ReadingPitch))
        sb.Append("\")
        VoiceHeader = sb.ToString

    End Sub

    ''' <summary>
    ''' The loop starts at index 2, so Learn and Read are never touched. Skip, Train, Definition,
    ''' Summary, Minimize and Quit are hidden and disabled when the argument is True. The parameter
    ''' hides the Learning() function inside this method.
    ''' </summary>
    Public Sub EnableAgentCommands(ByRef Learning As Boolean)

        Dim CommandNames
        Dim x As Short
        CommandNames = New Object() {"Learn", "Read", "Skip", "Train", "Definition", "Summary", "Minimize", "Quit"}
        For x = 2 To UBound(CommandNames)
            Agent.Commands(CStr(CommandNames(x))).Enabled = Not Learning
            Agent.Commands(CStr(CommandNames(x))).Visible = Not Learning
        Next

    End Sub

    Public Sub SetReadingCommands(ByVal IsReading As Boolean)

        'Enable or disable the toolbar buttons
        Dim s As String

        SetReadingButtons(IsReading)
        ' The Read command's caption toggles between Pause and Play. Its voice grammar "(Pause |
        ' Read )" or "(Play | Read )" lets either word trigger it.
        If IsReading Then s = "Pause" Else s = "Play"
        ' The agent is shown before its commands are changed.
        ShowAgent()
        Agent.Commands.Command("Read").Caption = s
        Agent.Commands.Command("Read").Voice = "(" & s & " | Read )"

    End Sub

    ''' <summary>
    ''' Returns Nothing when the bookshelf is empty or UserInfo is blank; otherwise any reading is
    ''' stopped first. SkipRadioRead is a one-shot flag: when set it is cleared and Nothing is
    ''' returned. Otherwise the first node's window becomes ReadWin. A newly created window starts
    ''' reading at once and sets NewURL, while an already open one is only focused.
    ''' </summary>
    Public Function ReadBookshelf() As frmDocument

        'Find the first bookmark on the bookshelf, and search open windows/URL history to see if it is already loaded.
        Dim Found As frmDocument
        Dim URL As String
        Dim DoNotDisplay As Boolean

        If tvBookshelf.Nodes.Count = 0 Or UserInfo = "" Then
            Return Nothing
        End If
        Found = Nothing
        DoNotDisplay = False

        StopReading("DoCommand")
        If SkipRadioRead Then
            SkipRadioRead = False
        Else
            URL = tvBookshelf.Nodes(0).Name
            FindURL(Found, URL)
            If Found Is Nothing Then
                Found = CreateNewDocument(URL, True)
                DoNotDisplay = True
                NewURL = URL
            End If
            ReadWin = Found
            Found.Focus()
            If DoNotDisplay Then StartReading()
        End If
        Return Found

    End Function

    ''' <summary>
    ''' The balloon is created once and reused, and only its caption and text change per call.
    ''' </summary>
    Public Sub Hint(ByVal Title As String, ByVal Message As String)

        'Display an assistant popup to explain what to do next
        balloonTip.Enabled = True
        If BalloonHint Is Nothing Then
            BalloonHint = New DevComponents.DotNetBar.Balloon
            BalloonHint.Style = DevComponents.DotNetBar.eBallonStyle.Alert
            BalloonHint.CaptionImage = CType(balloonTip.CaptionImage.Clone, Image)
            BalloonHint.AlertAnimation = DevComponents.DotNetBar.eAlertAnimation.TopToBottom
            BalloonHint.AutoClose = False
        End If
        BalloonHint.CaptionText = Title
        BalloonHint.Text = Message
        BalloonHint.AutoResize()
        BalloonHint.Owner = Me
        BalloonHint.ShowCloseButton = True
        BalloonHint.Show(Ribbon, False)
        ' When the timer is already running, the tag "skip" makes the next tick spare this new
        ' hint, so it is hidden on the tick after that.
        tmrHint.Tag = IIf(tmrHint.Enabled, "skip", "")
        tmrHint.Enabled = True

    End Sub

    Private Sub tmrHint_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHint.Tick

        ' Hides the hint unless the tick was marked to be skipped. The mark is always cleared, so
        ' it spares just one tick.
        If tmrHint.Tag <> "skip" Then
            BalloonHint.Hide()
            tmrHint.Enabled = False
        End If
        tmrHint.Tag = ""

    End Sub

    Private Sub chkViewReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkViewReader.Click

        ' The check state is toggled here in code on each click.
        chkViewReader.Checked = Not (chkViewReader.Checked)
        Dim restart As Boolean
        ' Reading is restarted only when the reader view was just turned on during reading, so the
        ' agent appears mid-read without losing the session.
        restart = (chkViewReader.Checked And Reading())
        If restart Then ReadWin.StopReading("chkViewReader_Click")
        ShowAgent()
        If restart Then ReadWin.StartReading()

    End Sub

#Region "Read then download bookshelf on startup"

    ''' <summary>
    ''' Starts reading on startup only if a user is set, no command-line arguments were passed
    ''' beyond the program path, nothing is being read, the auto-bookshelf option is on, and no
    ''' learning mode is active. An empty bookshelf runs the remote script for the favorite station.
    ''' Otherwise the first bookmark is read, and NewURL is set from GetBook(0) when a document
    ''' comes back.
    ''' </summary>
    Public Sub AutoReadBookshelf()

        If UserInfo = "" Then Exit Sub

        If Environment.GetCommandLineArgs.Length > 1 Then Exit Sub
        If Reading() Then Exit Sub
        If chkAutoBookshelf.Checked = False Then Exit Sub
        If Learning() Then Exit Sub

        'If the bookshelf is empty, read the latest news
        If tvBookshelf.Nodes.Count = 0 Then
            Hint("Reading News", "Since the bookshelf is empty, MelnoRex will download and read stories from your favorite station.  You can disable this feature on the Read toolbar.")
            RunRemoteScript(FavoriteStation)
        Else
            'Otherwise read the first bookmark on your bookshelf
            Hint("Bookshelf Reading", "MelnoRex will read the first page from the bookshelf as soon as it loads.  You can disable this feature on the Read toolbar.")
            Dim doc As frmDocument
            doc = ReadBookshelf()
            If doc IsNot Nothing Then NewURL = GetBook(0)
        End If

    End Sub

#Region "List all words for learning mode"

    ''' <summary>
    ''' Only the two learning modes named here produce speech, because the item text must match
    ''' exactly. ExplainLearnModeWait is cleared before Say runs.
    ''' </summary>
    Private Sub ExplainLearnMode()

        Dim Message As String
        Dim strMode As String

        Message = ""
        strMode = cboMode.SelectedItem.ToString
        If strMode = "Read With Me" Then
            Message = "When you press the read button, I'll pronounce each word for you and then wait for you to repeat the word.  "
        ElseIf strMode = "Listen To Me" Then
            Message = "When you press the read button, I'll highlight each word and wait for you to pronounce it.  If you have trouble, I'll give you a hand.  "
        End If
        If Message.Length > 0 Then
            ExplainLearnModeWait = False
            Say(Message, 4)
        End If

    End Sub

#End Region

    'Speak the popup message when the user clicks it
    Private Sub BalloonHint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalloonHint.Click

        ' Stays silent during reading so the hint does not interrupt the voice.
        If Not Reading() Then Say(BalloonHint.Text, 0)

    End Sub

    ''' <summary>
    ''' During learning-mode reading, "Learn" is answered by matching the spoken phrase against the
    ''' command's own voice grammar. Any other command scores the train word and either stops
    ''' reading for phonetic training or reads the word. Outside learning-mode reading the commands
    ''' map directly onto reader actions.
    ''' </summary>
    Private Sub AgentControl_Command(ByVal sender As System.Object, ByVal e As AxAgentObjects._AgentEvents_CommandEvent) Handles AgentControl.Command

        Dim Word As String
        Dim Score As Integer
        If Reading() And Learning() Then
            Word = ""
            If e.userInput.Name = "Learn" Then

                'Find the index for PhonicsWordCount
                Dim Grammar, GrammarWords, CountBefore
                Dim y As Integer
                Dim Index As Integer

                ' The grammar is lowercased, stripped of parentheses and split on pipes. Example:
                ' "(next word | the | cat)" becomes "next word ", " the " and " cat", which are
                ' compared after trimming.
                Grammar = Agent.Commands.Command("Learn").Voice.ToString.ToLower
                Grammar = Replace(Grammar, ")", "")
                Grammar = Replace(Grammar, "(", "")
                GrammarWords = Split(Grammar, "|")
                CountBefore = PhonicsWordCount
                Index = UBound(GrammarWords)

                'Find the id for the next word, highlighted in agent word balloon
                Word = e.userInput.Voice.ToString.ToLower
                If Word <> "next word" Then
                    For y = 0 To Index
                        If Word = Trim(GrammarWords(y)) Then
                            ' Position y advances the word count by y - 1. With the example
                            ' grammar, "cat" at y = 2 adds 1 and "the" at y = 1 adds 0. The loop
                            ' below then selects each word passed over.
                            PhonicsWordCount = PhonicsWordCount + y - 1
                            Exit For
                        End If
                    Next
                    For y = (CountBefore + 1) To PhonicsWordCount
                        ReadWin.SelectWord(Words(y), False)
                    Next
                End If
                LearnNextWord()

            Else
                Score = GetWordScore(TrainWord & "")
                If PhoneticLearning Then
                    WasReadingBeforePhonics = True
                    StopReading("AgentControl_Command PhoneticLearning")
                    LearnWord(TrainWord, TrainPhonetic)
                Else
                    ReadWord()
                End If
            End If
        Else
            Select Case e.userInput.Name
                Case "Skip" : ReadWin.SkipSentence()
                Case "Minimize" : StopReading("AgentControl_Command") : Me.WindowState = FormWindowState.Minimized
                ' End stops the program at once without the usual form closing events.
                Case "Quit"
                    End
                Case "Read" : ReadStartStop()
                Case "Train" : TrainPronunciation()
                Case "Summary"
                    ' Slider values outside 1 to 99 are reset to 40 before the current window is
                    ' summarized.
                    If scrSummaryLevel.Value <= 0 Or scrSummaryLevel.Value >= 100 Then scrSummaryLevel.Value = 40
                    Curwin.Summarize(scrSummaryLevel.Value)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Sums a digit weight for each phoneme symbol. A symbol's position in Functions.Phonemes picks
    ''' the digit at the same position in PhonemeValues, so a symbol at position 3 adds the value of
    ''' the third digit. Symbols not in the set add nothing.
    ''' </summary>
    Private Function GetWordScore(ByRef Word As String) As Short

        Dim p As Integer, Phoneme As String
        Dim Phonemes As String
        Dim Position As Short
        Dim Score As Short

        Phonemes = GetPhonemes(Word)
        For p = 1 To Phonemes.Length
            Phoneme = Mid(Phonemes, p, 1)
            Position = InStr(1, Functions.Phonemes, Phoneme)
            If Position > 0 Then Score = Score + Val(Mid(PhonemeValues, Position, 1))
        Next
        Return Score

    End Function

    ''' <summary>
    ''' Uses the dictionary's phonetic entry and falls back to the word itself when there is none.
    ''' Only characters in Functions.Phonemes are kept, so an empty word returns an empty string.
    ''' </summary>
    Private Function GetPhonemes(ByRef Word As String) As String

        Dim Phoneme As String
        Dim p As Integer, Phonemes As String
        Dim Result As New StringBuilder

        'Get the phonetic string from the dictionary
        Phonemes = GetDictEntry(Word)
        If Phonemes.Length = 0 Then Phonemes = Word

        'Join all the phonemes into a string
        If Phonemes.Length > 0 Then
            For p = 1 To Phonemes.Length
                Phoneme = Mid(Phonemes, p, 1)
                ' InStr returns 0 for any character that is not a phoneme symbol, which drops it.
                If InStr(1, Functions.Phonemes, Phoneme) Then Result.Append(Phoneme)
            Next
        End If
        Return Result.ToString

    End Function

#End Region

#End Region

#Region "Bookshelf functions"

    ''' <summary>
    ''' Rebuilds the radio tree, combo and Stations array from Radio.txt. A line with no pipe starts
    ''' a heading. A "name|url" line adds a station under the current heading, using that heading's
    ''' icon when the icon list names a host for it. Stations are also appended to the combo, and
    ''' the combo selects the entry matching FavoriteStation.
    ''' </summary>
    Private Sub EnumRadio()

        Dim Heading As String
        Dim RadioLines, RadioLine, Fields
        Dim Node As TreeNode
        Dim iUSA As Integer = 0
        Dim SelectIndex As Integer = -1
        Dim myFavStation As String = FavoriteStation.ToLower
        Dim IconKey As String = ""
        Dim sFavIcon As String = ""
        Dim FavIcon As String = ""
        Dim IconHost As String = ""

        'Read Radio.txt and RadioIcons.txt into memory.  Join every line of the icon list with | to simplify things later on.
        Radio = LoadFileToString(AppPath & "\Radio.txt", False)
        RadioIcons = LoadFileToString(AppPath & "\RadioIcons.txt", False)
        ' The icon list is joined on pipes and lowercased so a heading's host can be read as the
        ' token that follows "heading|".
        RadioIcons = Replace(RadioIcons, vbCrLf, "|")
        RadioIcons = RadioIcons.ToLower

        'Change the 1 behind the name to nothing.  This character is only meant to sort the lines.
        Radio = Replace(Radio, " 1", "")

        'Split each line
        RadioLines = Split(Radio, vbCrLf)

        Heading = "Radio"
        tvRadio.Nodes.Clear()

        'Add a new station to the Radio treeview
        For Each RadioLine In RadioLines
            If RadioLine.Length > 0 Then
                Fields = Split(RadioLine, "|")

                If UBound(Fields) = 0 Then
                    Heading = Fields(0)
                    FavIcon = ""
                    IconHost = RadioIcons
                    IconHost = GetToken(1, IconHost, Fields(0) & "|", "|")
                    If IconHost <> "" Then FavIcon = GetFavIcon("http://" & IconHost, IconKey)
                End If

                'Add the root node
                If NodeExists(tvRadio, Heading) = False Then
                    Node = tvRadio.Nodes.Add(Heading, Fields(0), 1)
                    If FavIcon = "" Then
                        Node.ImageIndex = 1
                        Node.SelectedImageIndex = 1
                    Else
                        Node.ImageKey = IconKey
                        Node.SelectedImageKey = IconKey
                    End If
                    If Heading = "USA Today" Then
                        iUSA = Node.Index
                        Node.Expand()
                    Else
                        Node.Collapse()
                    End If
                    Node = Nothing

                    'Add the child node
                ElseIf NodeExists(tvRadio, "!@#$%" & Fields(1)) = False Then
                    ' Child keys get the "!@#$%" prefix before the URL so they cannot match a
                    ' heading key in NodeExists. A station URL already in the tree is skipped.
                    Node = tvRadio.Nodes.Find(Heading, True)(0).Nodes.Add("!@#$%" & Fields(1), Fields(0), 3)
                    If FavIcon = "" Then
                        Node.ImageIndex = 3
                        Node.SelectedImageIndex = 3
                    Else
                        Node.ImageKey = IconKey
                        Node.SelectedImageKey = IconKey
                    End If
                    Node = Nothing

                    cboRadio.Items.Add(Heading & " - " & Fields(0))
                    StationCount = StationCount + 1
                    ' Stations grows to ten slots past the current count whenever the count passes
                    ' its upper bound.
                    If StationCount = 0 Then
                        ReDim Stations(StationCount + 10)
                    ElseIf StationCount > UBound(Stations) Then
                        ReDim Preserve Stations(StationCount + 10)
                    End If
                    Stations(StationCount) = Fields(1)
                    If myFavStation = Fields(1).ToString.ToLower Then SelectIndex = StationCount
                End If
            End If
        Next

        'Select the current radio station
        If SelectIndex > -1 Then cboRadio.SelectedIndex = SelectIndex

        'Keep USA Today expanded
        If iUSA > 0 Then tvRadio.Nodes.Item(iUSA).Expand()

        'Enable the combobox
        cboRadio.Enabled = True

    End Sub

    Private Sub cboRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRadio.Click

        'User selected a new audio station
        FavoriteStation = Stations(cboRadio.SelectedIndex)

    End Sub

    Private Sub RemoveBook(ByRef URL As String)

        Dim Book As String, NodeCount As Integer
        Dim NodeURL As String

        If URL.Length = 0 Then Exit Sub
        NodeCount = tvBookshelf.Nodes.Count
        If NodeCount = 0 Then Exit Sub

        'Remove the bookmark if the document is closed
        Dim NodeIndex As Integer
        Book = URL
        Book = Replace(Book, "file://", "file:///")
        Book = Replace(Book, "file:////", "file:///")
        Book = Replace(Book, "\", "/")
        Book = Replace(Book, " ", "%20")

        NodeIndex = 0
        Do
            NodeURL = tvBookshelf.Nodes.Item(NodeIndex).Name
            If InStr(NodeURL, Book, CompareMethod.Text) > 0 Or InStr(Book, NodeURL, CompareMethod.Text) > 0 Then
                ' The index advances only when nothing is removed, because removing a node shifts
                ' the next one into the same index.
                tvBookshelf.Nodes.Item(NodeIndex).Remove()
            Else
                NodeIndex = NodeIndex + 1
            End If
        Loop Until NodeIndex = tvBookshelf.Nodes.Count
        If NodeCount <> tvBookshelf.Nodes.Count Then SaveBookshelf()
        AddToUnloadedPageList(URL)

    End Sub

    Private Sub bRSSAddBookshelf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRSSAddBookshelf.Click

        Dim n As TreeNode

        If tvRSS.SelectedNode Is Nothing Then Exit Sub
        ' A selected node showing image 3 is added alone. Any other node adds each of its direct
        ' children.
        If tvRSS.SelectedNode.ImageIndex = 3 Then
            AddToBookshelf(tvRSS.SelectedNode.Text, tvRSS.SelectedNode.Name, True)
        Else
            If tvRSS.SelectedNode.Nodes.Count > 0 Then
                For Each n In tvRSS.SelectedNode.Nodes
                    AddToBookshelf(n.Text, n.Name, True)
                Next
            End If
        End If

    End Sub

    Private Sub bClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClear.Click
        ' Empties the unloaded-page list and writes the empty list to its file, so the cleared
        ' state persists.
        UnloadedBookshelfPages.Remove(0, UnloadedBookshelfPages.Length)
        SaveStringToFile(UnloadedBookshelfPages.ToString, AppPath & "\UnloadedBookshelfPages.txt", True)
    End Sub


#End Region

End Class
