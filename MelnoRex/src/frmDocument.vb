Option Strict Off
Imports System.Text
Imports MSHTML

''' <summary>
''' A page window: an MDI child of frmMain holding the browser. It follows its page (title, URL,
''' domain, load state), reads the page aloud sentence by sentence, summarises it, finds its
''' printer-friendly version and the RSS feeds it links to, and keeps the entries of its forms.
''' frmMain.CreateNewDocument is the one way these windows are made.
''' </summary>
Public Class frmDocument

    Private Shared LastIndex As Integer

    ''' <summary>Unique among the windows of this run; frmMain compares windows by it.</summary>
    Public Index As Integer
    ''' <summary>The tab tsMain made for this window.</summary>
    Public bTab As DevComponents.DotNetBar.TabItem

    Public Title As String = ""
    Public DocURL As String = ""
    Public DocDomain As String = ""
    ''' <summary>"loading" while a page loads, "complete" once it has.</summary>
    Public DocStatus As String = ""
    Public InitialURL As String = ""
    ''' <summary>The next part of a page that runs over several pages, read after this one.</summary>
    Public NextURL As String = ""
    Public PrinterFriendlyURL As String = ""
    Public Search As String = ""
    Public UnloadingURL As String = ""
    ''' <summary>The page's most frequent subject words, separated by spaces.</summary>
    Public Subjects As String = ""
    ''' <summary>The RSS feeds the page links to, as "title|url|title|url".</summary>
    Public RSS As New StringBuilder
    Public AutoFriendly As Boolean
    ''' <summary>1 or 2 when this page is to be exported as audio once it is loaded.</summary>
    Public AutoMP3 As Integer
    Public Preloading As Boolean
    Public ReadingRange As Boolean
    Public Summarized As Boolean
    Public ExcludePrinterFriendly As Boolean
    Public AdsEliminated As Integer
    Public trSelection As IHTMLTxtRange

    ''' <summary>True while this window reads aloud.</summary>
    Public ReadingNow As Boolean
    Private ReadWhenLoaded As Boolean
    Private ReadAfterPrinterFriendly As Boolean
    ' The sentences to read as start and length in the text of BodyRange, and the one being read.
    Private BodyRange As IHTMLTxtRange
    Private SentenceStarts As New List(Of Integer)
    Private SentenceLengths As New List(Of Integer)
    Private Sentence As Integer
    ' The length of the page's text after ads were taken out, to tell whether it changed since.
    Private TextAfterAds As Integer = -1

    Public Sub New()
        InitializeComponent()
        LastIndex += 1
        Index = LastIndex
    End Sub

    ''' <summary>The page's document, Nothing before the first page has loaded.</summary>
    Public ReadOnly Property Doc() As IHTMLDocument2
        Get
            Return TryCast(wb.Document, IHTMLDocument2)
        End Get
    End Property

#Region "Browsing"

    ''' <summary>
    ''' Opens an http URL, a file or folder path, a file:// URL, an address without its http://, the
    ''' first page of the bookshelf ("bookshelf", which is then read aloud) or, for anything else,
    ''' the text itself as a page. "" leaves the window blank.
    ''' </summary>
    Public Sub NavigateTo(ByVal URL As String)
        URL = Trim(URL)
        If URL.Length = 0 Then Exit Sub
        If URL = "bookshelf" Then
            URL = frmMain.GetBook(0)
            ReadWhenLoaded = True
        End If
        If InitialURL.Length = 0 Then InitialURL = URL
        Summarized = False
        ReadingRange = False
        DocStatus = "loading"
        If InStr(URL, "://") > 0 OrElse IO.File.Exists(URL) OrElse IO.Directory.Exists(URL) Then
            wb.Navigate(URL)
        ElseIf InStr(URL, " ") = 0 AndAlso InStr(URL, ".") > 0 Then
            wb.Navigate("http://" & URL)
        Else
            ShowText(URL)
        End If
    End Sub

    ''' <summary>Shows Text as a page of its own, one paragraph a line.</summary>
    Public Sub ShowText(ByVal Text As String)
        Dim Page As New StringBuilder
        Dim Line As String
        Page.Append("<html><head><title>")
        Page.Append(Net.WebUtility.HtmlEncode(frmMain.GetXWords(Replace(Trim(Text), vbCrLf, " "), 6)))
        Page.Append("</title></head><body>")
        For Each Line In Split(Replace(Text, vbCr, ""), vbLf)
            Page.Append("<p>")
            Page.Append(Net.WebUtility.HtmlEncode(Line))
            Page.Append("</p>")
        Next
        Page.Append("</body></html>")
        Dim Filename As String = frmMain.TempFolder & "\text" & Index & ".htm"
        SaveStringToFile(Page.ToString, Filename, False)
        wb.Navigate(Filename)
    End Sub

    ''' <summary>Loads the page again, the whole of it when a summary is shown.</summary>
    Public Shadows Sub Refresh()
        Summarized = False
        ReadingRange = False
        DocStatus = "loading"
        wb.Refresh()
    End Sub

    ''' <summary>Applies cboFontSize's size (Smallest to Largest) to the page.</summary>
    Public Sub SetFontSize()
        Dim ZoomLevel As Object = frmMain.cboFontSize.SelectedIndex
        If ZoomLevel < 0 Then Exit Sub
        wb.ExecWB(SHDocVw.OLECMDID.OLECMDID_ZOOM, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER, ZoomLevel, Nothing)
    End Sub

    Private Sub wb_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles wb.BeforeNavigate2
        Dim URL As String = e.uRL.ToString
        If InStr(URL, "MelnoRexSubscribe", CompareMethod.Text) > 0 Then
            ' The link ConvertRSS2HTML puts on a feed that is not subscribed yet.
            e.cancel = True
            Dim Link As IHTMLElement = CType(Doc, IHTMLDocument3).getElementById("MelnoRexSubscribe")
            If Link Is Nothing Then Exit Sub
            frmMain.AddFeed(Link.getAttribute("url") & "")
            Link.innerHTML = "Subscribed to this RSS Feed"
        ElseIf InStr(URL, "MelnoRexRegister", CompareMethod.Text) > 0 Then
            ' The register page's button: the code typed in its box goes to RegisterUser.
            e.cancel = True
            Dim Code As IHTMLInputElement = CType(Doc, IHTMLDocument3).getElementById("code")
            Dim Message As String = ""
            If Code Is Nothing Then Exit Sub
            RegisterUser(Val(Code.value), Message)
            MsgBox(Message, MsgBoxStyle.OkOnly, "Registration")
        End If
    End Sub

    Private Sub wb_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles wb.NavigateComplete2
        DocURL = e.uRL.ToString
        DocDomain = GetDomain(DocURL)
    End Sub

    Private Sub wb_TitleChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_TitleChangeEvent) Handles wb.TitleChange
        Title = e.text
        Me.Text = Title
    End Sub

    Private Sub wb_NewWindow3(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow3Event) Handles wb.NewWindow3
        ' Links that open a window get a tab of their own, unless the window is a blocked popup.
        e.cancel = True
        If frmMain.chkBlockPopups.Checked AndAlso GetDomain(e.bstrUrl).Length > 0 AndAlso InStr(1, Blocked, GetDomain(e.bstrUrl), CompareMethod.Text) > 0 Then Exit Sub
        frmMain.CreateNewDocument(e.bstrUrl, True)
    End Sub

    Private Sub wb_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles wb.DocumentComplete
        DocURL = wb.LocationURL
        DocDomain = GetDomain(DocURL)
        Title = wb.LocationName
        Me.Text = Title
        ShowRSSFeed()
        FindRSS()
        FindNextURL()
        FillForms()
        If DocURL <> PrinterFriendlyURL Then PrinterFriendlyURL = ""
        ExcludePrinterFriendly = DocDomain.Length > 0 AndAlso InStr(1, frmMain.BadDomains, "|" & DocDomain, CompareMethod.Text) > 0
        If frmMain.chkImageAds.Checked Or frmMain.chkTextAds.Checked Then EliminateAds(Doc, 0, False)
        ' The words of the search that opened this tab are highlighted on each of its pages.
        If Search.Length > 0 Then ColorWords(Search)
        DocStatus = "complete"
        ' The page handed over for reading (NewURL) is read now that it has loaded.
        If frmMain.IsReadWin(Me) And InitialURL = NewURL Then
            NewURL = ""
            ReadWhenLoaded = True
        End If
        If InStr(DocURL, "/home.htm", CompareMethod.Text) > 0 Then frmMain.BuildMyMelnoRexRSS()
        If frmMain.IsCurWin(Me) Then ShowFeeds()
        If ReadAfterPrinterFriendly Then
            ReadAfterPrinterFriendly = False
            ReadWhenLoaded = True
        ElseIf AutoFriendly AndAlso frmMain.chkAutoFriendly.Checked AndAlso Not ExcludePrinterFriendly Then
            ' A page opened for reading is swapped for its printer-friendly version.
            AutoFriendly = False
            GetPrinterFriendlyURL()
            If LoadPrinterFriendlyPage(ReadWhenLoaded) Then
                ReadWhenLoaded = False
                Exit Sub
            End If
        End If
        If AutoMP3 > 0 Then tmrDoc.Enabled = True
        If ReadWhenLoaded Then
            ReadWhenLoaded = False
            frmMain.ReadWin = Me
            StartReading()
        End If
    End Sub

    Private Sub frmDocument_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        frmMain.Curwin = Me
        ShowFeeds()
    End Sub

    Private Sub frmDocument_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ReadingNow Then StopReading("frmDocument_FormClosed")
        frmMain.DocumentClosed(Me)
    End Sub

#End Region

#Region "RSS"

    ' A page that is an RSS feed is shown as the HTML ConvertRSS2HTML makes of it.
    Private Sub ShowRSSFeed()
        Dim Source As String = CType(Doc, IHTMLDocument3).documentElement.outerHTML
        Dim Links As String = ""
        If Not frmMain.IsRSSXML(Source) Then Exit Sub
        Dim Feed As String = InitialURL
        If InStr(Feed, "://") = 0 Then Feed = DocURL
        Dim HTML As String = frmMain.ConvertRSS2HTML(wb, Source, Source, Feed, Links)
        If HTML.Length = 0 Then Exit Sub
        ' The result starts with the feed's name in braces.
        Title = GetToken(1, HTML, "{", "}")
        HTML = Mid(HTML, InStr(HTML, "}") + 1)
        Doc.title = Title
        Doc.body.innerHTML = GetToken(1, HTML, "<body>", "</body>")
        Me.Text = Title
    End Sub

    ' The feeds a page announces in its head, or links to.
    Private Sub FindRSS()
        Dim Element As IHTMLElement
        Dim Found As String
        RSS.Length = 0
        For Each Element In CType(Doc, IHTMLDocument3).getElementsByTagName("link")
            If InStr(1, Element.getAttribute("type") & "", "rss", CompareMethod.Text) > 0 Or InStr(1, Element.getAttribute("type") & "", "atom", CompareMethod.Text) > 0 Then
                AddRSS(Element.getAttribute("title") & "", Element.getAttribute("href") & "")
            End If
        Next
        For Each Element In Doc.links
            Found = Element.getAttribute("href") & ""
            If IncludesAnyArray(LCase(Found), GoodRSS).Length > 0 And IncludesAnyArray(LCase(Found), BadRSS).Length = 0 Then
                AddRSS(Trim(Element.innerText), Found)
            End If
        Next
    End Sub

    Private Sub AddRSS(ByVal FeedTitle As String, ByVal FeedURL As String)
        If FeedURL.Length = 0 OrElse InStr(RSS.ToString, "|" & FeedURL) > 0 Then Exit Sub
        If FeedTitle.Length = 0 Then FeedTitle = FeedURL
        If RSS.Length > 0 Then RSS.Append("|")
        RSS.Append(Replace(FeedTitle, "|", " "))
        RSS.Append("|")
        RSS.Append(FeedURL)
    End Sub

    ''' <summary>Lists this page's feeds in cboRSS.</summary>
    Public Sub ShowFeeds()
        Dim i As Integer
        Dim Feeds() As String = Split(RSS.ToString, "|")
        frmMain.IgnoreRSS = True
        frmMain.cboRSS.Items.Clear()
        For i = 0 To UBound(Feeds) - 1 Step 2
            frmMain.cboRSS.Items.Add(Feeds(i))
        Next
        frmMain.IgnoreRSS = False
    End Sub

#End Region

#Region "Printer-friendly pages"

    ' The link to the next part of a page that runs over several pages.
    Private Sub FindNextURL()
        Dim Link As IHTMLElement
        NextURL = ""
        For Each Link In Doc.links
            If IncludesAnyArrayB(Trim(Link.innerText), AnchorNext) AndAlso Len(Trim(Link.innerText)) <= 10 Then
                NextURL = Link.getAttribute("href") & ""
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the page's link to its printer-friendly version, by the words of the link and of its
    ''' address, and keeps it in PrinterFriendlyURL ("" when there is none or the domain is excluded).
    ''' </summary>
    Public Sub GetPrinterFriendlyURL()
        Dim Link As IHTMLElement
        Dim HRef, Anchor As String
        PrinterFriendlyURL = ""
        If ExcludePrinterFriendly Or Doc Is Nothing Then Exit Sub
        For Each Link In Doc.links
            HRef = LCase(Link.getAttribute("href") & "")
            Anchor = LCase(Trim(Link.innerText))
            If HRef.Length = 0 Or IncludesAnyArray(HRef, HRefBad).Length > 0 Or IncludesAnyArray(Anchor, AnchorBad).Length > 0 Then Continue For
            If IncludesAnyArray(HRef, HRefGood).Length > 0 Or IncludesAnyArray(Anchor, AnchorGood).Length > 0 Then
                PrinterFriendlyURL = Link.getAttribute("href") & ""
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the printer-friendly version of the page, if it has one; True when it is loading.
    ''' With ReadWhenLoaded the reading goes on on that page. The bookshelf follows the page.
    ''' </summary>
    Public Function LoadPrinterFriendlyPage(ByVal ReadWhenLoaded As Boolean) As Boolean
        If ExcludePrinterFriendly Then Return False
        If PrinterFriendlyURL.Length = 0 Then GetPrinterFriendlyURL()
        If PrinterFriendlyURL.Length = 0 OrElse PrinterFriendlyURL = DocURL Then Return False
        frmMain.UpdateBookshelf(DocURL, PrinterFriendlyURL)
        ReadAfterPrinterFriendly = ReadWhenLoaded
        NavigateTo(PrinterFriendlyURL)
        Return True
    End Function

#End Region

#Region "Reading"

    ''' <summary>
    ''' Finds what to read: the page's text up to the first end marker of RangeInfo, in sentences,
    ''' leaving out the lines BlankText lists. Also finds the page's Subjects. True when there is
    ''' something to read.
    ''' </summary>
    Public Function SetReadingRange() As Boolean
        Dim Text, Line, Word, Marker As String
        Dim LineStart, Position, Start, Finish, EndAt As Integer
        SentenceStarts.Clear()
        SentenceLengths.Clear()
        Sentence = 0
        If Doc Is Nothing Then Return False
        BodyRange = CType(Doc.body, IHTMLBodyElement).createTextRange()
        Text = Replace(BodyRange.text, vbCr, " ") & "" ' Replace gives Nothing for an empty page
        EndAt = Text.Length
        For Each Marker In RangeInfo
            If Trim(Marker).Length > 0 Then
                Position = InStr(1, Text, Trim(Marker), CompareMethod.Text)
                If Position > 1 AndAlso Position - 1 < EndAt Then EndAt = Position - 1
            End If
        Next
        Text = Strings.Left(Text, EndAt)
        ' Sentences end at an end-of-sentence word or at the end of a line.
        LineStart = 1
        For Each Line In Split(Text, vbLf)
            Position = 1
            Start = 0
            Do While Position <= Line.Length
                GetWord(Line, Position, Word)
                If Start = 0 And Trim(Word).Length > 0 Then Start = Position - Word.Length
                If Start > 0 AndAlso (IsEndOfSentence(Trim(Word)) Or Position > Line.Length) Then
                    Finish = Position - 1
                    AddSentence(Mid(Line, Start, Finish - Start + 1), LineStart + Start - 2)
                    Start = 0
                End If
            Loop
            LineStart += Line.Length + 1
        Next
        Subjects = ""
        frmMain.SortList(frmMain.GetSubjects(Text, True), 1, 10, Subjects)
        Subjects = Trim(Subjects)
        Return SentenceStarts.Count > 0
    End Function

    Private Sub AddSentence(ByVal Text As String, ByVal Start As Integer)
        Dim Blank As String
        Dim Trimmed As String = Trim(Text)
        If Not CleanStringAny(Trimmed, Characters) Then Exit Sub
        If IncludesAnyArrayB(Trimmed, BadSentenceObjects) Then Exit Sub
        For Each Blank In BlankText
            If Trim(Blank).Length > 0 AndAlso String.Compare(Trim(Blank), Trimmed, True) = 0 Then Exit Sub
        Next
        SentenceStarts.Add(Start + Text.Length - Text.TrimStart.Length)
        SentenceLengths.Add(Trimmed.Length)
    End Sub

    ''' <summary>The text range of sentence i of the reading range.</summary>
    Private Function SentenceRange(ByVal i As Integer) As IHTMLTxtRange
        Dim Range As IHTMLTxtRange = BodyRange.duplicate
        Range.collapse(True)
        Range.moveEnd("character", SentenceStarts(i) + SentenceLengths(i))
        Range.moveStart("character", SentenceStarts(i))
        Return Range
    End Function

    ''' <summary>Starts reading aloud, or goes on from the sentence where reading stopped.</summary>
    Public Sub StartReading()
        If DocStatus <> "complete" Then
            ReadWhenLoaded = True
            Exit Sub
        End If
        frmMain.ReadWin = Me
        ReadingNow = True
        frmMain.SetReadingCommands(True)
        If frmMain.Learning() Then
            ' The learning modes walk the page word by word.
            frmMain.PhonicsWordCount = NumWords
            frmMain.LearnNextWord()
            Exit Sub
        End If
        If frmMain.chkSummaryOnly.Checked And Not Summarized Then Summarize(frmMain.scrSummaryLevel.Value)
        If Not ReadingRange Then ReadingRange = SetReadingRange()
        frmMain.Preload(DocURL, "")
        ReadSentence()
    End Sub

    ''' <summary>Stops reading; Reason only tells who asked.</summary>
    Public Sub StopReading(ByVal Reason As String)
        ReadingNow = False
        frmMain.ShutUp()
        frmMain.SetReadingCommands(False)
    End Sub

    ''' <summary>Drops the sentence being read and reads the next one.</summary>
    Public Sub SkipSentence()
        If Not ReadingNow Then Exit Sub
        If frmMain.IsATT() Then frmMain.bRead.Tag = "skip"
        frmMain.ShutUp()
        ReadNextSentence()
    End Sub

    ''' <summary>Goes on with the next sentence once the last one has been spoken.</summary>
    Public Sub ReadNextSentence()
        If Not ReadingNow Then Exit Sub
        Sentence += 1
        ReadSentence()
    End Sub

    Private Sub ReadSentence()
        If Sentence >= SentenceStarts.Count Then
            ' The end of the page: reading goes on with the next page, if there is one.
            ReadingRange = False
            ReadingNow = False
            frmMain.PageFinished(Me)
            Exit Sub
        End If
        Dim Range As IHTMLTxtRange = SentenceRange(Sentence)
        Range.select()
        Range.scrollIntoView(True)
        Dim Text As String = Range.text
        Dim Words As Integer = UBound(Split(Trim(Text), " ")) + 1
        frmMain.SessionWordsRead += Words
        SaveSetting("MelnoRex", "Words", "Read", CStr(frmMain.TotalWordsRead() + Words))
        PrepareText(Text)
        frmMain.SpeakText(Text, 2)
    End Sub

    ''' <summary>
    ''' For the learning modes: selects the next sentence and puts its words in frmMain.Words
    ''' (from index 1) and their count in NumWords. "" when the page has no more sentences.
    ''' </summary>
    Public Function GetSentence(ByVal Text As String, ByVal FromStart As Boolean, ByVal Speak As Boolean, ByVal SelectIt As Boolean, ByVal Summary As Boolean) As String
        If Not ReadingRange Then ReadingRange = SetReadingRange() : Sentence = -1
        Sentence += 1
        If Sentence >= SentenceStarts.Count Then
            ReadingRange = False
            NumWords = 0
            Return ""
        End If
        Dim Range As IHTMLTxtRange = SentenceRange(Sentence)
        If SelectIt Then Range.select()
        Dim SentenceWords() As String = Split(Trim(Range.text), " ")
        ' Room for the look-ahead of LearnNextWord past the last word.
        Dim PaddedWords(SentenceWords.Length * 2 + 6) As String
        For i As Integer = 0 To PaddedWords.Length - 1
            PaddedWords(i) = If(i >= 1 And i <= SentenceWords.Length, SentenceWords(i - 1), "")
        Next
        frmMain.Words = PaddedWords
        NumWords = SentenceWords.Length
        frmMain.PhonicsWordCount = 1
        Return Range.text
    End Function

    ''' <summary>The user's selection (an empty range at the caret when nothing is selected).</summary>
    Public Function GetSelection(ByRef Range As IHTMLTxtRange) As Boolean
        Range = Nothing
        If Doc Is Nothing Then Return False
        Range = TryCast(Doc.selection.createRange(), IHTMLTxtRange)
        Return Range IsNot Nothing
    End Function

    ''' <summary>Selects the next Word after the selection; ScrollTo brings it into view.</summary>
    Public Sub SelectWord(ByVal Word As String, ByVal ScrollTo As Boolean)
        Dim Range As IHTMLTxtRange
        If Not GetSelection(Range) Then Exit Sub
        Range.collapse(False)
        If Range.findText(Trim(Word), 1073741823, 2) Then
            Range.select()
            If ScrollTo Then Range.scrollIntoView(True)
        End If
    End Sub

#End Region

#Region "Summary"

    ''' <summary>
    ''' Replaces the shown text with its most important sentences, Percent of them, as Word's
    ''' AutoSummarize picks them.
    ''' </summary>
    Public Sub Summarize(ByVal Percent As Integer)
        Dim Page, Summary As Object
        Dim Paragraph As String
        Dim HTML As New StringBuilder
        If Doc Is Nothing Then Exit Sub
        Try
            wdApp = CreateObject("Word.Application")
            Page = wdApp.Documents.Add()
            Page.Content.Text = Doc.body.innerText
            Summary = Page.AutoSummarize(Percent, wdSummaryModeCreateNew)
            For Each Paragraph In Split(Replace(Summary.Content.Text, vbCr, vbLf), vbLf)
                If Trim(Paragraph).Length > 0 Then HTML.Append("<p>" & Net.WebUtility.HtmlEncode(Trim(Paragraph)) & "</p>")
            Next
            Summary.Close(False)
            Page.Close(False)
            wdApp.Quit()
        Catch ex As Exception
            frmMain.Hint("Summary", "The summary needs Microsoft Word.")
            Exit Sub
        End Try
        Doc.body.innerHTML = HTML.ToString
        Summarized = True
        ReadingRange = False
    End Sub

#End Region

#Region "Page tools"

    ''' <summary>Highlights every place the page holds one of Words.</summary>
    Public Sub ColorWords(ByVal Words As String)
        Dim Word As String
        Dim Range As IHTMLTxtRange
        If Doc Is Nothing Then Exit Sub
        For Each Word In Split(Trim(Words), " ")
            If Word.Length = 0 Then Continue For
            Range = CType(Doc.body, IHTMLBodyElement).createTextRange()
            Do While Range.findText(Word, 1073741823, 0)
                Range.execCommand("BackColor", False, "Yellow")
                Range.collapse(False)
            Loop
        Next
    End Sub

    ''' <summary>
    ''' Adds the links inside the selected text to the bookshelf, or the page itself when no link
    ''' is selected.
    ''' </summary>
    Public Sub AddSelectedLinksToBookshelf()
        Dim Selected, LinkRange As IHTMLTxtRange
        Dim Link As IHTMLElement
        Dim Added As Boolean
        If GetSelection(Selected) AndAlso Selected.text.Length > 0 Then
            For Each Link In Doc.links
                LinkRange = CType(Doc.body, IHTMLBodyElement).createTextRange()
                LinkRange.moveToElementText(Link)
                If InsideReadingRange(Selected, LinkRange) Then
                    frmMain.AddToBookshelf(Trim(Link.innerText), Link.getAttribute("href") & "", True)
                    Added = True
                End If
            Next
        End If
        If Not Added Then frmMain.AddToBookshelf(Title, DocURL, True)
    End Sub

    ''' <summary>
    ''' Takes out of the page the images and frames BlockedAds names (but not BlockedAdExceptions)
    ''' when chkImageAds is on, and the text ads TextAds and BadTableHTML name when chkTextAds is on.
    ''' Returns how many were taken out, all told.
    ''' </summary>
    Public Function EliminateAds(ByVal Page As IHTMLDocument2, ByVal Eliminated As Integer, ByVal Quiet As Boolean) As Integer
        Dim Element As IHTMLElement
        Dim Source, Tag As String
        Dim Removed As New List(Of IHTMLElement)
        If Page Is Nothing Then Return Eliminated
        For Each Element In Page.all
            Tag = Element.tagName
            If frmMain.chkImageAds.Checked And (Tag = "IMG" Or Tag = "IFRAME") Then
                Source = LCase(Element.getAttribute("src") & "")
                If IncludesAnyArray(Source, BlockedAds).Length > 0 And IncludesAnyArray(Source, BlockedAdExceptions).Length = 0 Then Removed.Add(Element)
            ElseIf frmMain.chkTextAds.Checked And (Tag = "DIV" Or Tag = "TABLE" Or Tag = "P") Then
                Source = LCase(Element.outerHTML)
                If IncludesAnyArray(LCase(Element.innerText), TextAds).Length > 0 Or IncludesAnyArray(Source, BadTableHTML).Length > 0 Then Removed.Add(Element)
            End If
        Next
        For Each Element In Removed
            Element.innerHTML = ""
            Element.setAttribute("src", "")
        Next
        AdsEliminated = Eliminated + Removed.Count
        TextAfterAds = Page.body.innerText.Length
        If Removed.Count > 0 Then ReadingRange = False
        Return AdsEliminated
    End Function

    ''' <summary>True when the page's text changed since the ads were last taken out.</summary>
    Public Function HasDocChanged() As Boolean
        If Doc Is Nothing Then Return False
        Return TextAfterAds <> Doc.body.innerText.Length
    End Function

#End Region

#Region "Forms"

    ' Fills the page's text boxes with what was typed in them before and keeps what is typed now.
    Private Sub FillForms()
        Dim Element As IHTMLElement
        For Each Element In CType(Doc, IHTMLDocument3).getElementsByTagName("input")
            Dim Input As IHTMLInputElement = TryCast(Element, IHTMLInputElement)
            If Input Is Nothing Then Continue For
            If Input.type <> "text" And Input.type <> "" Then Continue For
            Dim ID As String = If(Element.id & "" <> "", Element.id, Input.name & "")
            If ID.Length = 0 Then Continue For
            Dim Saved As String = frmMain.GetFormData(DocDomain, ID)
            If Saved.Length > 0 Then Input.value = Saved
            Dim Events As HTMLInputTextElementEvents2_Event = New HTMLInputTextElementEvents2_EventProvider(Element)
            AddHandler Events.onchange, Function(EventObj As IHTMLEventObj) frmMain.SaveFormData(DocDomain, ID, Input.value)
        Next
    End Sub

#End Region

#Region "Audio"

    ' Speaks the page into a file in the audio folder once the page has loaded (ExportAllBooks).
    Private Sub tmrDoc_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDoc.Tick
        If DocStatus <> "complete" Then Exit Sub
        tmrDoc.Enabled = False
        AutoMP3 = 0
        frmMain.SpeakToFile(Doc.body.innerText, Title)
    End Sub

#End Region

End Class
