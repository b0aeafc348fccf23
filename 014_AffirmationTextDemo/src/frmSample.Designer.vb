<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSample
	Inherits System.Windows.Forms.Form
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
			AxesCapture1.Dispose()
			AxPad1.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents optLarge As System.Windows.Forms.RadioButton
	Public WithEvents optSmall As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents txtDisplayText As System.Windows.Forms.TextBox
	Public WithEvents cmdStart As System.Windows.Forms.Button
	Public WithEvents lblFontSize As System.Windows.Forms.Label
	Public WithEvents lblSignature As System.Windows.Forms.Label
	Public WithEvents lblText As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSample))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.Panel
        Me.optLarge = New System.Windows.Forms.RadioButton
        Me.optSmall = New System.Windows.Forms.RadioButton
        Me.txtDisplayText = New System.Windows.Forms.TextBox
        Me.cmdStart = New System.Windows.Forms.Button
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.lblSignature = New System.Windows.Forms.Label
        Me.lblText = New System.Windows.Forms.Label
        Me.Pad1 = New AxEPADINKCTRLLib.AxPad
        Me.esCapture1 = New AxeSign3.AxesCapture
        Me.AxesCapture1 = New AxeSign3.AxesCapture
        Me.AxPad1 = New AxEPADINKCTRLLib.AxPad
        Me.Frame1.SuspendLayout()
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxesCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxPad1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optLarge)
        Me.Frame1.Controls.Add(Me.optSmall)
        Me.Frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(96, 256)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(149, 17)
        Me.Frame1.TabIndex = 6
        '
        'optLarge
        '
        Me.optLarge.BackColor = System.Drawing.SystemColors.Control
        Me.optLarge.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLarge.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLarge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLarge.Location = New System.Drawing.Point(72, 0)
        Me.optLarge.Name = "optLarge"
        Me.optLarge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLarge.Size = New System.Drawing.Size(57, 17)
        Me.optLarge.TabIndex = 8
        Me.optLarge.TabStop = True
        Me.optLarge.Text = "Large"
        Me.optLarge.UseVisualStyleBackColor = False
        '
        'optSmall
        '
        Me.optSmall.BackColor = System.Drawing.SystemColors.Control
        Me.optSmall.Checked = True
        Me.optSmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSmall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSmall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSmall.Location = New System.Drawing.Point(0, 0)
        Me.optSmall.Name = "optSmall"
        Me.optSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSmall.Size = New System.Drawing.Size(57, 17)
        Me.optSmall.TabIndex = 7
        Me.optSmall.TabStop = True
        Me.optSmall.Text = "Small"
        Me.optSmall.UseVisualStyleBackColor = False
        '
        'txtDisplayText
        '
        Me.txtDisplayText.AcceptsReturn = True
        Me.txtDisplayText.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplayText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisplayText.Enabled = False
        Me.txtDisplayText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisplayText.Location = New System.Drawing.Point(16, 48)
        Me.txtDisplayText.MaxLength = 0
        Me.txtDisplayText.Multiline = True
        Me.txtDisplayText.Name = "txtDisplayText"
        Me.txtDisplayText.ReadOnly = True
        Me.txtDisplayText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplayText.Size = New System.Drawing.Size(617, 193)
        Me.txtDisplayText.TabIndex = 3
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(472, 320)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(156, 25)
        Me.cmdStart.TabIndex = 1
        Me.cmdStart.Text = "&Start the Demo"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'lblFontSize
        '
        Me.lblFontSize.BackColor = System.Drawing.SystemColors.Control
        Me.lblFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFontSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFontSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFontSize.Location = New System.Drawing.Point(24, 256)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFontSize.Size = New System.Drawing.Size(57, 17)
        Me.lblFontSize.TabIndex = 5
        Me.lblFontSize.Text = "Font Size:"
        '
        'lblSignature
        '
        Me.lblSignature.BackColor = System.Drawing.SystemColors.Control
        Me.lblSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSignature.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSignature.Location = New System.Drawing.Point(24, 320)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSignature.Size = New System.Drawing.Size(65, 17)
        Me.lblSignature.TabIndex = 4
        Me.lblSignature.Text = "Signature :"
        '
        'lblText
        '
        Me.lblText.BackColor = System.Drawing.SystemColors.Control
        Me.lblText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblText.Location = New System.Drawing.Point(16, 16)
        Me.lblText.Name = "lblText"
        Me.lblText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblText.Size = New System.Drawing.Size(177, 17)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "Text to Display on ePad Ink device:"
        '
        'Pad1
        '
        Me.Pad1.Enabled = True
        Me.Pad1.Location = New System.Drawing.Point(367, 276)
        Me.Pad1.Name = "Pad1"
        Me.Pad1.OcxState = CType(resources.GetObject("Pad1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Pad1.Size = New System.Drawing.Size(40, 40)
        Me.Pad1.TabIndex = 7
        Me.Pad1.Visible = False
        '
        'esCapture1
        '
        Me.esCapture1.Enabled = True
        Me.esCapture1.Location = New System.Drawing.Point(96, 302)
        Me.esCapture1.Name = "esCapture1"
        Me.esCapture1.OcxState = CType(resources.GetObject("esCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.esCapture1.Size = New System.Drawing.Size(161, 73)
        Me.esCapture1.TabIndex = 8
        '
        'AxesCapture1
        '
        Me.AxesCapture1.Enabled = True
        Me.AxesCapture1.Location = New System.Drawing.Point(96, 320)
        Me.AxesCapture1.Name = "AxesCapture1"
        Me.AxesCapture1.OcxState = CType(resources.GetObject("AxesCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxesCapture1.Size = New System.Drawing.Size(140, 55)
        Me.AxesCapture1.TabIndex = 8
        '
        'AxPad1
        '
        Me.AxPad1.Enabled = True
        Me.AxPad1.Location = New System.Drawing.Point(367, 276)
        Me.AxPad1.Name = "AxPad1"
        Me.AxPad1.OcxState = CType(resources.GetObject("AxPad1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxPad1.Size = New System.Drawing.Size(40, 40)
        Me.AxPad1.TabIndex = 7
        '
        'frmSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(656, 412)
        Me.Controls.Add(Me.esCapture1)
        Me.Controls.Add(Me.Pad1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txtDisplayText)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblFontSize)
        Me.Controls.Add(Me.lblSignature)
        Me.Controls.Add(Me.lblText)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSample"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ePadInk SDK - Affirmation Text Demo"
        Me.Frame1.ResumeLayout(False)
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxesCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxPad1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents Pad1 As AxEPADINKCTRLLib.AxPad
    Friend WithEvents esCapture1 As AxeSign3.AxesCapture
    Friend WithEvents AxesCapture1 As AxeSign3.AxesCapture
    Friend WithEvents AxPad1 As AxEPADINKCTRLLib.AxPad
#End Region
End Class
