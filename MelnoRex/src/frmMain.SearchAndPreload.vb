' Turns pipe-delimited word=count lists into ranked subject text, builds search URLs from site
' templates, and chooses a document to preload for reading. GoSearch takes the chosen or typed
' text from a search box, and GetSearchString turns special phrases (selected text, page subjects,
' interests, zip code) into a real query and fills the selected site's URL template, which
' CreateNewDocument then opens. AddToSortedList keeps UserSubject as a "|word=count|" list, and
' SortList later ranks it into the "Your Interests" query. Preload picks a URL from the reading
' window, the bookshelf or the caller, then either arms tmrNextDoc or prepares a document that is
' already open. GetDictEntry builds a spoken form for words that a plain dictionary lookup misses.
Imports DevComponents.DotNetBar
Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Implementation "
#End Region

    'List contains pipelined list sorted by contents.
    Friend Sub SortList(ByRef Unsorted As String, ByRef Threshold As Short, ByRef MaxWords As Short, ByRef Result As String)

        ' Parses Unsorted, a list such as "|cat=3|dog=5|ant=1|", into parallel word and count
        ' arrays and sorts them by count. It then rewrites Unsorted with the entries whose count
        ' reaches Threshold, highest first, keeping at most MaxWords of them, and puts those
        ' words, space-separated, into Result. With Threshold 2 that example gives Unsorted
        ' "|dog=5||cat=3|" and Result "dog cat ".
        Dim Words() As String 'List of all words
        Dim Counts() As Long 'List of counts for each word
        Dim Pair As Object
        Dim MaxCount As Long

        Dim i, iMax As Integer
        Dim Entries As Object
        Dim s As String 'Unsorted List
        Dim NumAdded As Short

        Dim NewList As New System.Text.StringBuilder
        Dim NewSubject As New System.Text.StringBuilder

        ' An empty list returns at once, so Unsorted and Result keep whatever the caller passed.
        If Unsorted.Length = 0 Then Exit Sub 'Exit if empty list

        ' Replace makes one pass, so "|||" only shrinks to "||". The empty entry that this leaves
        ' is skipped by the length test below.
        s = Replace(Unsorted, "||", "|") 'Remove double pipelines

        RemoveLeftPipeline(s) 'change from |a|b|c| to a|b|c
        RemoveRightPipeline(s)

        Entries = Split(s, "|")
        iMax = UBound(Entries)
        ReDim Words(iMax)
        ReDim Counts(iMax)

        For i = 0 To iMax
            ' Entries with no "=" are skipped, which leaves Words(i) Nothing and Counts(i) zero.
            ' Assigning Pair(1) to a Long is a late-bound conversion, so a count that isn't
            ' numeric raises an error here.
            Pair = Split(Entries(i), "=") 'Word=Count
            If Entries(i).Length > 0 Then
                If UBound(Pair) > 0 Then
                    Words(i) = Pair(0) 'Word
                    Counts(i) = Pair(1) 'Count
                    'in case they didn't write this correctly.
                    If Counts(i) > MaxCount Then MaxCount = Counts(i)
                End If
            End If
        Next

        ' Array.Sort(keys, items) sorts Counts in ascending order and moves Words in step. That is
        ' why the loop below walks from the top index down, so the highest counts come first.
        Array.Sort(Counts, Words)

        i = UBound(Words)
        While i >= 0
            If Counts(i) >= Threshold Then
                NewList.Append("|")
                NewList.Append(Words(i))
                NewList.Append("=")
                NewList.Append(CStr(Counts(i)))
                NewList.Append("|")
                NewSubject.Append(Words(i))
                NewSubject.Append(" ")
                NumAdded = NumAdded + 1

            End If
            ' The limit is tested whether or not the entry qualified. With MaxWords 0, the loop
            ' stops after the first entry it looks at and adds it only if it meets Threshold.
            If NumAdded >= MaxWords Then Exit While
            i = i - 1
        End While
        Unsorted = NewList.ToString
        Result = NewSubject.ToString
        If Strings.Right(Result, 2) = ", " Then Result = Strings.Left(Result, Result.Length - 2)

        Words = Nothing
        Counts = Nothing
    End Sub

    ''' <summary>
    ''' Words shorter than three characters always count as common. Longer ones are looked up as
    ''' "|word|" in Common, ignoring case, so each entry in Common must have a pipe on both sides.
    ''' </summary>
    Public Function IsCommon(ByRef Source As String) As Boolean
        If Source.Length < 3 Then
            IsCommon = True
        ElseIf InStr(1, Common, "|" & Source & "|", CompareMethod.Text) Then
            IsCommon = True
        Else
            IsCommon = False
        End If
    End Function

    ''' <summary>
    ''' Word is ByRef and is rewritten to the "|word=" form, so the caller sees the changed value.
    ''' Val gives 0 for an empty or non-numeric token, so a word not yet in List gets count 1. The
    ''' new entry is appended, and any earlier entry for the word stays in List. Count is a Short,
    ''' so a total above 32767 overflows.
    ''' </summary>
    Private Sub AddToSortedList(ByRef List As String, ByRef Word As String)
        Dim Count As Short
        Dim NewString As New System.Text.StringBuilder

        Word = "|" & Trim(Word) & "="
        'Count of the number of times the word appears in the Document.
        Count = Val(GetToken(1, List, Word, "|")) + 1
        List = List & Word & Count & "|"
        'Count of the number of times the word appears in the User.
        If InStr(UserSubject, Word) > 0 Then
            Count = Val(GetToken(1, UserSubject, Word, "|")) + 1
        Else
            Count = 1
        End If
        ' The new entry goes in front of UserSubject, ahead of any older entry for the same word.
        NewString.Append(Word)
        NewString.Append(CStr(Count))
        NewString.Append("|")
        NewString.Append(UserSubject)
        UserSubject = NewString.ToString
    End Sub

    Private Sub RemoveLeftPipeline(ByRef Source As String)
        ' Only one leading pipe is removed, and only when the string is longer than one character,
        ' so a lone "|" is kept.
        If Source.Length > 1 AndAlso AscW(Source) = AscW("|") Then
            Source = Strings.Right(Source, Source.Length - 1)
        End If
    End Sub

    Private Sub RemoveRightPipeline(ByRef Source As String)
        If Source.Length > 1 AndAlso Strings.Right(Source, 1) = "|" Then
            Source = Strings.Left(Source, Source.Length - 1)
        End If
    End Sub

    ''' <summary>
    ''' Reads a shortcut file into a ListBox used as a line buffer and returns the text after "URL="
    ''' (case ignored) on its second line. If the line holds "URL=" twice, only the text between the
    ''' two is returned. A missing file, fewer than two lines, or no "URL=" is caught, and the
    ''' result is "".
    ''' </summary>
    Public Function GetUrl(ByVal ShortcutPath As String) As String
        Dim fs As FileStream
        Dim Url As String = ""
        Dim sr As StreamReader
        Dim Lines As ListBox
        Dim TextLine As String
        Try
            fs = New FileStream(ShortcutPath, FileMode.Open)
            sr = New StreamReader(fs)
            Lines = New ListBox
            Lines.Items.Clear()
            Do
                TextLine = sr.ReadLine()
                If TextLine Is Nothing Then Exit Do
                Lines.Items.Add(TextLine)
            Loop While True
            Dim myUrlArray() As String = Split(CType(Lines.Items.Item(1), String), "URL=", , CompareMethod.Text)
            Url = myUrlArray(1)
        Catch ex As Exception
        Finally
            fs = Nothing
            ' The reader is closed only if it was created, so a failed open doesn't raise a second
            ' error here.
            If sr IsNot Nothing Then sr.Close()
            Lines = Nothing
        End Try
        Return Url
    End Function
    Private Sub SetSearchString(ByRef DefaultText As String)
        ' Set the search criteria.
        If cboSearchSites.SelectedIndex < 0 Then
            cboSearchString.Text = "Type search text here..."
            Exit Sub
        Else
            ' Templates holding "yyy" or "zzz" search by the current host or URL, so the text box
            ' is locked. Its label, "This domain" or "This URL", reaches GetSearchString through
            ' Case Else and is swapped there for the real value.
            Dim URLTemplate As String = SearchURLs(cboSearchSites.SelectedIndex)
            cboSearchString.Enabled = True
            If InStr(1, URLTemplate, "yyy", CompareMethod.Text) Then
                cboSearchString.Text = "This domain"
                cboSearchString.Enabled = False
            ElseIf InStr(1, URLTemplate, "zzz", CompareMethod.Text) Then
                cboSearchString.Text = "This URL"
                cboSearchString.Enabled = False
            ElseIf DefaultText.Length > 0 Then
                cboSearchString.Text = DefaultText
            Else
                cboSearchString.Text = "Type search text here..."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each ribbon tab handler here only calls DeselectCombos.
    ''' </summary>
    Private Sub rtiSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtiSearch.Click
        DeselectCombos()
    End Sub

    Private Sub rtiWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtiWeb.Click
        DeselectCombos()
    End Sub


    Private Sub rtiRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtiRead.Click
        DeselectCombos()
    End Sub

    Private Sub rtiTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtiTools.Click
        DeselectCombos()
    End Sub

    Private Sub bFavoriteAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFavoriteAdd.Click
        ' AddFavorite uses the current document's URL and title, and LoadFavorites rebuilds the
        ' list afterwards. Any exception from the shell call or the reload is ignored.
        Dim objShellUIHelper As New SHDocVw.ShellUIHelper
        If Curwin Is Nothing Then Exit Sub

        Try
            objShellUIHelper.AddFavorite(Curwin.DocURL, Curwin.Title)
            LoadFavorites()
        Catch ex As Exception

        End Try
        objShellUIHelper = Nothing
    End Sub

    Private Sub bFavoriteOrganize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFavoriteOrganize.Click
        Dim objShellUIHelper As New SHDocVw.ShellUIHelper
        ' The organize dialog doesn't read Curwin, but the handler still exits when no document is
        ' open.
        If Curwin Is Nothing Then Exit Sub

        Try
            objShellUIHelper.ShowBrowserUI("OrganizeFavorites", Nothing)
            LoadFavorites()
        Catch ex As Exception
        End Try
        objShellUIHelper = Nothing
    End Sub

    Private Sub bSearchGo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSearchGo2.Click
        GoSearch(cboSearchString2)
    End Sub

    ''' <summary>
    ''' An item picked from the list takes priority over typed text. GetSearchString may rewrite
    ''' NewSearchString, and an empty SearchURL (no query resolved) opens nothing. Otherwise Curwin
    ''' becomes the new document, and its Search holds the query with "+" shown as spaces.
    ''' </summary>
    Private Sub GoSearch(ByRef cbo As ComboBoxItem)
        Dim NewSearchString As String
        Dim SearchURL As String
        If Curwin Is Nothing Then Exit Sub
        NewSearchString = ""
        SearchURL = ""

        If cbo.SelectedItem Is Nothing Then
            NewSearchString = cbo.ControlText
        Else
            NewSearchString = cbo.SelectedItem.ToString
        End If

        GetSearchString(cbo, NewSearchString, SearchURL)

        If SearchURL.Length > 0 Then
            Curwin = CreateNewDocument(SearchURL, True)
            Curwin.Search = Replace(NewSearchString, "+", " ")
        End If
    End Sub

    ''' <summary>
    ''' Turns the box text into the real query (ReturnValue). When that query is non-empty, it adds
    ''' it to the history of both search boxes, fills the template into SearchURL and writes the
    ''' readable query back to NewSearchString. An empty query leaves both ByRef outputs unchanged.
    ''' </summary>
    Private Sub GetSearchString(ByRef cbo As ComboBoxItem, ByRef NewSearchString As String, ByRef SearchURL As String)
        Dim ReadingRange As Boolean = False
        Dim Replacement As String
        Dim i As Integer
        Dim CurrentURL As String
        Dim CurrentSite As String

        Dim ReturnValue As String = ""
        Dim s As String = NewSearchString
' The label lets the "Weather" search type send the placeholder or "Selected text" choice back
' into the Select as the stored zip code case.
Selected:
        Select Case s
            Case "Selected text", "Type search text here..."
                If cboSearchTypes.Text = "Weather" Then
                    s = "Your zip code (weather)"
                    GoTo Selected
                End If
                ReturnValue = GetSelectedText()
            Case "Current page subjects" ' call it a search string
                ' The reading range is set up first if needed. The query is then the first five
                ' space-separated words of Subjects.
                If Curwin.ReadingRange = False Then Curwin.SetReadingRange()
                ReturnValue = GetXWords(Curwin.Subjects, 5)
                ReadingRange = True
            Case "Your Interests" ' call it a search string
                ' SortList gets a separate variable, so UserSubject itself isn't rewritten. Only
                ' words counted at least twice are used, and at most five of them.
                Replacement = UserSubject
                SortList(Replacement, 2, 5, ReturnValue)
                ReadingRange = True
            Case "Your zip code (weather)"
                ReturnValue = GetPipelineX(UserInfo, 9)
                ReadingRange = True
            Case Else
                ReturnValue = NewSearchString
        End Select

        ' ReadingRange is reused here to mean "don't add to history". It is set for generated
        ' queries and, below, for text the used box already lists.
        If ReturnValue.Length > 0 Then
            If ReadingRange = False Then
                For i = 0 To cbo.Items.Count - 1
                    If cbo.Items(i).ToString() = ReturnValue Then
                        ReadingRange = True
                        Exit For
                    End If
                Next
            End If
            If ReadingRange = False Then
                ' New text goes into both boxes, so their histories stay in step, even though only
                ' the box that was used was checked for duplicates.
                cboSearchString.Items.Add(ReturnValue)
                cboSearchString2.Items.Add(ReturnValue)
            End If


            Try
                ' The added "/" gives GetToken an end marker after the host even when the location
                ' has no path. With no browser or location, both values become "", so "yyy" and
                ' "zzz" are replaced with nothing.
                CurrentSite = GetToken(1, Curwin.wb.LocationURL & "/", "://", "/")
                CurrentURL = Curwin.wb.LocationURL
            Catch ex As Exception
                CurrentSite = ""
                CurrentURL = ""
            End Try

            If ReturnValue = "This domain" Then ReturnValue = CurrentSite
            If ReturnValue = "This URL" Then ReturnValue = CurrentURL


            ' The site list paired with the box that was used is told apart by the box's Name.
            SearchURL = SearchURLs(IIf(cbo.Name = "cboSearchString2", cboSearchSites2.SelectedIndex, cboSearchSites.SelectedIndex))
            ' "xxx" takes the search text, escaped for a URL but for its "+" (a space), "yyy" the
            ' current host and "zzz" the current URL, all matched ignoring case.
            SearchURL = Replace(SearchURL, "xxx", Replace(Uri.EscapeDataString(ReturnValue), "%2B", "+"), , , CompareMethod.Text)
            SearchURL = Replace(SearchURL, "yyy", CurrentSite, , , CompareMethod.Text)
            SearchURL = Replace(SearchURL, "zzz", CurrentURL, , , CompareMethod.Text)
            NewSearchString = Replace(ReturnValue, "+", " ")
            ' Both boxes go back to their first item after each search.
            cboSearchString.SelectedIndex = 0
            cboSearchString2.SelectedIndex = 0
        End If

    End Sub

    Public Function GetSelectedText() As String
        Dim Range As MSHTML.IHTMLTxtRange
        Dim Selected As String
        ' With no selection, Range stays Nothing and the result is "". A space is added before
        ' double spaces are collapsed, and the result is then cleaned and trimmed.
        Curwin.GetSelection(Range)
        If Range Is Nothing Then
            GetSelectedText = ""
        Else
            Selected = Replace(Range.text & " ", "  ", " ")
            Selected = CleanString(Selected, CharactersSpace)
            Selected = Trim(Selected)
            Range = Nothing
            GetSelectedText = Selected
        End If
    End Function

    ''' <summary>
    ''' Returns the first x space-separated tokens. Runs of spaces produce empty tokens that still
    ''' count: "a  b c" with x 2 gives tokens "a", "", and the built " a " trims to "a". An x of 0
    ''' or less still returns the first word, because the exit test comes after the append.
    ''' </summary>
    Public Function GetXWords(ByRef Source As String, ByRef x As Short) As String
        Dim i As Object
        Dim strWords As Object
        Dim NewString As New System.Text.StringBuilder
        strWords = Split(Source, " ")
        For i = 0 To UBound(strWords)
            NewString.Append(" ")
            NewString.Append(strWords(i))
            If i >= x - 1 Then Exit For
        Next
        GetXWords = Trim(NewString.ToString())

    End Function

    Private Sub bSearchGo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSearchGo1.Click
        GoSearch(cboSearchString)
    End Sub

    Private Sub bHighlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHighlight.Click
        If Curwin Is Nothing Then Exit Sub
        ' The placeholder text and blank input are never highlighted. After highlighting, the box
        ' goes back to its first item.
        If Not cboSearchString2.ControlText = "Type search text here..." Then
            If Trim(cboSearchString2.ControlText).Length <> 0 Then
                Curwin.ColorWords(cboSearchString2.ControlText)
                cboSearchString2.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub SetBalloonSize()
        Dim FontSize As Object
        If Agent Is Nothing Then Exit Sub

        ' The index of cboFontSize picks a size from this table, so index 2 gives 12 point. An
        ' index of -1 or above 4 raises IndexOutOfRangeException.
        FontSize = New Object() {8, 10, 12, 14, 16}
        Agent.Balloon.FontName = "Arial"
        Agent.Balloon.FontSize = FontSize(cboFontSize.SelectedIndex)

    End Sub

    Public Sub SetReadingButtons(ByVal IsReading As Boolean)
        ' set the buttons for reading mode
        bRead.Checked = IsReading
        bRead.Text = IIf(IsReading, "Pause", "Start Reading")
    End Sub

    Public Function TotalWordsRead() As Integer
        ' GetSetting reads the stored total with a default of "0", and Val turns a non-numeric
        ' value into 0.
        TotalWordsRead = Val(GetSetting("MelnoRex", "Words", "Read", CStr(0)))
    End Function
    ''' <summary>
    ''' Returns the text to speak for Word, or "" when Word is spoken as it stands. The order is: a
    ''' dictionary lookup on the cleaned word, then the cleaned word itself if it changed, then
    ''' dollar shorthand, then a lookup on the stem with the suffix added back, then capitals
    ''' spelled out.
    ''' </summary>
    Private Function GetDictEntry(ByRef Word As String) As Object
        Dim CountOfLetters As Integer
        Dim StringWithLetters As String = ""
        Dim NewWord As String
        Dim Suffix As String
        Dim Letter As String
        Dim Entry As String

        NewWord = Word
        'This is what is spoken.
        If CleanStringAny(NewWord, SpecialFormatCharacters) Then
            NewWord = Replace(NewWord, Chr(243), "o")
            NewWord = Replace(NewWord, Chr(146), "'")
            NewWord = Replace(NewWord, Chr(224), "a")
            NewWord = Replace(NewWord, Chr(225), "a")
            NewWord = Replace(NewWord, Chr(227), "a")
            NewWord = Replace(NewWord, Chr(233), "e")
            NewWord = Replace(NewWord, Chr(237), "i")
            NewWord = Replace(NewWord, Chr(241), "n")
            NewWord = Replace(NewWord, Chr(246), "o")
        End If

        'We use this for dictionary lookup so it matches what's in the dictionary.
        Entry = ""
        Entry = FindDictionaryEntry(strDictionary, NewWord)

        'Word does not appear in dictionary; NewWord contains excluding special non-speaking characters
        If Entry.Length = 0 Then 'Why didn't we find it?
            ' A word that cleaning changed is spoken in its cleaned form even without a dictionary
            ' hit.
            If NewWord <> Word Then Entry = NewWord
        End If

        If InStr(1, Word, "$") Then
            'Spell out thousands and millions in full.
            If InStr(1, Word, "k", CompareMethod.Text) Then Entry = Replace(Word, "k", ",000", , , CompareMethod.Text)
            If InStr(1, Word, "m", CompareMethod.Text) Then Entry = Replace(Word, "m", ",000,000", , , CompareMethod.Text)
        End If

        If Entry.Length = 0 Then
            ' When GetSuffix finds a suffix, the stem is looked up and the suffix is added back
            ' only when the stem has an entry.
            Suffix = GetSuffix(Word)
            If Suffix.Length > 0 Then
                Entry = FindDictionaryEntry(strDictionary, Strings.Left(Word, Word.Length - Suffix.Length))
                If Entry.Length > 0 Then Entry = Entry & Suffix
            End If
            ' Mixed-case words with no entry yet get a hyphen before every capital after the first.
            ' "IBMs" first becomes "IBM's" and then "I-B-M's". Word is ByRef, so the caller also
            ' sees the apostrophe form.
            If Entry.Length = 0 AndAlso LCase(Word) <> Word AndAlso UCase(Word) <> Word Then
                If Word.Length > 2 Then
                    If Strings.Right(Word, 1) = "s" Then
                        'Turn a plural of capitals such as "IBMs" into "IBM's".
                        If InStr(1, Word, "'") = 0 Then
                            ' Applies only when the letter before the final "s" isn't lowercase,
                            ' so "Cats" is left alone. Any word that passes this test also passes
                            ' the three-letter test.
                            If Mid(Word, Word.Length - 1) <> LCase(Mid(Word, Word.Length - 1)) Then
                                If Mid(Word, Word.Length - 2) <> LCase(Mid(Word, Word.Length - 2)) Then
                                    Word = Strings.Left(Word, Word.Length - 1) & "'" & "s"
                                End If
                            End If
                        End If
                    End If
                End If
                'in the case of U.S.'s, we want to sound out one letter at a time
                For CountOfLetters = 1 To Word.Length
                    Letter = Mid(Word, CountOfLetters, 1)
                    ' Any character that UCase leaves unchanged, including digits and punctuation
                    ' other than the apostrophe, counts as a capital here. So "U.S.'s" becomes
                    ' "U-.-S-.'s".
                    If UCase(Letter) = Letter AndAlso Letter <> "'" AndAlso CountOfLetters > 1 Then
                        StringWithLetters = StringWithLetters & "-"
                    End If
                    StringWithLetters = StringWithLetters & Letter
                Next CountOfLetters
                'allow for programs to spell it better
                Entry = Replace(StringWithLetters, "Mc-", "Mc")
                ' Equal length means no hyphen was kept, so the word is spoken as it is and "" is
                ' returned.
                If Word.Length = Entry.Length Then Entry = ""
            End If
        End If
        GetDictEntry = Entry
    End Function

    Public Function BrowserExists(ByVal Target As frmDocument) As Boolean
        If Target Is Nothing Then
            BrowserExists = False
        Else : BrowserExists = True
        End If
    End Function

    Public Function ReadOrCurWin() As frmDocument
        ' The reading window takes priority, and the current window is used only when no reading
        ' window exists.
        If ReadWin Is Nothing Then
            ReadOrCurWin = Curwin
        Else
            ReadOrCurWin = ReadWin
        End If
    End Function

    Public Function IsATT() As Boolean
        ' Takes the leading token of the selected voice's text as GetToken returns it and compares
        ' it exactly, case included, with "ATT" and "LH". With no voice selected, ToString raises
        ' NullReferenceException.
        Dim VoiceVendor As String = cboVoices.SelectedItem.ToString
        VoiceVendor = GetToken(1, VoiceVendor, "", " ")
        If VoiceVendor Is Nothing Then VoiceVendor = ""
        Select Case VoiceVendor
            Case "ATT", "LH"
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Function SimilarURL(ByRef URL1 As String, ByRef URL2 As String) As Boolean
        SimilarURL = False
        If URL1 Is Nothing Or URL2 Is Nothing Then Exit Function
        If URL1 = "" Or URL2 = "" Then Exit Function
        If InStr(URL1, URL2, CompareMethod.Text) > 0 Then
            Return True
        ElseIf InStr(URL2, URL1, CompareMethod.Text) > 0 Then
            Return True
        End If
    End Function


    Public Function GetBook(ByVal Index As Integer) As String
        ' An index past the last node gives "". A negative index passes the count test and the
        ' node lookup throws.
        GetBook = If(tvBookshelf.Nodes.Count > Index, tvBookshelf.Nodes(Index).Name, "")
    End Function
    Public Sub Preload(ByRef CurrentPageURL As String, ByRef RequestedURL As String)
        Dim TargetUrl As String = ""
        Dim NextDoc As Integer
        Dim Target As frmDocument
        Dim Remainder As String = ""
        ' Priority goes to the reading window's next URL, then the bookshelf when RequestedURL is empty,
        ' then RequestedURL. ReadWin must be set.
        If ReadWin.NextURL.Length > 0 Then
            TargetUrl = ReadWin.NextURL
        ElseIf RequestedURL.Length = 0 Then
            ' The first book not similar to the current page or the reading window's first URL is
            ' chosen. When every book matches, the last pass at index Count gets "" from GetBook,
            ' which SimilarURL never calls similar. The loop then exits with an empty TargetUrl,
            ' and nothing is preloaded.
            For NextDoc = 0 To tvBookshelf.Nodes.Count
                TargetUrl = GetBook(NextDoc)
                If Not SimilarURL(TargetUrl, CurrentPageURL) And Not SimilarURL(TargetUrl, ReadWin.InitialURL) Then
                    Exit For
                End If
            Next NextDoc
        Else
            TargetUrl = RequestedURL
        End If
        If TargetUrl.Length > 0 Then
            'Is the Target already being displayed?
            FindURL(Target, TargetUrl)

            ' FindURL fills Target when a matching document is open, and otherwise Target stays
            ' Nothing.
            If Target Is Nothing Then
                'Set up timer to create it.
                tmrNextDoc.Tag = TargetUrl
                tmrNextDoc.Interval = 5000
                tmrNextDoc.Enabled = True
            Else
                Remainder = Replace(TargetUrl, Target.DocURL, "", , , CompareMethod.Text)
                If Len(Remainder) > 0 Then
                    tmrNextDoc.Tag = TargetUrl
                    tmrNextDoc.Interval = 5000
                    tmrNextDoc.Enabled = True
                Else
                    ' The reading window itself isn't prepared again. For any other window, a
                    ' printer-friendly version is tried first, and a successful load ends the
                    ' method before the reading range is set.
                    If Target.Index <> ReadWin.Index Then
                        If Target.PrinterFriendlyURL.Length = 0 Then
                            Target.GetPrinterFriendlyURL()
                        End If
                        If Target.PrinterFriendlyURL.Length > 0 And Target.PrinterFriendlyURL <> Target.Doc.URL Then
                            If Target.LoadPrinterFriendlyPage(False) Then
                                Exit Sub
                            End If
                        End If

                        If Target.ReadingRange = False Then
                            Target.ReadingRange = Target.SetReadingRange()
                        End If
                        Target.AutoFriendly = False
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts how many characters in a row IsCharacter accepts, from the start when Forward is True
    ''' or from the end otherwise, and returns the full length when all are accepted. If Chars
    ''' excludes the space, "ab c" gives 2 forward (stops at position 3) and 1 backward (4 - 3).
    ''' </summary>
    Public Function FindNonCharacter(ByRef Source As String, ByRef Forward As Boolean, ByRef Chars As String) As Short
        Dim CharCount As Short
        Dim i As Short

        Dim CurChar As Object
        If Forward = True Then
            For i = 1 To Source.Length
                CurChar = Mid(Source, i, 1)
                If Not IsCharacter(CurChar, Chars) Then
                    CharCount = i - 1
                    Return CharCount
                End If
            Next
            CharCount = Source.Length 'we have a one-word phrase

        Else
            For i = Source.Length To 1 Step -1
                CurChar = Mid(Source, i, 1)
                If Not IsCharacter(CurChar, Chars) Then
                    CharCount = Source.Length - i
                    Return CharCount
                End If
            Next
            CharCount = Source.Length 'we have a one-word phrase
        End If
        Return CharCount
    End Function

End Class
