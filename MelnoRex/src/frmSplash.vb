' Shows a splash form that fills in the version and registration text, centres itself on the
' screen that holds frmMain and pins itself above other windows. On load it also connects
' uDataInter1, and when Receptors exceeds one it forwards the first command-line argument and then
' ends the whole process. A timer adds dots to the loading label until frmMain is asked to hide
' the splash, and clicking the image asks for that sooner.
Option Strict Off
Option Explicit On
Friend Class frmSplash
	Inherits System.Windows.Forms.Form

    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Const HWND_TOPMOST As Integer = -1
    Const SWP_NOSIZE As Integer = &H1
    Const SWP_NOMOVE As Integer = &H2
    Dim TickCount As Short

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Ans As String
        Dim sText As String
        Dim CurScreen As System.Windows.Forms.Screen
        Dim pt As Point

        lblCopyright.Text = "Version 5.2." & frmMain.Version & vbCrLf & "Copyright 2000-" & CStr(Year(Now)) & " by Alex Sample"
        System.Windows.Forms.Application.DoEvents()

        UserInfo = GetSetting("MelnoRex", "User", "Info")

        IsRegistered(Registered, Ans)
        If Registered Then lblFree.Text = "Full"
        CurScreen = Screen.FromControl(frmMain)
        ' Centres against the width and height of that screen's bounds, so a 1920-wide screen and
        ' a 400-wide form give X = 760.
        pt.X = CInt((CurScreen.Bounds.Width - Me.Size.Width) / 2)
        pt.Y = CInt((CurScreen.Bounds.Height - Me.Size.Height) / 2)
        Me.Location = pt
        'set new screen position
        If Not CurScreen.Primary And Screen.AllScreens.Length > 1 Then
            'If not primary screen and >1 monitors set, Set new screen
            Me.Left = Me.Left + Screen.PrimaryScreen.Bounds.Width
        End If

        ' The SWP_NOMOVE and SWP_NOSIZE flags make SetWindowPos ignore the 0, 0, 1, 1 position and
        ' size and change only the z-order.
        SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, 0, 0, 1, 1, SWP_NOMOVE Or SWP_NOSIZE)

        uDataInter1.Connect(1)
        If uDataInter1.Receptors > 1 Then
            If My.Application.CommandLineArgs.Count > 0 Then
                sText = My.Application.CommandLineArgs(0)
            Else
                sText = ""
            End If
            ' The match ignores case, so any argument containing "ReadWe" is sent as just "read".
            If InStr(1, sText, "readwe", CompareMethod.Text) > 0 Then sText = "read"
            ' Under Option Strict Off, a nonzero length counts as True, so empty text is not sent.
            If sText.Length Then
                uDataInter1.SendData(sText)
                Application.DoEvents()
            End If
            uDataInter1.Finish()
            End
        End If
    End Sub

    Private Sub imgSplash_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgSplash.Click
        frmMain.HideSplashScreen()
    End Sub

    Private Sub tmrLoading_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrLoading.Tick
        TickCount = TickCount + 1
        ' Ticks 1 to 19 each add a dot. From tick 20 on, every tick calls HideSplashScreen.
        If TickCount < 20 Then
            Me.lblLoading.Text = Me.lblLoading.Text & "."
        Else
            frmMain.HideSplashScreen()
        End If
    End Sub

End Class
