Imports System.Reflection
Imports MelnoRex

''' <summary>
''' What a user does to the running program, on its thread: clicks a ribbon item, raises a control's
''' event, or calls a member of frmMain that a button's dialog would reach. Also closes what a test
''' opened.
''' </summary>
Friend Module UserActions

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Clicks a ribbon item: its Click runs the handlers joined to it.</summary>
    Public Sub Press(ByVal Item As DevComponents.DotNetBar.BaseItem)
        ProgramFixture.UI(Sub() GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Any).Invoke(Item, Nothing))
    End Sub

    ''' <summary>Raises a control's event through its On... method, e.g. Raise(tree, "OnDoubleClick", EventArgs.Empty).</summary>
    Public Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        ProgramFixture.UI(Sub() Target.GetType().GetMethod(Method, Any).Invoke(Target, New Object() {e}))
    End Sub

    ''' <summary>Calls a member of frmMain by name, private ones too.</summary>
    Public Sub Run(ByVal Name As String, ByVal ParamArray Arguments() As Object)
        ProgramFixture.UI(Sub() GetType(frmMain).GetMethod(Name, Any).Invoke(ProgramFixture.Main, Arguments))
    End Sub

    ''' <summary>The page windows open now.</summary>
    Public Function Pages() As frmDocument()
        Return ProgramFixture.UI(Function() ProgramFixture.Main.MdiChildren.OfType(Of frmDocument).ToArray())
    End Function

    ''' <summary>Waits for a window whose InitialURL is URL to have loaded, and returns it.</summary>
    Public Function PageLoaded(ByVal URL As String) As frmDocument
        ProgramFixture.WaitFor(Function() Pages().Any(Function(Doc) Doc.InitialURL = URL AndAlso Doc.DocStatus = "complete"))
        Return Pages().First(Function(Doc) Doc.InitialURL = URL)
    End Function

    ''' <summary>The controls a page window shows, at every depth.</summary>
    Public Function Shown(Of T As Control)(ByVal Parent As Control) As List(Of T)
        Dim Found As New List(Of T)
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T Then Found.Add(CType(Child, T))
            Found.AddRange(Shown(Of T)(Child))
        Next
        Return Found
    End Function

    Private Declare Function XOpenDisplay Lib "libX11" (ByVal Name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal Display As IntPtr) As Integer
    Private Declare Function XTestFakeMotionEvent Lib "libXtst.so.6" (ByVal Display As IntPtr, ByVal Screen As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Delay As ULong) As Integer
    Private Declare Function XTestFakeButtonEvent Lib "libXtst.so.6" (ByVal Display As IntPtr, ByVal Button As UInteger, ByVal Press As Boolean, ByVal Delay As ULong) As Integer

    ''' <summary>Drags with the mouse on the program's X display: presses at From, moves 10 pixels (a drag starts), lets go at To.</summary>
    Public Sub Drag(ByVal From As Drawing.Point, ByVal [To] As Drawing.Point)
        Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
        XTestFakeMotionEvent(Display, -1, From.X, From.Y, 0)
        XTestFakeButtonEvent(Display, 1, True, 100)
        XTestFakeMotionEvent(Display, -1, From.X + 10, From.Y, 100)
        XTestFakeMotionEvent(Display, -1, [To].X, [To].Y, 300)
        XTestFakeButtonEvent(Display, 1, False, 300)
        XCloseDisplay(Display)
    End Sub

    ''' <summary>The open window titled Title (a dialog, a message box), or Nothing; on the program's thread.</summary>
    Public Function Window(ByVal Title As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Text = Title)
    End Function

    ''' <summary>Stops reading and closes every page window.</summary>
    Public Sub CloseAll()
        ProgramFixture.UI(Sub()
                              If ProgramFixture.Main.Reading() Then ProgramFixture.Main.StopReading("test")
                              For Each Doc As frmDocument In Pages()
                                  Doc.Close()
                              Next
                          End Sub)
        ProgramFixture.WaitFor(Function() Pages().Length = 0)
    End Sub

End Module
