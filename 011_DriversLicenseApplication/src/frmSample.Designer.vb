<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSample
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
	Public WithEvents cmdGetSignData As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents txtHashData As System.Windows.Forms.TextBox
	Public WithEvents cmdVerifyDocument As System.Windows.Forms.Button
	Public WithEvents cmdSet As System.Windows.Forms.Button
	Public WithEvents _txtSignDet_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtSignDet_7 As System.Windows.Forms.TextBox
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents optNo1 As System.Windows.Forms.RadioButton
	Public WithEvents optYes1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents picDate1 As System.Windows.Forms.PictureBox
	Public WithEvents optYes4 As System.Windows.Forms.RadioButton
	Public WithEvents optNo4 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents optNo3 As System.Windows.Forms.RadioButton
	Public WithEvents optYes3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents optYes2 As System.Windows.Forms.RadioButton
	Public WithEvents optNo2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents picDate2 As System.Windows.Forms.PictureBox
    Public WithEvents esCapture1 As AxeSign3.AxesCapture
    Public WithEvents shpCur As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Pad1 As AxEPADINKCTRLLib.AxPad
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtSignDet As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSample))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.cmdGetSignData = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.txtHashData = New System.Windows.Forms.TextBox()
        Me.cmdVerifyDocument = New System.Windows.Forms.Button()
        Me.cmdSet = New System.Windows.Forms.Button()
        Me._txtSignDet_0 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_1 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_2 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_3 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_4 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_5 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_6 = New System.Windows.Forms.TextBox()
        Me._txtSignDet_7 = New System.Windows.Forms.TextBox()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.optNo1 = New System.Windows.Forms.RadioButton()
        Me.optYes1 = New System.Windows.Forms.RadioButton()
        Me.picDate1 = New System.Windows.Forms.PictureBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.optYes4 = New System.Windows.Forms.RadioButton()
        Me.optNo4 = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.optNo3 = New System.Windows.Forms.RadioButton()
        Me.optYes3 = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.optYes2 = New System.Windows.Forms.RadioButton()
        Me.optNo2 = New System.Windows.Forms.RadioButton()
        Me.picDate2 = New System.Windows.Forms.PictureBox()
        Me.esCapture1 = New AxeSign3.AxesCapture()
        Me.shpCur = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Pad1 = New AxEPADINKCTRLLib.AxPad()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtSignDet = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        CType(Me.picDate1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.picDate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSignDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmdGetSignData)
        Me.Frame6.Controls.Add(Me.cmdReset)
        Me.Frame6.Controls.Add(Me.txtHashData)
        Me.Frame6.Controls.Add(Me.cmdVerifyDocument)
        Me.Frame6.Controls.Add(Me.cmdSet)
        Me.Frame6.Controls.Add(Me._txtSignDet_0)
        Me.Frame6.Controls.Add(Me._txtSignDet_1)
        Me.Frame6.Controls.Add(Me._txtSignDet_2)
        Me.Frame6.Controls.Add(Me._txtSignDet_3)
        Me.Frame6.Controls.Add(Me._txtSignDet_4)
        Me.Frame6.Controls.Add(Me._txtSignDet_5)
        Me.Frame6.Controls.Add(Me._txtSignDet_6)
        Me.Frame6.Controls.Add(Me._txtSignDet_7)
        Me.Frame6.Controls.Add(Me.Line2)
        Me.Frame6.Controls.Add(Me.Line1)
        Me.Frame6.Controls.Add(Me.Label9)
        Me.Frame6.Controls.Add(Me._Label1_9)
        Me.Frame6.Controls.Add(Me._Label1_1)
        Me.Frame6.Controls.Add(Me._Label1_2)
        Me.Frame6.Controls.Add(Me._Label1_3)
        Me.Frame6.Controls.Add(Me._Label1_4)
        Me.Frame6.Controls.Add(Me._Label1_5)
        Me.Frame6.Controls.Add(Me._Label1_6)
        Me.Frame6.Controls.Add(Me._Label1_8)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(0, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(225, 505)
        Me.Frame6.TabIndex = 32
        Me.Frame6.TabStop = False
        '
        'cmdGetSignData
        '
        Me.cmdGetSignData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetSignData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetSignData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetSignData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetSignData.Location = New System.Drawing.Point(56, 416)
        Me.cmdGetSignData.Name = "cmdGetSignData"
        Me.cmdGetSignData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetSignData.Size = New System.Drawing.Size(121, 31)
        Me.cmdGetSignData.TabIndex = 46
        Me.cmdGetSignData.Text = "&Get Sign Data"
        Me.cmdGetSignData.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(56, 456)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(121, 33)
        Me.cmdReset.TabIndex = 45
        Me.cmdReset.Text = "&Reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'txtHashData
        '
        Me.txtHashData.AcceptsReturn = True
        Me.txtHashData.BackColor = System.Drawing.SystemColors.Window
        Me.txtHashData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHashData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHashData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHashData.Location = New System.Drawing.Point(88, 296)
        Me.txtHashData.MaxLength = 0
        Me.txtHashData.Name = "txtHashData"
        Me.txtHashData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHashData.Size = New System.Drawing.Size(129, 21)
        Me.txtHashData.TabIndex = 9
        '
        'cmdVerifyDocument
        '
        Me.cmdVerifyDocument.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVerifyDocument.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVerifyDocument.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVerifyDocument.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVerifyDocument.Location = New System.Drawing.Point(56, 376)
        Me.cmdVerifyDocument.Name = "cmdVerifyDocument"
        Me.cmdVerifyDocument.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVerifyDocument.Size = New System.Drawing.Size(121, 31)
        Me.cmdVerifyDocument.TabIndex = 43
        Me.cmdVerifyDocument.Text = "&Verify Document"
        Me.cmdVerifyDocument.UseVisualStyleBackColor = False
        '
        'cmdSet
        '
        Me.cmdSet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSet.Location = New System.Drawing.Point(56, 336)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSet.Size = New System.Drawing.Size(121, 31)
        Me.cmdSet.TabIndex = 42
        Me.cmdSet.Text = "&Set Signer Details"
        Me.cmdSet.UseVisualStyleBackColor = False
        '
        '_txtSignDet_0
        '
        Me._txtSignDet_0.AcceptsReturn = True
        Me._txtSignDet_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_0, CType(0, Short))
        Me._txtSignDet_0.Location = New System.Drawing.Point(88, 24)
        Me._txtSignDet_0.MaxLength = 0
        Me._txtSignDet_0.Name = "_txtSignDet_0"
        Me._txtSignDet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_0.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_0.TabIndex = 1
        '
        '_txtSignDet_1
        '
        Me._txtSignDet_1.AcceptsReturn = True
        Me._txtSignDet_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_1, CType(1, Short))
        Me._txtSignDet_1.Location = New System.Drawing.Point(88, 50)
        Me._txtSignDet_1.MaxLength = 0
        Me._txtSignDet_1.Name = "_txtSignDet_1"
        Me._txtSignDet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_1.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_1.TabIndex = 2
        '
        '_txtSignDet_2
        '
        Me._txtSignDet_2.AcceptsReturn = True
        Me._txtSignDet_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_2, CType(2, Short))
        Me._txtSignDet_2.Location = New System.Drawing.Point(88, 76)
        Me._txtSignDet_2.MaxLength = 0
        Me._txtSignDet_2.Name = "_txtSignDet_2"
        Me._txtSignDet_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_2.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_2.TabIndex = 3
        '
        '_txtSignDet_3
        '
        Me._txtSignDet_3.AcceptsReturn = True
        Me._txtSignDet_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_3, CType(3, Short))
        Me._txtSignDet_3.Location = New System.Drawing.Point(88, 102)
        Me._txtSignDet_3.MaxLength = 0
        Me._txtSignDet_3.Name = "_txtSignDet_3"
        Me._txtSignDet_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_3.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_3.TabIndex = 4
        '
        '_txtSignDet_4
        '
        Me._txtSignDet_4.AcceptsReturn = True
        Me._txtSignDet_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_4, CType(4, Short))
        Me._txtSignDet_4.Location = New System.Drawing.Point(88, 128)
        Me._txtSignDet_4.MaxLength = 0
        Me._txtSignDet_4.Name = "_txtSignDet_4"
        Me._txtSignDet_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_4.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_4.TabIndex = 5
        '
        '_txtSignDet_5
        '
        Me._txtSignDet_5.AcceptsReturn = True
        Me._txtSignDet_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_5, CType(5, Short))
        Me._txtSignDet_5.Location = New System.Drawing.Point(88, 154)
        Me._txtSignDet_5.MaxLength = 0
        Me._txtSignDet_5.Name = "_txtSignDet_5"
        Me._txtSignDet_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_5.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_5.TabIndex = 6
        '
        '_txtSignDet_6
        '
        Me._txtSignDet_6.AcceptsReturn = True
        Me._txtSignDet_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_6, CType(6, Short))
        Me._txtSignDet_6.Location = New System.Drawing.Point(88, 180)
        Me._txtSignDet_6.MaxLength = 0
        Me._txtSignDet_6.Name = "_txtSignDet_6"
        Me._txtSignDet_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_6.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_6.TabIndex = 7
        '
        '_txtSignDet_7
        '
        Me._txtSignDet_7.AcceptsReturn = True
        Me._txtSignDet_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_7, CType(7, Short))
        Me._txtSignDet_7.Location = New System.Drawing.Point(88, 209)
        Me._txtSignDet_7.MaxLength = 0
        Me._txtSignDet_7.Name = "_txtSignDet_7"
        Me._txtSignDet_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_7.Size = New System.Drawing.Size(129, 21)
        Me._txtSignDet_7.TabIndex = 8
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(8, 328)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(210, 1)
        Me.Line2.TabIndex = 47
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(8, 282)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(210, 1)
        Me.Line1.TabIndex = 48
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 296)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(71, 17)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Hash Data:"
        '
        '_Label1_9
        '
        Me._Label1_9.AutoSize = True
        Me._Label1_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
        Me._Label1_9.Location = New System.Drawing.Point(8, 24)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(71, 13)
        Me._Label1_9.TabIndex = 41
        Me._Label1_9.Text = "Signer Name:"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 50)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(51, 13)
        Me._Label1_1.TabIndex = 40
        Me._Label1_1.Text = "Org Unit:"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 76)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(29, 13)
        Me._Label1_2.TabIndex = 39
        Me._Label1_2.Text = "Org:"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 102)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(30, 13)
        Me._Label1_3.TabIndex = 38
        Me._Label1_3.Text = "City:"
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(8, 128)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(37, 13)
        Me._Label1_4.TabIndex = 37
        Me._Label1_4.Text = "State:"
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(8, 154)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(50, 13)
        Me._Label1_5.TabIndex = 36
        Me._Label1_5.Text = "Country:"
        '
        '_Label1_6
        '
        Me._Label1_6.AutoSize = True
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(8, 180)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(35, 13)
        Me._Label1_6.TabIndex = 35
        Me._Label1_6.Text = "eMail:"
        '
        '_Label1_8
        '
        Me._Label1_8.AutoSize = True
        Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_8, CType(8, Short))
        Me._Label1_8.Location = New System.Drawing.Point(8, 209)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(51, 13)
        Me._Label1_8.TabIndex = 34
        Me._Label1_8.Text = "Location:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame5)
        Me.Frame1.Controls.Add(Me.picDate1)
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.picDate2)
        Me.Frame1.Controls.Add(Me.esCapture1)
        Me.Frame1.Controls.Add(Me.shpCur)
        Me.Frame1.Controls.Add(Me._Label1_0)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(232, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(545, 505)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.optNo1)
        Me.Frame5.Controls.Add(Me.optYes1)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(400, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(121, 41)
        Me.Frame5.TabIndex = 21
        Me.Frame5.TabStop = False
        '
        'optNo1
        '
        Me.optNo1.BackColor = System.Drawing.SystemColors.Control
        Me.optNo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNo1.Enabled = False
        Me.optNo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNo1.Location = New System.Drawing.Point(64, 16)
        Me.optNo1.Name = "optNo1"
        Me.optNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNo1.Size = New System.Drawing.Size(41, 17)
        Me.optNo1.TabIndex = 23
        Me.optNo1.TabStop = True
        Me.optNo1.Text = "No"
        Me.optNo1.UseVisualStyleBackColor = False
        '
        'optYes1
        '
        Me.optYes1.BackColor = System.Drawing.SystemColors.Control
        Me.optYes1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optYes1.Enabled = False
        Me.optYes1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optYes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optYes1.Location = New System.Drawing.Point(8, 16)
        Me.optYes1.Name = "optYes1"
        Me.optYes1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optYes1.Size = New System.Drawing.Size(41, 17)
        Me.optYes1.TabIndex = 22
        Me.optYes1.TabStop = True
        Me.optYes1.Text = "Yes"
        Me.optYes1.UseVisualStyleBackColor = False
        '
        'picDate1
        '
        Me.picDate1.BackColor = System.Drawing.SystemColors.Window
        Me.picDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDate1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDate1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picDate1.Location = New System.Drawing.Point(200, 80)
        Me.picDate1.Name = "picDate1"
        Me.picDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDate1.Size = New System.Drawing.Size(145, 49)
        Me.picDate1.TabIndex = 20
        Me.picDate1.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optYes4)
        Me.Frame4.Controls.Add(Me.optNo4)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(400, 288)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(121, 41)
        Me.Frame4.TabIndex = 17
        Me.Frame4.TabStop = False
        '
        'optYes4
        '
        Me.optYes4.BackColor = System.Drawing.SystemColors.Control
        Me.optYes4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optYes4.Enabled = False
        Me.optYes4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optYes4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optYes4.Location = New System.Drawing.Point(8, 16)
        Me.optYes4.Name = "optYes4"
        Me.optYes4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optYes4.Size = New System.Drawing.Size(41, 17)
        Me.optYes4.TabIndex = 19
        Me.optYes4.TabStop = True
        Me.optYes4.Text = "Yes"
        Me.optYes4.UseVisualStyleBackColor = False
        '
        'optNo4
        '
        Me.optNo4.BackColor = System.Drawing.SystemColors.Control
        Me.optNo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNo4.Enabled = False
        Me.optNo4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNo4.Location = New System.Drawing.Point(64, 16)
        Me.optNo4.Name = "optNo4"
        Me.optNo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNo4.Size = New System.Drawing.Size(41, 17)
        Me.optNo4.TabIndex = 18
        Me.optNo4.TabStop = True
        Me.optNo4.Text = "No"
        Me.optNo4.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optNo3)
        Me.Frame3.Controls.Add(Me.optYes3)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(400, 240)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(121, 41)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        '
        'optNo3
        '
        Me.optNo3.BackColor = System.Drawing.SystemColors.Control
        Me.optNo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNo3.Enabled = False
        Me.optNo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNo3.Location = New System.Drawing.Point(64, 16)
        Me.optNo3.Name = "optNo3"
        Me.optNo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNo3.Size = New System.Drawing.Size(41, 17)
        Me.optNo3.TabIndex = 16
        Me.optNo3.TabStop = True
        Me.optNo3.Text = "No"
        Me.optNo3.UseVisualStyleBackColor = False
        '
        'optYes3
        '
        Me.optYes3.BackColor = System.Drawing.SystemColors.Control
        Me.optYes3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optYes3.Enabled = False
        Me.optYes3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optYes3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optYes3.Location = New System.Drawing.Point(8, 16)
        Me.optYes3.Name = "optYes3"
        Me.optYes3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optYes3.Size = New System.Drawing.Size(41, 17)
        Me.optYes3.TabIndex = 15
        Me.optYes3.TabStop = True
        Me.optYes3.Text = "Yes"
        Me.optYes3.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optYes2)
        Me.Frame2.Controls.Add(Me.optNo2)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(400, 136)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(121, 41)
        Me.Frame2.TabIndex = 11
        Me.Frame2.TabStop = False
        '
        'optYes2
        '
        Me.optYes2.BackColor = System.Drawing.SystemColors.Control
        Me.optYes2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optYes2.Enabled = False
        Me.optYes2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optYes2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optYes2.Location = New System.Drawing.Point(8, 16)
        Me.optYes2.Name = "optYes2"
        Me.optYes2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optYes2.Size = New System.Drawing.Size(41, 17)
        Me.optYes2.TabIndex = 13
        Me.optYes2.TabStop = True
        Me.optYes2.Text = "Yes"
        Me.optYes2.UseVisualStyleBackColor = False
        '
        'optNo2
        '
        Me.optNo2.BackColor = System.Drawing.SystemColors.Control
        Me.optNo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNo2.Enabled = False
        Me.optNo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNo2.Location = New System.Drawing.Point(64, 16)
        Me.optNo2.Name = "optNo2"
        Me.optNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNo2.Size = New System.Drawing.Size(41, 17)
        Me.optNo2.TabIndex = 12
        Me.optNo2.TabStop = True
        Me.optNo2.Text = "No"
        Me.optNo2.UseVisualStyleBackColor = False
        '
        'picDate2
        '
        Me.picDate2.BackColor = System.Drawing.SystemColors.Window
        Me.picDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDate2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDate2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picDate2.Location = New System.Drawing.Point(200, 192)
        Me.picDate2.Name = "picDate2"
        Me.picDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDate2.Size = New System.Drawing.Size(145, 49)
        Me.picDate2.TabIndex = 10
        Me.picDate2.TabStop = False
        '
        'esCapture1
        '
        Me.esCapture1.Enabled = True
        Me.esCapture1.Location = New System.Drawing.Point(360, 360)
        Me.esCapture1.Name = "esCapture1"
        Me.esCapture1.OcxState = CType(resources.GetObject("esCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.esCapture1.Size = New System.Drawing.Size(161, 97)
        Me.esCapture1.TabIndex = 47
        '
        'shpCur
        '
        Me.shpCur.BackColor = System.Drawing.Color.Black
        Me.shpCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shpCur.Location = New System.Drawing.Point(8, 33)
        Me.shpCur.Name = "shpCur"
        Me.shpCur.Size = New System.Drawing.Size(9, 9)
        Me.shpCur.TabIndex = 48
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(24, 32)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(369, 17)
        Me._Label1_0.TabIndex = 31
        Me._Label1_0.Text = "1. Have you suffered a seizure or blackout within the past 90 days?"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(64, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "If  ' Yes '  then enter date:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(369, 33)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "4. Do you have any physical, mental or emotional disabilities or impairments that" & _
            " would affect your driving skills?"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 256)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(369, 40)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "3. Is your driving privilege suspended or revoked in any state or jurisdiction?"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(64, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(137, 17)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "If  ' Yes '  then enter date:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(369, 17)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "2. Have you suffered a seizure or blackout within the past 3 years?"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 432)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(369, 41)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "I certify that I do not have a driver license from another state, Commonwealth, D" & _
            "istrict or Jurisdiction."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(289, 65)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "I do solemnly swear or affirm under penalty that I am the person named and descri" & _
            "bed in   Driver License information system and the statements provided in this a" & _
            "pplication are true and correct."
        '
        'Pad1
        '
        Me.Pad1.Enabled = True
        Me.Pad1.Location = New System.Drawing.Point(424, 512)
        Me.Pad1.Name = "Pad1"
        Me.Pad1.OcxState = CType(resources.GetObject("Pad1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Pad1.Size = New System.Drawing.Size(41, 41)
        Me.Pad1.TabIndex = 33
        Me.Pad1.Visible = False
        '
        'frmSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(790, 525)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Pad1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSample"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ePadInk SDK - Driver's License Application"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        CType(Me.picDate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.picDate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSignDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
