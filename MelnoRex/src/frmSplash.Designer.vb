Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplash
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblVBA As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
    Public WithEvents lblLoading As System.Windows.Forms.Label
    Public WithEvents imgSplash As System.Windows.Forms.Panel
    Public WithEvents tmrLoading As System.Windows.Forms.Timer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgSplash = New System.Windows.Forms.Panel
        Me.uDataInter1 = New AxDataInter.AxuDataInter
        Me.lblVBA = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblLoading = New System.Windows.Forms.Label
        Me.tmrLoading = New System.Windows.Forms.Timer(Me.components)
        Me.lblFree = New System.Windows.Forms.Label
        Me.imgSplash.SuspendLayout()
        CType(Me.uDataInter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgSplash
        '
        Me.imgSplash.BackColor = System.Drawing.SystemColors.Window
        Me.imgSplash.BackgroundImage = CType(resources.GetObject("imgSplash.BackgroundImage"), System.Drawing.Image)
        Me.imgSplash.Controls.Add(Me.lblFree)
        Me.imgSplash.Controls.Add(Me.uDataInter1)
        Me.imgSplash.Controls.Add(Me.lblVBA)
        Me.imgSplash.Controls.Add(Me.lblCopyright)
        Me.imgSplash.Controls.Add(Me.lblLoading)
        Me.imgSplash.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgSplash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imgSplash.ForeColor = System.Drawing.SystemColors.WindowText
        Me.imgSplash.Location = New System.Drawing.Point(0, 0)
        Me.imgSplash.Name = "imgSplash"
        Me.imgSplash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.imgSplash.Size = New System.Drawing.Size(397, 248)
        Me.imgSplash.TabIndex = 0
        Me.imgSplash.TabStop = True
        '
        'uDataInter1
        '
        Me.uDataInter1.Enabled = True
        Me.uDataInter1.Location = New System.Drawing.Point(351, 12)
        Me.uDataInter1.Name = "uDataInter1"
        Me.uDataInter1.OcxState = CType(resources.GetObject("uDataInter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.uDataInter1.Size = New System.Drawing.Size(33, 33)
        Me.uDataInter1.TabIndex = 9
        '
        'lblVBA
        '
        Me.lblVBA.BackColor = System.Drawing.Color.Transparent
        Me.lblVBA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVBA.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVBA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVBA.Location = New System.Drawing.Point(152, 176)
        Me.lblVBA.Name = "lblVBA"
        Me.lblVBA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVBA.Size = New System.Drawing.Size(230, 44)
        Me.lblVBA.TabIndex = 7
        Me.lblVBA.Text = "This product includes software developed by www.info-zip.com and vbAccelerator (h" & _
            "ttp://vbacellerator.com)."
        Me.lblVBA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(181, 145)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(212, 16)
        Me.lblCopyright.TabIndex = 2
        Me.lblCopyright.Text = "Copyright 2000 - xxx by Alex Sample"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        Me.lblLoading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoading.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoading.Location = New System.Drawing.Point(8, 4)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoading.Size = New System.Drawing.Size(77, 19)
        Me.lblLoading.TabIndex = 1
        Me.lblLoading.Text = "Loading..."
        '
        'tmrLoading
        '
        Me.tmrLoading.Enabled = True
        Me.tmrLoading.Interval = 1000
        '
        'lblFree
        '
        Me.lblFree.AutoSize = True
        Me.lblFree.BackColor = System.Drawing.Color.Transparent
        Me.lblFree.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFree.Font = New System.Drawing.Font("Times New Roman", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFree.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFree.Location = New System.Drawing.Point(338, 110)
        Me.lblFree.Name = "lblFree"
        Me.lblFree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFree.Size = New System.Drawing.Size(46, 22)
        Me.lblFree.TabIndex = 10
        Me.lblFree.Text = "Free"
        Me.lblFree.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(396, 248)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgSplash)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(17, 94)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.imgSplash.ResumeLayout(False)
        Me.imgSplash.PerformLayout()
        CType(Me.uDataInter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents uDataInter1 As AxDataInter.AxuDataInter
    Public WithEvents lblFree As System.Windows.Forms.Label
#End Region
End Class
