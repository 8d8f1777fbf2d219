Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class StartTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main

    <Fact>
    Public Sub TheStartFetchesTheDefaultFilesAndLoadsWhatTheProgramReads()
        ' Loading is False once the start has finished.
        Assert.False(ProgramFixture.UI(Function() Main.Loading))
        Assert.Equal(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), AppPath)
        For Each Name As String In {"abbreviations.txt", "common.txt", "dictionary.txt", "rss.txt", "url.txt"}
            ' The file name is passed as the message, so a failure names the file that is missing.
            Assert.True(File.Exists(Path.Combine(AppPath, Name)), Name)
        Next
        Assert.Contains("|Mr.|", Abbreviations)
        Assert.True(Main.IsCommon("because"))
        Assert.Contains("topstories.xml", SubscribedFeeds)
        Assert.Contains("<rss version=", RealRSS)
        Assert.Equal("kernel", ProgramFixture.UI(Function() Main.LookupException("colonel")))
        ' The voice list holds four entries.
        Assert.Equal(4, ProgramFixture.UI(Function() Main.cboVoices.Items.Count))
    End Sub

    <Fact>
    Public Sub ASecondStartHandsItsArgumentToTheFirstAndEnds()
        Const Story As String = "http://www.feeds.example/stories/story1.htm"
        ' The second copy gets one argument, the quoted text made of a word and Story separated by
        ' a space.
        Dim Second As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ ""firefox " & Story & """")
        Second.UseShellExecute = False
        Using Copy As Process = Process.Start(Second)
            ' The copy has to end by itself within 60000 ms, after which the already running
            ' program opens Story.
            Assert.True(Copy.WaitForExit(60000))
        End Using
        ProgramFixture.WaitFor(Function() Main.MdiChildren.OfType(Of frmDocument).Any(Function(Doc) Doc.DocURL = Story))
    End Sub

    <Fact>
    Public Sub AStoredCodeThatDoesNotFitThisVolumeIsResetAndTheProgramSaysFree()
        SaveSetting("MelnoRex", "Install", "Series", Encrypt("1", "land"))
        Dim Registered As Boolean
        Dim Message As String = ""
        IsRegistered(Registered, Message)
        Assert.False(Registered)
        Assert.Equal("0", GetSetting("MelnoRex", "Install", "Series", "0"))
        Assert.Equal("MelnoRex Free Version" & vbCrLf, Message)
    End Sub

    <Fact>
    Public Sub TheUpdateListIsFetchedAndWhatIsNewerOnTheServerIsDownloaded()
        Dim Dictionary As String = Path.Combine(AppPath, "dictionary.txt")
        File.Delete(Path.Combine(AppPath, "setup3.txt"))
        ' Backdating the dictionary makes the server's copy newer; the wait passes once its write
        ' time has moved past 2000.
        File.SetLastWriteTime(Dictionary, #1/1/1999#)
        Run("SetupFiles")
        ProgramFixture.WaitFor(Function() File.GetLastWriteTime(Dictionary) > #1/1/2000#)
        Assert.True(File.Exists(Path.Combine(AppPath, "setup3.txt")))
    End Sub

    <Fact>
    Public Sub TheFirstStartRunsTheScriptItIsGiven()
        Dim Home As String = Path.Combine(Path.GetTempPath(), "MelnoRexFirst")
        Dim Script As String = Path.Combine(Home, "read.fmr")
        Dim Said As String = ""
        Directory.CreateDirectory(Home)
        File.WriteAllText(Script, "open http://www.feeds.example/stories/story1.htm" & vbCrLf & "startreading")
        ' Apart from the running copy: its own settings and channel folder.
        Dim First As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ """ & Script & """")
        First.UseShellExecute = False
        First.RedirectStandardOutput = True
        First.EnvironmentVariables("HOME") = Home
        First.EnvironmentVariables("TMPDIR") = Home
        Using Copy As Process = Process.Start(First)
            ' Each line the copy writes is appended to Said, so the wait can look for text from
            ' the story being read aloud.
            AddHandler Copy.OutputDataReceived, Sub(Sender, e) Said &= e.Data & vbLf
            Copy.BeginOutputReadLine()
            Try
                ProgramFixture.WaitFor(Function() Said.Contains("The city opened its new public library"), 60)
            Finally
                ' The copy is killed and waited for in Finally, so it ends even after a timeout
                ' and Home can be deleted.
                Copy.Kill()
                Copy.WaitForExit()
                Directory.Delete(Home, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheUsersPageIsLoadedAtItsOwnAddress()
        ' The timer's tick is called directly, with Main as its sender.
        Run("tmrUsers_Tick", Main, EventArgs.Empty)
        ProgramFixture.WaitFor(Function() Main.wbUsers.LocationURL = "http://www.product.example/users")
    End Sub

    <Fact>
    Public Sub TheRegistrationPageRefusesACodeThatIsNotAKeyAndTheProgramStaysFree()
        CloseAll()
        Press(Main.bRegister)
        Dim Page As frmDocument = PageLoaded(AppPath & "\register.htm")
        ProgramFixture.UI(Sub()
                              ' The first TextBox found at any depth under the page's browser gets
                              ' the code, and then the browser is sent to MelnoRexRegister.
                              Shown(Of TextBox)(Page.wb)(0).Text = "not a key"
                              Page.wb.Navigate("MelnoRexRegister")
                          End Sub)
        ProgramFixture.WaitFor(Function() Window("Registration") IsNot Nothing)
        Dim Box As Form = ProgramFixture.UI(Function() Window("Registration"))
        ' A message, not the box that asks for the registered user's name.
        Assert.Empty(ProgramFixture.UI(Function() Shown(Of TextBox)(Box)))
        ProgramFixture.UI(Sub() Box.Close())
        ' A code that is not a key leaves Registered False and the stored Series at "0".
        Assert.False(Registered)
        Assert.Equal("0", GetSetting("MelnoRex", "Install", "Series", "0"))
        CloseAll()
    End Sub

    <Fact>
    Public Sub PauseAndBossSentWithNoPageOpenDoNothing()
        ' The window state is kept here and put back at the end, in case either message changes
        ' it.
        Dim State As FormWindowState = ProgramFixture.UI(Function() Main.WindowState)
        CloseAll()
        ' Each message arrives as a DataReceived event whose data is the command word, with
        ' Nothing as its sender.
        Run("uDataInter1_DataReceived", Nothing, New AxDataInter.__uDataInter_DataReceivedEvent("pause"))
        Run("uDataInter1_DataReceived", Nothing, New AxDataInter.__uDataInter_DataReceivedEvent("boss"))
        Assert.Empty(Pages())
        ProgramFixture.UI(Sub() Main.WindowState = State)
    End Sub

End Class
