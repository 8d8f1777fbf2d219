' Adds two timers and a save and an open file dialog to the main ribbon form as public fields that
' other code can reach.
Imports System.threading
Imports System.io
Imports System.Security
Imports System.IO.Ports
Imports System.Security.Cryptography



Imports Microsoft.Win32

Imports SHDocVw
Imports mshtml


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' WithEvents lets Handles clauses in frmMain attach to these fields' events.
    ''' </summary>
    Public WithEvents tmrAd As System.Windows.Forms.Timer
    Public WithEvents dlgBSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents dlgBOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents tmrUsers As System.Windows.Forms.Timer

End Class
