Imports System.IO
Imports MelnoRex

<Collection("Program")>
Public Class StartTests

    Private ReadOnly Main As frmMain = ProgramFixture.Main

    <Fact>
    Public Sub TheStartFetchesTheDefaultFilesAndLoadsWhatTheProgramReads()
        Assert.False(ProgramFixture.UI(Function() Main.Loading))
        Assert.Equal(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), AppPath)
        For Each Name As String In {"abbreviations.txt", "common.txt", "dictionary.txt", "rss.txt", "url.txt"}
            Assert.True(File.Exists(Path.Combine(AppPath, Name)), Name)
        Next
        Assert.Contains("|Mr.|", Abbreviations)
        Assert.True(Main.IsCommon("because"))
        Assert.Contains("topstories.xml", SubscribedFeeds)
        Assert.Contains("<rss version=", RealRSS)
        Assert.Equal("kernel", ProgramFixture.UI(Function() Main.LookupException("colonel")))
        Assert.Equal(4, ProgramFixture.UI(Function() Main.cboVoices.Items.Count))
    End Sub

    <Fact>
    Public Sub ASecondStartHandsItsArgumentToTheFirstAndEnds()
        Const Story As String = "http://www.feeds.example/stories/story1.htm"
        Dim Second As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ ""firefox " & Story & """")
        Second.UseShellExecute = False
        Using Copy As Process = Process.Start(Second)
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
    Public Sub PauseAndBossSentWithNoPageOpenDoNothing()
        Dim State As FormWindowState = ProgramFixture.UI(Function() Main.WindowState)
        CloseAll()
        Run("uDataInter1_DataReceived", Nothing, New AxDataInter.__uDataInter_DataReceivedEvent("pause"))
        Run("uDataInter1_DataReceived", Nothing, New AxDataInter.__uDataInter_DataReceivedEvent("boss"))
        Assert.Empty(Pages())
        ProgramFixture.UI(Sub() Main.WindowState = State)
    End Sub

End Class
