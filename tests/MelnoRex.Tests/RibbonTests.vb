Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class RibbonTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main
    Private Const Story As String = "http://www.feeds.example/stories/story3.htm"

    <Fact>
    Public Sub ASearchOpensTheURLTheSitesTemplateMakesForTheTextTheHostOrTheTypeAndHighlightsTheText()
        ' Closing every page first means PageLoaded(Story) can only find the page opened here.
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        PageLoaded(Story)
        ' "This site" (picked with the arrow key) searches the current host: the box is locked to it.
        ProgramFixture.UI(Sub() Main.cboSearchSites.SelectedIndex = Main.cboSearchSites.Items.IndexOf("This site") - 1)
        Raise(Main.cboSearchSites.ComboBoxEx, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Down))
        Raise(Main.cboSearchSites.ComboBoxEx, "OnKeyDown", New KeyEventArgs(Keys.Down))
        ' With "This site" chosen, the search box is locked.
        Assert.False(Main.cboSearchString.Enabled)
        Press(Main.bSearchGo1)
        ' The current host goes into the query twice: as the search text and as the site:
        ' restriction.
        PageLoaded("http://www.google.com/search?q=www.feeds.example+site:www.feeds.example")
        ' Another type brings its own sites.
        ProgramFixture.UI(Sub() Main.cboSearchTypes.SelectedItem = "Dictionary")
        ' Choosing "Dictionary" fills the second site list with that type's two sites.
        Assert.Equal({"Merriam-Webster", "Dictionary.com"}, ProgramFixture.UI(Function() Main.cboSearchSites2.Items.Cast(Of String).ToArray()))
        ProgramFixture.UI(Sub() Main.cboSearchString2.Text = "colonel")
        Press(Main.bSearchGo2)
        ' The search's words are highlighted on the page it opened.
        Dim Page As frmDocument = PageLoaded("http://www.merriam-webster.com/dictionary/colonel")
        Assert.True(ProgramFixture.UI(Function()
                                          Dim Box = Shown(Of RichTextBox)(Page.wb)(0)
                                          ' 7 is the length of "colonel"; the word must be
                                          ' coloured on the page the search opened.
                                          Box.Select(Box.Text.IndexOf("colonel"), 7)
                                          Return Box.SelectionColor <> Box.ForeColor
                                      End Function))
        ' The text goes into the URL escaped.
        ProgramFixture.UI(Sub() Main.cboSearchString2.Text = "fish & chips")
        Press(Main.bSearchGo2)
        ' The text is escaped in the URL: each space becomes %20 and "&" becomes %26.
        PageLoaded("http://www.merriam-webster.com/dictionary/fish%20%26%20chips")
        CloseAll()
        ' Restores the "Web" type and removes the entries this test added to the search boxes'
        ' lists, since later tests share them.
        ProgramFixture.UI(Sub()
                              Main.cboSearchTypes.SelectedItem = "Web"
                              Main.cboSearchString.Items.Remove("This domain")
                              Main.cboSearchString.Items.Remove("colonel")
                              Main.cboSearchString2.Items.Remove("This domain")
                              Main.cboSearchString2.Items.Remove("colonel")
                              Main.cboSearchString.Items.Remove("fish & chips")
                              Main.cboSearchString2.Items.Remove("fish & chips")
                          End Sub)
        Assert.True(Main.cboSearchString.Enabled)
    End Sub

    <Fact>
    Public Sub TheVoiceListSwitchesToTheSpeechVoiceChosenAndTheFormatListSetsItsAudio()
        ' Press applies the selected voice, whose description must match Voices(2).
        ProgramFixture.UI(Sub() Main.cboVoices.SelectedIndex = 2)
        Press(Main.cboVoices)
        Assert.Equal(Main.Voices(2), ProgramFixture.UI(Function() Main.Voice.Voice.GetDescription()))
        ' Format 0 gives 8 kHz 8-bit mono output. The format is then set back to
        ' SAFT22kHz16BitMono and the voice to 0.
        ProgramFixture.UI(Sub() Main.cboFormat.SelectedIndex = 0)
        Press(Main.cboFormat)
        Assert.Equal(SpeechLib.SpeechAudioFormatType.SAFT8kHz8BitMono, ProgramFixture.UI(Function() Main.Voice.AudioOutputStream.Format.Type))
        ProgramFixture.UI(Sub() Main.cboFormat.SelectedIndex = Main.cboFormat.Items.IndexOf("SAFT22kHz16BitMono"))
        Press(Main.cboFormat)
        ProgramFixture.UI(Sub() Main.cboVoices.SelectedIndex = 0)
        Press(Main.cboVoices)
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedTextOnTheClipboardWhichOpensInANewTab()
        Dim Page As frmDocument
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        Page = PageLoaded(Story)
        ProgramFixture.UI(Sub()
                              ' The selected text is copied by bCopy. bClipboard then opens a new
                              ' tab whose title is that text.
                              Dim Range As MSHTML.IHTMLTxtRange = CType(Page.Doc.body, MSHTML.IHTMLBodyElement).createTextRange()
                              Range.findText("Fans filled the streets")
                              Range.select()
                          End Sub)
        Press(Main.bCopy)
        Press(Main.bClipboard)
        ProgramFixture.WaitFor(Function() Pages().Any(Function(Doc) Doc.DocStatus = "complete" AndAlso Doc.Title = "Fans filled the streets"))
        CloseAll()
        ' Clearing the clipboard keeps the copied text out of later tests.
        ProgramFixture.UI(Sub() Clipboard.Clear())
    End Sub

    <Fact>
    Public Sub CtrlEnterInTheAddressBarOpensTheNameAsADotComAddressAndInTheSearchBoxSearches()
        CloseAll()
        ProgramFixture.UI(Sub()
                              Main.lstAddress.ControlText = "mysite"
                              Main.cboSearchString.Text = "bees"
                          End Sub)
        Raise(Main.lstAddress.ComboBoxEx, "OnKeyUp", New KeyEventArgs(Keys.Enter Or Keys.Control))
        PageLoaded("www.mysite.com")
        Raise(Main.cboSearchString.ComboBoxEx, "OnKeyUp", New KeyEventArgs(Keys.Enter Or Keys.Control))
        PageLoaded("http://www.google.com/search?q=bees")
        CloseAll()
        ProgramFixture.UI(Sub()
                              Main.cboSearchString.Items.Remove("bees")
                              Main.cboSearchString2.Items.Remove("bees")
                          End Sub)
    End Sub

    <Fact>
    Public Sub TheInternetExplorerButtonOpensThePageFMBrowserReportsAndReadsIt()
        ' bIE reads the page address from FMBrowser.url in AppPath, opens it and starts reading
        ' it. The wait is allowed 30 seconds.
        Dim Url As String = Path.Combine(AppPath, "FMBrowser.url")
        CloseAll()
        File.WriteAllText(Url, Story)
        Try
            Press(Main.bIE)
            ProgramFixture.WaitFor(Function() Main.Reading() AndAlso Main.ReadWin.InitialURL = Story, 30)
        Finally
            File.Delete(Url)
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TheThemeChosenColoursTheRibbon()
        ' Theme index 1 gives the Black scheme and index 0 gives VistaGlass, so the test ends on
        ' the theme it started with.
        ProgramFixture.UI(Sub() Main.cboTheme.SelectedIndex = 1)
        Press(Main.cboTheme)
        Assert.Equal(DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black, ProgramFixture.UI(Function() Main.Ribbon.Office2007ColorTable))
        ProgramFixture.UI(Sub() Main.cboTheme.SelectedIndex = 0)
        Press(Main.cboTheme)
        Assert.Equal(DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.VistaGlass, ProgramFixture.UI(Function() Main.Ribbon.Office2007ColorTable))
    End Sub

    <Fact>
    Public Sub BackGoesToThePageBeforeAndStopKeepsThePageShown()
        Const Two As String = "http://www.feeds.example/stories/story2.htm"
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        Dim Page As frmDocument = PageLoaded(Story)
        ' NavigateTo reuses the same window, so bBack can return it to Story.
        ProgramFixture.UI(Sub() Page.NavigateTo(Two))
        ProgramFixture.WaitFor(Function() Page.DocURL = Two AndAlso Page.DocStatus = "complete")
        Press(Main.bBack)
        ProgramFixture.WaitFor(Function() Page.DocURL = Story AndAlso Page.DocStatus = "complete")
        ' Navigating and stopping in one call makes Stop act before story2 loads. After a second
        ' the window still shows Story.
        ProgramFixture.UI(Sub()
                              Page.NavigateTo(Two)
                              Press(Main.bStop)
                          End Sub)
        Threading.Thread.Sleep(1000)
        Assert.Equal(Story, Page.DocURL)
        CloseAll()
    End Sub

    <Fact>
    Public Sub CancelInTheWordTestBeforeAnyReadingReadsTheOpenPage()
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        PageLoaded(Story)
        ' Cancel in the "Test Word Pronunciation" box runs CancelException.
        Run("CancelException")
        ProgramFixture.WaitFor(Function() Main.Reading())
        CloseAll()
    End Sub

    <Fact>
    Public Sub CancelInTheOpenDialogOpensNothing()
        Dim Page As String = IO.Path.Combine(IO.Path.GetTempPath(), "chosen.htm")
        IO.File.WriteAllText(Page, "<html><body>Chosen before.</body></html>")
        CloseAll()
        ' The file chosen the time before.
        ProgramFixture.UI(Sub() Main.dlgBOpen.FileName = Page)
        Main.BeginInvoke(New Action(Sub() Press(Main.bOpen)))
        Dim Dialog As Func(Of Form) = Function() Window("What file do you want to open?")
        ProgramFixture.WaitFor(Function() Dialog() IsNot Nothing)
        ProgramFixture.UI(Sub() Dialog().CancelButton.PerformClick())
        ProgramFixture.WaitFor(Function() Dialog() Is Nothing)
        Assert.Empty(Pages())
        IO.File.Delete(Page)
    End Sub

End Class
