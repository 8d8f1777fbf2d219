Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class ScriptTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main
    Private Const Story As String = "http://www.feeds.example/stories/story1.htm"
    Private Const Home As String = "http://www.headlines.example/home.htm"
    Private Const Feed As String = "http://www.feeds.example/rss/topstories.xml"

    <Fact>
    Public Sub OpenAddfeedtobookshelfAndReadbookshelfRunAndOtherLinesArePassedOver()
        ' Closing every page and emptying the bookshelf first means the single page and the three
        ' titles checked below can only come from this script.
        CloseAll()
        ProgramFixture.UI(Sub() Main.tvBookshelf.Nodes.Clear())
        ' The three commands are joined with vbCrLf into one script; the first is not a known
        ' command, and the rest still have to run after it.
        ProgramFixture.UI(Sub() Main.ExecScript("frobnicate now" & vbCrLf & "open " & Home & vbCrLf & "addfeedtobookshelf " & Feed))
        PageLoaded(Home)
        ' Only the open line makes a page window, so exactly one is open.
        Assert.Single(Pages())
        ' The bookshelf rows are the feed's item titles, in the feed's order.
        Assert.Equal({"City opens new library", "Rain expected this weekend", "Local team wins final"},
                     ProgramFixture.UI(Function() Main.tvBookshelf.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Text).ToArray()))

        ' ReadBookshelf reads only for a user who has given the program their details.
        UserInfo = "test"
        ' Index 0 picks the first bookshelf row, so the reading window should start at the story
        ' that row links to.
        ProgramFixture.UI(Sub() Main.ExecScript("readbookshelf 0"))
        ProgramFixture.WaitFor(Function() Main.Reading() AndAlso Main.ReadWin.InitialURL = Story)
        ' The blank user details, the empty and saved bookshelf, and the bClear press put things
        ' back for the tests that come after.
        UserInfo = ""
        CloseAll()
        ProgramFixture.UI(Sub() Main.tvBookshelf.Nodes.Clear())
        ProgramFixture.UI(Sub() Main.SaveBookshelf())
        Press(Main.bClear)
    End Sub

    <Fact>
    Public Sub LearnnextwordAndStartreadingWorkOnTheOpenPage()
        CloseAll()
        ProgramFixture.UI(Sub() Main.CreateNewDocument(Story, True))
        PageLoaded(Story)
        ProgramFixture.UI(Sub() Main.ExecScript("learnnextword"))
        ' learnnextword takes the first word of the open page.
        Assert.Equal("City", Main.TrainWord)
        ProgramFixture.UI(Sub() Main.EnableAgentCommands(False))
        ProgramFixture.UI(Sub() Main.ExecScript("startreading"))
        ProgramFixture.WaitFor(Function() Main.Reading())
        CloseAll()
    End Sub

    <Fact>
    Public Sub ThePhonicsPageHasTheWordsSoundsAndItsTitleRunsClosephonics()
        Dim Spoken As New StringWriter
        Dim Output As TextWriter = Console.Out
        ' Speech is seen by the test as text written to Console.Out; Synchronized lets writes from
        ' any thread go into the one StringWriter.
        Console.SetOut(TextWriter.Synchronized(Spoken))
        Try
            ' Phonics starts while something is being said.
            ProgramFixture.UI(Sub() Main.Say("Let us hear the sounds of a word one by one and then build the word from them.", 0))
            ' LearnWord is only called once that sentence has started to come out.
            ProgramFixture.WaitFor(Function() Spoken.ToString.Contains("Let us"))
            Run("LearnWord", "cat", "")
            ProgramFixture.WaitFor(Function() Spoken.ToString.Contains("the word cat?"))
        Finally
            ' The console is given back in Finally, so a timeout does not leave later tests
            ' writing into Spoken.
            Console.SetOut(Output)
        End Try
        Assert.Contains("cat contains 3 sounds.", Spoken.ToString)
        Dim Page As String = File.ReadAllText(Path.Combine(AppPath, "phonicsx.htm"))
        Assert.Contains("<h2>cat</h2>", Page)
        Assert.Contains("lstPhonemes3", Page)
        Assert.Contains("are cat.", Page)
        ProgramFixture.WaitFor(Function() Main.wbPhonics.Document IsNot Nothing AndAlso Main.wbPhonics.LocationName = "melnorex phonics")
        ' The flag is set by hand so the next step can show that the closephonics title clears it.
        Main.WasReadingBeforePhonics = True
        ProgramFixture.UI(Sub() Main.wbPhonics.Document.title = "MelnoRexPhonics closephonics")
        Assert.False(Main.WasReadingBeforePhonics)
        Assert.Equal("MelnoRex Phonics", ProgramFixture.UI(Function() Main.wbPhonics.LocationName))
        ' The word is put on the page as text.
        Run("LearnWord", "AT&T", "")
        Assert.Contains("<h2>AT&amp;T</h2>", File.ReadAllText(Path.Combine(AppPath, "phonicsx.htm")))
        File.Delete(Path.Combine(AppPath, "phonicsx.htm"))
    End Sub

    <Fact>
    Public Sub AMissingScriptFileOrAnEmptyClipboardOpensNothing()
        CloseAll()
        ' Both a full path and a bare name that do not exist are tried.
        ProgramFixture.UI(Sub() Main.ExecScriptFile(Path.Combine(AppPath, "nosuch.fmr")))
        ProgramFixture.UI(Sub() Main.ExecScriptFile("nosuch"))
        ProgramFixture.UI(Sub() Clipboard.Clear())
        Press(Main.bClipboard)
        ' The pause gives any page the clipboard press might open time to appear before the check.
        Threading.Thread.Sleep(500)
        Assert.Empty(Pages())
    End Sub

End Class
