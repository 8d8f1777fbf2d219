<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.wb = New AxSHDocVw.AxWebBrowser
        Me.tmrDoc = New System.Windows.Forms.Timer(Me.components)
        CType(Me.wb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wb
        '
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.Location = New System.Drawing.Point(0, 0)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(600, 400)
        Me.wb.TabIndex = 0
        '
        'tmrDoc
        '
        Me.tmrDoc.Interval = 1000
        '
        'frmDocument
        '
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.wb)
        Me.Name = "frmDocument"
        Me.Text = "New Page"
        CType(Me.wb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents wb As AxSHDocVw.AxWebBrowser
    Public WithEvents tmrDoc As System.Windows.Forms.Timer
End Class
