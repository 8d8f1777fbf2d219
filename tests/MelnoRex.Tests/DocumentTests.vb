Imports System.IO
Imports MelnoRex
Imports MSHTML

''' <summary>The page window's jobs, on small pages the tests write, through frmMain as the program runs them.</summary>
<Collection("Program")>
Public Class DocumentTests
    Implements IDisposable

    Private ReadOnly Main As frmMain = ProgramFixture.Main
    ''' <summary>
    ''' Every page the tests write goes into this temp folder. CreateDirectory in New does nothing
    ''' if the folder already exists.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "MelnoRexPages")

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    ' Writes a page and opens it as the program does, returning its window once it has loaded.
    Private Function Open(ByVal Name As String, ByVal Html As String) As frmDocument
        ' The window is made on the program's thread through CreateNewDocument. It is returned
        ' only once DocStatus is "complete", so callers can query its document straight away.
        Dim Page As String = Path.Combine(Folder, Name)
        File.WriteAllText(Page, Html)
        Dim Doc As frmDocument = ProgramFixture.UI(Function() Main.CreateNewDocument(Page, True))
        ProgramFixture.WaitFor(Function() Doc.DocStatus = "complete")
        Return Doc
    End Function

    Private Shared Function Selected(ByVal Doc As frmDocument) As String
        ' Gives the text of the page's current selection, which is how reading and learning show
        ' the sentence or word they are on.
        Return ProgramFixture.UI(Function() CType(Doc.Doc.selection.createRange(), IHTMLTxtRange).text)
    End Function

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so every test in this
    ''' class ends with its page windows closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub OpeningAPageGivesItsTitleURLAndTab()
        Dim Doc = Open("open.htm", "<html><head><title>Open Me</title></head><body><p>Hello there.</p></body></html>")
        Assert.Equal("Open Me", Doc.Title)
        Assert.Equal("file://" & Path.Combine(Folder, "open.htm"), Doc.DocURL)
        ' The newly opened window becomes Main.Curwin.
        Assert.Same(Doc, Main.Curwin)
        Assert.Equal("Open Me", ProgramFixture.UI(Function() Doc.bTab.Text))
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub ReadingSpeaksTheSentencesInOrderHighlightingEachAndSkipsAndStops(ByVal Voice As Integer)
        ' The same steps run once with voice 0 and once with voice 1. The index is set back to 0
        ' at the end.
        ProgramFixture.UI(Sub() Main.cboVoices.SelectedIndex = Voice)
        Dim Doc = Open("read.htm", "<html><head><title>Read</title></head><body><p>The first sentence is here. The colonel one follows it.</p><p>A third sentence ends the page.</p></body></html>")
        Dim Spoken As New StringWriter
        Dim Highlighted As New List(Of String)
        Dim Output As TextWriter = Console.Out
        ' The spoken text comes out as lines on Console.Out, so the console is redirected into
        ' Spoken. TextWriter.Synchronized serialises the writes made by other threads.
        Console.SetOut(TextWriter.Synchronized(Spoken))
        Try
            Press(Main.bRead)
            ' Each poll records the selection only when it differs from the last entry, so
            ' Highlighted becomes the list of distinct highlights. The 5 ms poll keeps a short
            ' highlight from being missed, and polling ends when Reading() turns False.
            ProgramFixture.WaitFor(Function()
                                       Dim Text As String = Selected(Doc)
                                       If Highlighted.Count = 0 OrElse Highlighted(Highlighted.Count - 1) <> Text Then Highlighted.Add(Text)
                                       Return Not Main.Reading()
                                   End Function, 20, 5)
        Finally
            ' Restoring in Finally keeps a timeout from leaving the console redirected for later
            ' tests.
            Console.SetOut(Output)
        End Try
        ' The page's two paragraphs give three sentences, split at their full stops and
        ' highlighted in page order.
        Dim Sentences = {"The first sentence is here.", "The colonel one follows it.", "A third sentence ends the page."}
        Assert.Equal(Sentences, Highlighted)
        ' A word with its own pronunciation is heard as it is pronounced.
        Assert.Equal(String.Join(vbLf, Sentences).Replace("colonel", "kernel") & vbLf, Spoken.ToString.Replace(vbCr, "").Replace(" " & vbLf, vbLf))
        ' Once the page has been read to its end, the button's caption is back to "Start Reading".
        Assert.Equal("Start Reading", ProgramFixture.UI(Function() Main.bRead.Text))

        ' Skipping leaves the first sentence for the second; the Read button stops it.
        ProgramFixture.UI(Sub()
                              ' Both presses run in one call on the program's thread, so the skip
                              ' lands before reading can move on. The first sentence is dropped
                              ' and the second is highlighted.
                              Press(Main.bRead)
                              Press(Main.bSkipSentence)
                          End Sub)
        Assert.Equal(Sentences(1), Selected(Doc))
        ' A second press of bRead stops reading, clearing both Reading() and the button's Checked
        ' state.
        Press(Main.bRead)
        Assert.False(ProgramFixture.UI(Function() Main.Reading()))
        Assert.False(ProgramFixture.UI(Function() Main.bRead.Checked))
        ProgramFixture.UI(Sub() Main.cboVoices.SelectedIndex = 0)
    End Sub

    <Fact>
    Public Sub LearningModesWalkThePageWordByWord()
        Dim Doc = Open("learn.htm", "<html><head><title>Learn</title></head><body><p>Big dogs run. Cats nap.</p></body></html>")
        ' A page read before is learnt from its first sentence.
        Press(Main.bRead)
        ' The page is read through once before learning starts, as the comment above requires.
        ProgramFixture.WaitFor(Function() Not Main.Reading())
        ProgramFixture.UI(Sub()
                              ' Mode index 1 is the learning mode. Press(cboMode) applies the new
                              ' selection before bRead starts learning.
                              Main.cboMode.SelectedIndex = 1
                              Press(Main.cboMode)
                              Press(Main.bRead)
                          End Sub)
        Assert.Equal("Big", Selected(Doc))
        ' NumWords is the word count of the first sentence: "Big dogs run." has 3.
        Assert.Equal(3, NumWords)
        ProgramFixture.UI(Sub() Main.LearnNextWord())
        Assert.Equal("dogs", Selected(Doc))
        ' Learnt to its end, the page is learnt again from its first sentence.
        ProgramFixture.UI(Sub()
                              ' The page has five words (3 + 2), so nine steps run past its end.
                              ' The If skips calls once learning has stopped.
                              For Word As Integer = 1 To 9
                                  If Main.Reading() Then Main.LearnNextWord()
                              Next
                              Press(Main.bRead)
                          End Sub)
        Assert.Equal("Big", Selected(Doc))
        ProgramFixture.UI(Sub()
                              Main.StopReading("test")
                          End Sub)
        ' A page with no sentence stops the learning.
        Open("empty.htm", "<html><head><title>Empty</title></head><body></body></html>")
        ProgramFixture.UI(Sub() Main.LearnNextWord())
        Assert.False(ProgramFixture.UI(Function() Main.Reading()))
        ' Only the index changes here. The Skip command stays hidden until Press(cboMode) applies
        ' the change.
        ProgramFixture.UI(Sub() Main.cboMode.SelectedIndex = 0)
        ' Leaving the learning mode gives the character's menu its commands back.
        Assert.False(ProgramFixture.UI(Function() Main.Agent.Commands("Skip").Visible))
        Press(Main.cboMode)
        Assert.True(ProgramFixture.UI(Function() Main.Agent.Commands("Skip").Visible))
    End Sub

    <Fact>
    Public Sub ASummaryKeepsTheTopSentencesAndRefreshBringsThePageBack()
        Dim Doc = Open("summary.htm", "<html><head><title>Cats</title></head><body><p>Cats purr. Dogs bark at night. The cats and the cats sleep. The weather was mild.</p></body></html>")
        ' At level 25, one of the four sentences is kept: "The cats and the cats sleep.", the
        ' sentence naming cats twice.
        ProgramFixture.UI(Sub() Main.scrSummaryLevel.Value = 25)
        Press(Main.bSummarize)
        Assert.True(Doc.Summarized)
        Assert.Equal("The cats and the cats sleep.", ProgramFixture.UI(Function() Doc.Doc.body.innerText.Trim))
        ' Refresh reloads the original page and clears Summarized, so the dropped sentences are
        ' back.
        ProgramFixture.UI(Sub() Doc.Refresh())
        ProgramFixture.WaitFor(Function() Doc.DocStatus = "complete")
        Assert.False(Doc.Summarized)
        Assert.Contains("The weather was mild.", ProgramFixture.UI(Function() Doc.Doc.body.innerText))
    End Sub

    <Fact>
    Public Sub APrinterFriendlyLinkIsFoundAndLoadedButNotForAnExcludedDomain()
        ' print.htm is only written, not opened. The page opened next links to it.
        File.WriteAllText(Path.Combine(Folder, "print.htm"), "<html><head><title>Printable</title></head><body><p>All of it.</p></body></html>")
        Dim Doc = Open("story.htm", "<html><head><title>Story</title></head><body><p>Part of it.</p><a href=""print.htm"">Print this article</a> <a href=""comments.htm"">comments</a></body></html>")
        ' bLoadPF follows the "Print this article" link, not the "comments" one, in the same
        ' window. That is why Doc.Title changes to "Printable".
        Press(Main.bLoadPF)
        ProgramFixture.WaitFor(Function() Doc.Title = "Printable")
        Assert.Equal("file://" & Path.Combine(Folder, "print.htm"), Doc.PrinterFriendlyURL)

        Dim Excluded = Open("excluded.htm", "<html><head><title>Excluded</title></head><body><a href=""print.htm"">Printer friendly</a></body></html>")
        ' With ExcludePrinterFriendly set, LoadPrinterFriendlyPage returns False and leaves
        ' PrinterFriendlyURL empty, even though the page has a matching link.
        ProgramFixture.UI(Sub() Excluded.ExcludePrinterFriendly = True)
        Assert.False(ProgramFixture.UI(Function() Excluded.LoadPrinterFriendlyPage(False)))
        Assert.Equal("", Excluded.PrinterFriendlyURL)
    End Sub

    <Fact>
    Public Sub HighlightColoursEveryPlaceOfTheWords()
        Dim Doc = Open("colour.htm", "<html><head><title>Colour</title></head><body><p>red fish, blue fish, red boat</p></body></html>")
        ProgramFixture.UI(Sub()
                              Main.cboSearchString2.ControlText = "red"
                              Press(Main.bHighlight)
                          End Sub)
        Dim Colours As String = ProgramFixture.UI(Function()
                                                      ' Each \w+ word of the first RichTextBox under the
                                                      ' page is selected in turn. Words whose colour
                                                      ' differs from ForeColor are upper-cased, so "red"
                                                      ' coloured at both its places reads "RED fish blue
                                                      ' fish RED boat".
                                                      Dim Box = Shown(Of RichTextBox)(Doc.wb)(0)
                                                      Dim Marks As String = ""
                                                      For Each Word As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Box.Text, "\w+")
                                                          Box.Select(Word.Index, Word.Length)
                                                          Marks &= If(Box.SelectionColor <> Box.ForeColor, Word.Value.ToUpper, Word.Value) & " "
                                                      Next
                                                      Return Marks.Trim
                                                  End Function)
        Assert.Equal("RED fish blue fish RED boat", Colours)
        ' With no page open there is nothing to colour.
        CloseAll()
        Press(Main.bHighlight)
    End Sub

    <Fact>
    Public Sub TheLinksOfTheSelectionGoOnTheBookshelfOrElseThePage()
        Dim Doc = Open("links.htm", "<html><head><title>Links</title></head><body><p>See <a href=""http://www.feeds.example/stories/story1.htm"">one</a> and</p><p>then</p><p><a href=""http://www.feeds.example/stories/story2.htm"">two</a></p><p><a href=""http://www.feeds.example/stories/story3.htm"">three</a></p></body></html>")
        ProgramFixture.UI(Sub()
                              ' The selection ends at a line's end.
                              Dim Range = CType(CType(Doc.Doc.body, IHTMLBodyElement).createTextRange(), IHTMLTxtRange)
                              ' Paragraphs are separated by two vbCrLf in the range's text. The
                              ' selection covers the "one" and "two" links but stops before
                              ' "three".
                              Range.findText("See one and" & vbCrLf & vbCrLf & "then" & vbCrLf & vbCrLf & "two")
                              Range.select()
                              ' Only links inside the selection go on the shelf: story1 and
                              ' story2, in that order.
                              Press(Main.bBookshelfAdd)
                          End Sub)
        Assert.Equal({"http://www.feeds.example/stories/story1.htm", "http://www.feeds.example/stories/story2.htm"}, ProgramFixture.UI(Function() Main.tvBookshelf.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Name).ToArray))
        ProgramFixture.UI(Sub()
                              Main.tvBookshelf.Nodes.Clear()
                              ' With the selection emptied, bBookshelfAdd adds the page itself
                              ' under its title "Links".
                              Doc.Doc.selection.empty()
                              Press(Main.bBookshelfAdd)
                          End Sub)
        Assert.Equal("Links", ProgramFixture.UI(Function() Main.tvBookshelf.Nodes(0).Text))
        ProgramFixture.UI(Sub()
                              Main.tvBookshelf.Nodes.Clear()
                              ' Leaves an empty saved shelf for the other tests.
                              Main.SaveBookshelf()
                          End Sub)
    End Sub

    <Fact>
    Public Sub AtTheEndOfAPageReadingGoesOnWithTheNextPageOfTheBookshelf()
        Dim Doc = Open("first.htm", "<html><head><title>First</title></head><body><p>Only this.</p></body></html>")
        ProgramFixture.UI(Sub()
                              Main.tvBookshelf.Nodes.Clear()
                              ' The open page comes first on the shelf and story2 second. When
                              ' reading finishes First, its window is disposed, its entry leaves
                              ' the shelf and reading goes on with story2.
                              Main.AddToBookshelf("First", Doc.DocURL, True)
                              Main.AddToBookshelf("Rain expected this weekend", "http://www.feeds.example/stories/story2.htm", True)
                              Press(Main.bRead)
                          End Sub)
        ProgramFixture.WaitFor(Function() Main.Reading() AndAlso Main.ReadWin.DocURL = "http://www.feeds.example/stories/story2.htm")
        Assert.Equal({"http://www.feeds.example/stories/story2.htm"}, ProgramFixture.UI(Function() Main.tvBookshelf.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Name).ToArray))
        Assert.True(Doc.IsDisposed)
        ProgramFixture.UI(Sub()
                              Main.StopReading("test")
                              Main.tvBookshelf.Nodes.Clear()
                              Main.SaveBookshelf()
                          End Sub)
    End Sub

    <Fact>
    Public Sub AnRSSPageIsShownAsHTMLAndItsLinkSubscribes()
        Dim Feed As String = "http://www.feeds.example/rss/topstories.xml"
        ' The subscription list is saved and emptied so the feed's subscription can be seen. The
        ' Finally block puts back both the variable and rss.txt.
        Dim Subscribed As String = SubscribedFeeds
        SubscribedFeeds = ""
        Try
            Dim Doc As frmDocument = ProgramFixture.UI(Function() Main.CreateNewDocument(Feed, True))
            ProgramFixture.WaitFor(Function() Doc.DocStatus = "complete")
            ' The feed is shown as an HTML page that includes an element with id
            ' "MelnoRexSubscribe".
            Dim Link As IHTMLElement = ProgramFixture.UI(Function() CType(Doc.Doc, IHTMLDocument3).getElementById("MelnoRexSubscribe"))
            Assert.NotNull(Link)
            ' The three headlines appear as links to the story pages.
            Assert.Equal(ProgramFixture.UI(Function() Doc.Doc.links.Cast(Of IHTMLElement).Count(Function(Item) Item.getAttribute("href") Like "*stories/story*")), 3)
            Assert.Contains("Local team wins final" & vbCrLf & "The home team won the final by two goals.", ProgramFixture.UI(Function() Doc.Doc.body.innerText))
            ' Navigating to "MelnoRexSubscribe" is what subscribes, as clicking the link would.
            ProgramFixture.UI(Sub() Doc.wb.Navigate("MelnoRexSubscribe"))
            ProgramFixture.WaitFor(Function() IsFeedSubscribed(Feed))
        Finally
            SubscribedFeeds = Subscribed
            SaveStringToFile(Subscribed, AppPath & "\rss.txt", True)
        End Try
    End Sub

    <Fact>
    Public Sub WhatIsTypedInAFormIsSavedAndFilledBackNextTime()
        Const Form As String = "<html><head><title>Form</title></head><body><input type=""text"" id=""city"" value=""""></body></html>"
        Dim Doc = Open("form.htm", Form)
        ProgramFixture.UI(Sub()
                              ' The user types in the page's box and leaves it.
                              Dim Box = Shown(Of TextBox)(Doc.wb)(0)
                              Box.Text = "Springfield"
                              ' OnLeave is protected, so it is called through reflection to act as
                              ' if the user left the box.
                              GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box, {EventArgs.Empty})
                          End Sub)
        ' The same page is opened again in a new window, whose box must come back filled.
        Dim Again = Open("form.htm", Form)
        Assert.Equal("Springfield", ProgramFixture.UI(Function() CType(CType(Again.Doc, IHTMLDocument3).getElementById("city"), IHTMLInputElement).value))
    End Sub

    <Fact>
    Public Sub SavingAPageAsAWebPageWritesItsHTML()
        Open("save.htm", "<html><head><title>Saved</title></head><body><p>Keep this.</p></body></html>")
        Dim Saved As String = Path.Combine(Folder, "saved.htm")
        ' The saved file must contain the page's markup.
        Run("SaveFile", Saved, CShort(5))
        Assert.Contains("<title>Saved</title></head><body><p>Keep this.</p>", File.ReadAllText(Saved))
        File.Delete(Saved)
    End Sub

    <Fact>
    Public Sub AFreeUserGetsThePurchasePageInsteadOfPageAdOrPopupBlocking()
        Const Purchase As String = "http://www.product.example/purchase.html"
        Dim Doc = Open("block.htm", "<html><head><title>Block</title></head><body><p>Kept.</p></body></html>")
        ' Blocked is read before and after to show that a free user's bBlockPage adds nothing. The
        ' purchase page opens and the current page stays open.
        Dim Before As String = Blocked
        Press(Main.bBlockPage)
        PageLoaded(Purchase)
        Assert.Equal(Before, Blocked)
        Assert.False(Doc.IsDisposed)
        ' For each box, the tick is undone (Checked is False again) and the purchase page opens.
        ' CloseAll first means each PageLoaded waits for a fresh purchase page.
        For Each Box As DevComponents.DotNetBar.CheckBoxItem In {Main.chkImageAds, Main.chkBlockPopups}
            CloseAll()
            ProgramFixture.UI(Sub()
                                  Box.Checked = True
                                  Press(Box)
                              End Sub)
            Assert.False(ProgramFixture.UI(Function() Box.Checked))
            PageLoaded(Purchase)
        Next
        ' Its hint closed, as its x does.
        ProgramFixture.UI(Sub() Application.OpenForms.OfType(Of DevComponents.DotNetBar.Balloon).First().Hide())
    End Sub

    <Fact>
    Public Sub PrintThenOKGoesOnWithNoPrinterInstalled()
        Open("printed.htm", "<html><head><title>Printed</title></head><body><p>Paper.</p></body></html>")
        Dim Dialog As Func(Of Form) = Function() Window("Print")
        ' BeginInvoke is used because bPrint stays inside the modal Print dialog. The test thread
        ' waits for the dialog, clicks OK, and EndInvoke returns only once the press has finished.
        Dim Pressed As IAsyncResult = Main.BeginInvoke(Sub() Press(Main.bPrint))
        ProgramFixture.WaitFor(Function() Dialog() IsNot Nothing)
        ProgramFixture.UI(Sub() Shown(Of Button)(Dialog()).First(Function(B) B.Text = "OK").PerformClick())
        Main.EndInvoke(Pressed)
    End Sub

    <Fact>
    Public Sub TheTextSizeHoldsForAPageOpenedAfterIt()
        ' Reads the font size of the first RichTextBox under a page.
        Dim Size As Func(Of frmDocument, Single) = Function(Doc) ProgramFixture.UI(Function() Shown(Of RichTextBox)(Doc.wb)(0).Font.Size)
        Dim Before = Open("size.htm", "<html><head><title>Size</title></head><body><p>Big.</p></body></html>")
        Dim Normal As Single = Size(Before)
        ' The larger size must carry over to a page opened afterwards. bFontSmaller then restores
        ' the size for later tests.
        Press(Main.bFontLarger)
        Dim After = Open("size.htm", "<html><head><title>Size</title></head><body><p>Big.</p></body></html>")
        Dim Larger As Single = Size(After)
        Press(Main.bFontSmaller)
        Assert.True(Larger > Normal)
    End Sub

    <Fact>
    Public Sub SkipSentenceCutsALongSentenceShort()
        ' 200 repeats of "Long" make the first sentence long. The half-second sleep lets reading
        ' begin before the skip, and reading must then end within 2 seconds.
        Open("skip.htm", "<html><head><title>Skip</title></head><body><p>" & String.Join(" ", Enumerable.Repeat("Long", 200)) & ". Short one.</p></body></html>")
        Press(Main.bRead)
        Threading.Thread.Sleep(500)
        Press(Main.bSkipSentence)
        ProgramFixture.WaitFor(Function() Not Main.Reading(), 2)
    End Sub

    <Fact>
    Public Sub AFilePageReadToItsEndLeavesTheShelfAndStartReadingThenReadsTheNewTab()
        Dim URL As String = "file://" & Path.Combine(Folder, "end.htm")
        File.WriteAllText(Path.Combine(Folder, "end.htm"), "<html><head><title>End</title></head><body><p>Only this.</p></body></html>")
        Dim Doc As frmDocument = ProgramFixture.UI(Function() Main.CreateNewDocument(URL, True))
        ProgramFixture.WaitFor(Function() Doc.DocStatus = "complete")
        ProgramFixture.UI(Sub()
                              Main.AddToBookshelf("End", URL, True)
                              Press(Main.bRead)
                          End Sub)
        ' Reading the page to its end takes it off the shelf and stops reading.
        ProgramFixture.WaitFor(Function() Main.tvBookshelf.Nodes.Count = 0 AndAlso Not Main.Reading())
        Dim NewTab = Open("new.htm", "<html><head><title>New</title></head><body><p>A new tab.</p></body></html>")
        Press(Main.bRead)
        ' The next Read reads the newly opened tab, not the one that was read before.
        Assert.Same(NewTab, Main.ReadWin)
        Press(Main.bClear)
    End Sub

End Class
