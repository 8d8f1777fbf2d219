Imports System.IO
Imports System.Threading
Imports MelnoRex

''' <summary>
''' Runs MelnoRex once for all its tests, as its start command does: the stand-in server of the
''' product's sites answers through the proxy setting, and frmMain is shown on a thread of its own
''' that pumps its messages. Tests act on the program through UI and wait with WaitFor.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Shared Main As frmMain
    Private ReadOnly Server As Process

    Public Sub New()
        Dim Root As String = Path.GetDirectoryName(GetType(ProgramFixture).Assembly.Location)
        Do Until File.Exists(Path.Combine(Root, "MelnoRex.sln"))
            Root = Path.GetDirectoryName(Root)
        Loop
        Dim WebServer As String = Directory.GetFiles(Path.Combine(Root, "stubs", "WebServer", "bin"), "WebServer.exe", SearchOption.AllDirectories)(0)
        Dim Start As New ProcessStartInfo("mono", """" & WebServer & """ 0 """ & Path.Combine(Root, "stubs", "www") & """")
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Server = Process.Start(Start)
        Dim Port As String = Server.StandardOutput.ReadLine().Split(":"c)(1)
        Dim Drain As New Thread(Sub() Server.StandardOutput.ReadToEnd())
        Drain.IsBackground = True
        Drain.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & Port)

        ' The start fetches the default text files that are not in the program's folder yet.
        Dim Folder As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        For Each Name As String In Split("abbreviations.txt|blocked.txt|common.txt|dictionary.txt|lookup2.txt|range.txt|rss.txt|TypedURLs.txt|url.txt|NoFavIcon.txt", "|")
            File.Delete(Path.Combine(Folder, Name))
        Next

        Dim Shown As New ManualResetEvent(False)
        Dim UIThread As New Thread(Sub()
                                       Main = MelnoRex.My.MyProject.Forms.frmMain
                                       Main.Show()
                                       Shown.Set()
                                       Application.Run()
                                   End Sub)
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.IsBackground = True
        UIThread.Start()
        Shown.WaitOne()
        WaitFor(Function() Not Main.Loading)
    End Sub

    Public Shared Function UI(Of T)(ByVal Work As Func(Of T)) As T
        Return CType(Main.Invoke(Work), T)
    End Function

    Public Shared Sub UI(ByVal Work As Action)
        Main.Invoke(Work)
    End Sub

    ''' <summary>Waits, while the program runs, until Condition holds on its thread, looking every Poll ms.</summary>
    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20, Optional ByVal Poll As Integer = 50)
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until UI(Condition)
            If Now > Until Then Throw New TimeoutException("The program did not get there in " & Seconds & " seconds.")
            Thread.Sleep(Poll)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UI(Sub()
               Main.uDataInter1.Finish()
               Application.ExitThread()
           End Sub)
        Server.Kill()
    End Sub

End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
