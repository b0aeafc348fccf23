<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSample
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent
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
	Public WithEvents cmdVerifyDocument As System.Windows.Forms.Button
	Public WithEvents cmdStart As System.Windows.Forms.Button
	Public WithEvents cmbfn2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbfn1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbta2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbta1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbfs2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbst2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbfs1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbst1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbb2 As System.Windows.Forms.ComboBox
	Public WithEvents cmbb1 As System.Windows.Forms.ComboBox
	Public WithEvents txtq2 As System.Windows.Forms.TextBox
	Public WithEvents txtq1 As System.Windows.Forms.TextBox
	Public WithEvents picPaper As System.Windows.Forms.PictureBox
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents txtHashData As System.Windows.Forms.TextBox
	Public WithEvents optsname As System.Windows.Forms.CheckBox
	Public WithEvents optdt As System.Windows.Forms.CheckBox
	Public WithEvents optlbl As System.Windows.Forms.CheckBox
	Public WithEvents optlogo As System.Windows.Forms.CheckBox
	Public WithEvents optsc As System.Windows.Forms.CheckBox
	Public WithEvents _txtSignDet_0 As System.Windows.Forms.TextBox
	Public WithEvents chksn As System.Windows.Forms.CheckBox
	Public WithEvents cmbbut As System.Windows.Forms.ComboBox
	Public WithEvents chkbmp As System.Windows.Forms.CheckBox
	Public WithEvents txtbmp As System.Windows.Forms.TextBox
	Public WithEvents chkcap As System.Windows.Forms.CheckBox
	Public WithEvents txtcap As System.Windows.Forms.TextBox
	Public WithEvents chkbut As System.Windows.Forms.CheckBox
	Public WithEvents esCapture1 As AxeSign3.AxesCapture
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Line4 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Line3 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Pad1 As AxEPADINKCTRLLib.AxPad
	Public WithEvents txtSignDet As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSample))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdGetSignData = New System.Windows.Forms.Button
        Me.cmdVerifyDocument = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbfn2 = New System.Windows.Forms.ComboBox
        Me.cmbfn1 = New System.Windows.Forms.ComboBox
        Me.cmbta2 = New System.Windows.Forms.ComboBox
        Me.cmbta1 = New System.Windows.Forms.ComboBox
        Me.cmbfs2 = New System.Windows.Forms.ComboBox
        Me.cmbst2 = New System.Windows.Forms.ComboBox
        Me.cmbfs1 = New System.Windows.Forms.ComboBox
        Me.cmbst1 = New System.Windows.Forms.ComboBox
        Me.cmbb2 = New System.Windows.Forms.ComboBox
        Me.cmbb1 = New System.Windows.Forms.ComboBox
        Me.txtq2 = New System.Windows.Forms.TextBox
        Me.txtq1 = New System.Windows.Forms.TextBox
        Me.picPaper = New System.Windows.Forms.PictureBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtHashData = New System.Windows.Forms.TextBox
        Me.optsname = New System.Windows.Forms.CheckBox
        Me.optdt = New System.Windows.Forms.CheckBox
        Me.optlbl = New System.Windows.Forms.CheckBox
        Me.optlogo = New System.Windows.Forms.CheckBox
        Me.optsc = New System.Windows.Forms.CheckBox
        Me._txtSignDet_0 = New System.Windows.Forms.TextBox
        Me.chksn = New System.Windows.Forms.CheckBox
        Me.cmbbut = New System.Windows.Forms.ComboBox
        Me.chkbmp = New System.Windows.Forms.CheckBox
        Me.txtbmp = New System.Windows.Forms.TextBox
        Me.chkcap = New System.Windows.Forms.CheckBox
        Me.txtcap = New System.Windows.Forms.TextBox
        Me.chkbut = New System.Windows.Forms.CheckBox
        Me.esCapture1 = New AxeSign3.AxesCapture
        Me.Label20 = New System.Windows.Forms.Label
        Me.Line4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Line3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pad1 = New AxEPADINKCTRLLib.AxPad
        Me.txtSignDet = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Frame4.SuspendLayout()
        CType(Me.picPaper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSignDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdGetSignData
        '
        Me.cmdGetSignData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetSignData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetSignData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetSignData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetSignData.Location = New System.Drawing.Point(421, 488)
        Me.cmdGetSignData.Name = "cmdGetSignData"
        Me.cmdGetSignData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetSignData.Size = New System.Drawing.Size(100, 25)
        Me.cmdGetSignData.TabIndex = 48
        Me.cmdGetSignData.Text = "&Get Sign Data"
        Me.cmdGetSignData.UseVisualStyleBackColor = False
        '
        'cmdVerifyDocument
        '
        Me.cmdVerifyDocument.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVerifyDocument.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVerifyDocument.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVerifyDocument.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVerifyDocument.Location = New System.Drawing.Point(309, 488)
        Me.cmdVerifyDocument.Name = "cmdVerifyDocument"
        Me.cmdVerifyDocument.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVerifyDocument.Size = New System.Drawing.Size(100, 25)
        Me.cmdVerifyDocument.TabIndex = 47
        Me.cmdVerifyDocument.Text = "&Verify Document"
        Me.cmdVerifyDocument.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(197, 488)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(100, 25)
        Me.cmdStart.TabIndex = 46
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Label25)
        Me.Frame4.Controls.Add(Me.cmbfn2)
        Me.Frame4.Controls.Add(Me.cmbfn1)
        Me.Frame4.Controls.Add(Me.cmbta2)
        Me.Frame4.Controls.Add(Me.cmbta1)
        Me.Frame4.Controls.Add(Me.cmbfs2)
        Me.Frame4.Controls.Add(Me.cmbst2)
        Me.Frame4.Controls.Add(Me.cmbfs1)
        Me.Frame4.Controls.Add(Me.cmbst1)
        Me.Frame4.Controls.Add(Me.cmbb2)
        Me.Frame4.Controls.Add(Me.cmbb1)
        Me.Frame4.Controls.Add(Me.txtq2)
        Me.Frame4.Controls.Add(Me.txtq1)
        Me.Frame4.Controls.Add(Me.picPaper)
        Me.Frame4.Controls.Add(Me.Label24)
        Me.Frame4.Controls.Add(Me.Label23)
        Me.Frame4.Controls.Add(Me.Label22)
        Me.Frame4.Controls.Add(Me.Label21)
        Me.Frame4.Controls.Add(Me.Line1)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me.Label19)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.Label17)
        Me.Frame4.Controls.Add(Me.Label16)
        Me.Frame4.Controls.Add(Me.Label15)
        Me.Frame4.Controls.Add(Me.Label14)
        Me.Frame4.Controls.Add(Me.Label13)
        Me.Frame4.Controls.Add(Me.Label12)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 0)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(321, 473)
        Me.Frame4.TabIndex = 23
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Dynamic Text Pushing"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(-3, 199)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(324, 1)
        Me.Label25.TabIndex = 58
        '
        'cmbfn2
        '
        Me.cmbfn2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbfn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbfn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfn2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbfn2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbfn2.Items.AddRange(New Object() {"ARIAL", "COURIER", "MICROSOFT_ SANS_SERIF", "TAHOMA", "TIMES_NEW_ROMAN", "VERDANA"})
        Me.cmbfn2.Location = New System.Drawing.Point(88, 353)
        Me.cmbfn2.Name = "cmbfn2"
        Me.cmbfn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbfn2.Size = New System.Drawing.Size(169, 22)
        Me.cmbfn2.TabIndex = 55
        '
        'cmbfn1
        '
        Me.cmbfn1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbfn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbfn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfn1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbfn1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbfn1.Items.AddRange(New Object() {"ARIAL", "COURIER", "MICROSOFT_ SANS_SERIF", "TAHOMA", "TIMES_NEW_ROMAN", "VERDANA"})
        Me.cmbfn1.Location = New System.Drawing.Point(88, 144)
        Me.cmbfn1.Name = "cmbfn1"
        Me.cmbfn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbfn1.Size = New System.Drawing.Size(169, 22)
        Me.cmbfn1.TabIndex = 53
        '
        'cmbta2
        '
        Me.cmbta2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbta2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbta2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbta2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbta2.Items.AddRange(New Object() {"VERTICAL_TOP", "VERTICAL_CENTER"})
        Me.cmbta2.Location = New System.Drawing.Point(88, 384)
        Me.cmbta2.Name = "cmbta2"
        Me.cmbta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbta2.Size = New System.Drawing.Size(137, 22)
        Me.cmbta2.TabIndex = 51
        '
        'cmbta1
        '
        Me.cmbta1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbta1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbta1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbta1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbta1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbta1.Items.AddRange(New Object() {"VERTICAL_TOP", "VERTICAL_CENTER"})
        Me.cmbta1.Location = New System.Drawing.Point(88, 171)
        Me.cmbta1.Name = "cmbta1"
        Me.cmbta1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbta1.Size = New System.Drawing.Size(137, 22)
        Me.cmbta1.TabIndex = 49
        '
        'cmbfs2
        '
        Me.cmbfs2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbfs2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbfs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfs2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbfs2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbfs2.Items.AddRange(New Object() {"FS_SMALL", "FS_MEDIUM", "FS_LARGE"})
        Me.cmbfs2.Location = New System.Drawing.Point(88, 322)
        Me.cmbfs2.Name = "cmbfs2"
        Me.cmbfs2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbfs2.Size = New System.Drawing.Size(89, 22)
        Me.cmbfs2.TabIndex = 7
        '
        'cmbst2
        '
        Me.cmbst2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbst2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbst2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbst2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbst2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbst2.Items.AddRange(New Object() {"ST_TEXTONLY", "ST_INPUT"})
        Me.cmbst2.Location = New System.Drawing.Point(88, 232)
        Me.cmbst2.Name = "cmbst2"
        Me.cmbst2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbst2.Size = New System.Drawing.Size(105, 22)
        Me.cmbst2.TabIndex = 4
        '
        'cmbfs1
        '
        Me.cmbfs1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbfs1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbfs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfs1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbfs1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbfs1.Items.AddRange(New Object() {"FS_SMALL", "FS_MEDIUM", "FS_LARGE"})
        Me.cmbfs1.Location = New System.Drawing.Point(88, 118)
        Me.cmbfs1.Name = "cmbfs1"
        Me.cmbfs1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbfs1.Size = New System.Drawing.Size(89, 22)
        Me.cmbfs1.TabIndex = 3
        '
        'cmbst1
        '
        Me.cmbst1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbst1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbst1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbst1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbst1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbst1.Items.AddRange(New Object() {"ST_TEXTONLY", "ST_INPUT"})
        Me.cmbst1.Location = New System.Drawing.Point(88, 32)
        Me.cmbst1.Name = "cmbst1"
        Me.cmbst1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbst1.Size = New System.Drawing.Size(105, 22)
        Me.cmbst1.TabIndex = 0
        '
        'cmbb2
        '
        Me.cmbb2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbb2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbb2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbb2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbb2.Items.AddRange(New Object() {"BT_OK", "BT_OK_CANCEL", "BT_OK_CLEAR", "BT_OK_CANCEL_CLEAR", "BT_YES_NO", "BT_YES_NO_CANCEL", "BT_NEXT", "BT_PREV_NEXT", "BT_PREV_NEXT_CLEAR", "BT_ACCEPT_DECLINE", "BT_NONE"})
        Me.cmbb2.Location = New System.Drawing.Point(88, 292)
        Me.cmbb2.Name = "cmbb2"
        Me.cmbb2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbb2.Size = New System.Drawing.Size(145, 22)
        Me.cmbb2.TabIndex = 6
        '
        'cmbb1
        '
        Me.cmbb1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbb1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbb1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbb1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbb1.Items.AddRange(New Object() {"BT_OK", "BT_OK_CANCEL", "BT_OK_CLEAR", "BT_OK_CANCEL_CLEAR", "BT_YES_NO", "BT_YES_NO_CANCEL", "BT_NEXT", "BT_PREV_NEXT", "BT_PREV_NEXT_CLEAR", "BT_ACCEPT_DECLINE", "BT_NONE"})
        Me.cmbb1.Location = New System.Drawing.Point(88, 88)
        Me.cmbb1.Name = "cmbb1"
        Me.cmbb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbb1.Size = New System.Drawing.Size(145, 22)
        Me.cmbb1.TabIndex = 2
        '
        'txtq2
        '
        Me.txtq2.AcceptsReturn = True
        Me.txtq2.BackColor = System.Drawing.SystemColors.Window
        Me.txtq2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtq2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtq2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtq2.Location = New System.Drawing.Point(88, 263)
        Me.txtq2.MaxLength = 0
        Me.txtq2.Name = "txtq2"
        Me.txtq2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtq2.Size = New System.Drawing.Size(225, 20)
        Me.txtq2.TabIndex = 5
        Me.txtq2.Text = "Which paper do you prefer ?"
        '
        'txtq1
        '
        Me.txtq1.AcceptsReturn = True
        Me.txtq1.BackColor = System.Drawing.SystemColors.Window
        Me.txtq1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtq1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtq1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtq1.Location = New System.Drawing.Point(88, 61)
        Me.txtq1.MaxLength = 0
        Me.txtq1.Name = "txtq1"
        Me.txtq1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtq1.Size = New System.Drawing.Size(225, 20)
        Me.txtq1.TabIndex = 1
        Me.txtq1.Text = "Do you require a Newspaper in the morning?"
        '
        'picPaper
        '
        Me.picPaper.BackColor = System.Drawing.SystemColors.Window
        Me.picPaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPaper.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPaper.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPaper.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPaper.Location = New System.Drawing.Point(128, 416)
        Me.picPaper.Name = "picPaper"
        Me.picPaper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPaper.Size = New System.Drawing.Size(137, 49)
        Me.picPaper.TabIndex = 24
        Me.picPaper.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 356)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(58, 14)
        Me.Label24.TabIndex = 56
        Me.Label24.Text = "Font Name"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 148)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(58, 14)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "Font Name"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 388)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(78, 14)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "Text Alignment"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 172)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(78, 14)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "Text Alignment"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(120, 3000)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(4560, 1)
        Me.Line1.TabIndex = 57
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Screen 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Screen 1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 324)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(52, 14)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Font Size"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 293)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(65, 14)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Button Style"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 232)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(69, 14)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Screen Type"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 263)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(54, 14)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Message "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(52, 14)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Font Size"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(65, 14)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Button Style"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(69, 14)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Screen Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(54, 14)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Message "
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label31)
        Me.Frame3.Controls.Add(Me.Label30)
        Me.Frame3.Controls.Add(Me.Label29)
        Me.Frame3.Controls.Add(Me.Label28)
        Me.Frame3.Controls.Add(Me.Label27)
        Me.Frame3.Controls.Add(Me.Label26)
        Me.Frame3.Controls.Add(Me.txtHashData)
        Me.Frame3.Controls.Add(Me.optsname)
        Me.Frame3.Controls.Add(Me.optdt)
        Me.Frame3.Controls.Add(Me.optlbl)
        Me.Frame3.Controls.Add(Me.optlogo)
        Me.Frame3.Controls.Add(Me.optsc)
        Me.Frame3.Controls.Add(Me._txtSignDet_0)
        Me.Frame3.Controls.Add(Me.chksn)
        Me.Frame3.Controls.Add(Me.cmbbut)
        Me.Frame3.Controls.Add(Me.chkbmp)
        Me.Frame3.Controls.Add(Me.txtbmp)
        Me.Frame3.Controls.Add(Me.chkcap)
        Me.Frame3.Controls.Add(Me.txtcap)
        Me.Frame3.Controls.Add(Me.chkbut)
        Me.Frame3.Controls.Add(Me.esCapture1)
        Me.Frame3.Controls.Add(Me.Label20)
        Me.Frame3.Controls.Add(Me.Line4)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Line3)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Line2)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(344, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(313, 473)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Signature Capture Screen"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label31.Location = New System.Drawing.Point(2, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(33, 1)
        Me.Label31.TabIndex = 66
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label30.Location = New System.Drawing.Point(2, 127)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(51, 1)
        Me.Label30.TabIndex = 65
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(4, 204)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 1)
        Me.Label29.TabIndex = 64
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(159, 205)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(147, 1)
        Me.Label28.TabIndex = 63
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(160, 129)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(147, 1)
        Me.Label27.TabIndex = 62
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(159, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(147, 1)
        Me.Label26.TabIndex = 61
        '
        'txtHashData
        '
        Me.txtHashData.AcceptsReturn = True
        Me.txtHashData.BackColor = System.Drawing.SystemColors.Window
        Me.txtHashData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHashData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHashData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHashData.Location = New System.Drawing.Point(81, 146)
        Me.txtHashData.MaxLength = 0
        Me.txtHashData.Name = "txtHashData"
        Me.txtHashData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHashData.Size = New System.Drawing.Size(153, 20)
        Me.txtHashData.TabIndex = 9
        Me.txtHashData.Text = "hash data"
        '
        'optsname
        '
        Me.optsname.BackColor = System.Drawing.SystemColors.Control
        Me.optsname.Cursor = System.Windows.Forms.Cursors.Default
        Me.optsname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optsname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optsname.Location = New System.Drawing.Point(8, 40)
        Me.optsname.Name = "optsname"
        Me.optsname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optsname.Size = New System.Drawing.Size(57, 17)
        Me.optsname.TabIndex = 8
        Me.optsname.Text = "Name"
        Me.optsname.UseVisualStyleBackColor = False
        '
        'optdt
        '
        Me.optdt.BackColor = System.Drawing.SystemColors.Control
        Me.optdt.Checked = True
        Me.optdt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optdt.Cursor = System.Windows.Forms.Cursors.Default
        Me.optdt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optdt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optdt.Location = New System.Drawing.Point(80, 40)
        Me.optdt.Name = "optdt"
        Me.optdt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optdt.Size = New System.Drawing.Size(49, 17)
        Me.optdt.TabIndex = 41
        Me.optdt.Text = "Date"
        Me.optdt.UseVisualStyleBackColor = False
        '
        'optlbl
        '
        Me.optlbl.BackColor = System.Drawing.SystemColors.Control
        Me.optlbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.optlbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optlbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optlbl.Location = New System.Drawing.Point(152, 40)
        Me.optlbl.Name = "optlbl"
        Me.optlbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optlbl.Size = New System.Drawing.Size(57, 17)
        Me.optlbl.TabIndex = 40
        Me.optlbl.Text = "Labels"
        Me.optlbl.UseVisualStyleBackColor = False
        '
        'optlogo
        '
        Me.optlogo.BackColor = System.Drawing.SystemColors.Control
        Me.optlogo.Checked = True
        Me.optlogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optlogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optlogo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optlogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optlogo.Location = New System.Drawing.Point(232, 40)
        Me.optlogo.Name = "optlogo"
        Me.optlogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optlogo.Size = New System.Drawing.Size(61, 17)
        Me.optlogo.TabIndex = 39
        Me.optlogo.Text = "Logo"
        Me.optlogo.UseVisualStyleBackColor = False
        '
        'optsc
        '
        Me.optsc.BackColor = System.Drawing.SystemColors.Control
        Me.optsc.Checked = True
        Me.optsc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optsc.Cursor = System.Windows.Forms.Cursors.Default
        Me.optsc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optsc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optsc.Location = New System.Drawing.Point(8, 72)
        Me.optsc.Name = "optsc"
        Me.optsc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optsc.Size = New System.Drawing.Size(181, 17)
        Me.optsc.TabIndex = 38
        Me.optsc.Text = "Cross when contents modified"
        Me.optsc.UseVisualStyleBackColor = False
        '
        '_txtSignDet_0
        '
        Me._txtSignDet_0.AcceptsReturn = True
        Me._txtSignDet_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSignDet_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSignDet_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSignDet_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignDet.SetIndex(Me._txtSignDet_0, CType(0, Short))
        Me._txtSignDet_0.Location = New System.Drawing.Point(80, 312)
        Me._txtSignDet_0.MaxLength = 30
        Me._txtSignDet_0.Name = "_txtSignDet_0"
        Me._txtSignDet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSignDet_0.Size = New System.Drawing.Size(121, 20)
        Me._txtSignDet_0.TabIndex = 14
        '
        'chksn
        '
        Me.chksn.BackColor = System.Drawing.SystemColors.Control
        Me.chksn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksn.Location = New System.Drawing.Point(216, 312)
        Me.chksn.Name = "chksn"
        Me.chksn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksn.Size = New System.Drawing.Size(91, 17)
        Me.chksn.TabIndex = 15
        Me.chksn.Text = "Show Name"
        Me.chksn.UseVisualStyleBackColor = False
        '
        'cmbbut
        '
        Me.cmbbut.BackColor = System.Drawing.SystemColors.Window
        Me.cmbbut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbbut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbbut.Items.AddRange(New Object() {"BT_OK", "BT_OK_CLEAR", "BT_OK_CANCEL", "BT_OK_CLEAR_CANCEL"})
        Me.cmbbut.Location = New System.Drawing.Point(80, 344)
        Me.cmbbut.Name = "cmbbut"
        Me.cmbbut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbbut.Size = New System.Drawing.Size(121, 22)
        Me.cmbbut.TabIndex = 16
        '
        'chkbmp
        '
        Me.chkbmp.BackColor = System.Drawing.SystemColors.Control
        Me.chkbmp.Checked = True
        Me.chkbmp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbmp.Location = New System.Drawing.Point(216, 256)
        Me.chkbmp.Name = "chkbmp"
        Me.chkbmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbmp.Size = New System.Drawing.Size(85, 17)
        Me.chkbmp.TabIndex = 13
        Me.chkbmp.Text = "Set Bitmap"
        Me.chkbmp.UseVisualStyleBackColor = False
        '
        'txtbmp
        '
        Me.txtbmp.AcceptsReturn = True
        Me.txtbmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtbmp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbmp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbmp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbmp.Location = New System.Drawing.Point(80, 256)
        Me.txtbmp.MaxLength = 0
        Me.txtbmp.Name = "txtbmp"
        Me.txtbmp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbmp.Size = New System.Drawing.Size(121, 20)
        Me.txtbmp.TabIndex = 12
        '
        'chkcap
        '
        Me.chkcap.BackColor = System.Drawing.SystemColors.Control
        Me.chkcap.Checked = True
        Me.chkcap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcap.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcap.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcap.Location = New System.Drawing.Point(216, 224)
        Me.chkcap.Name = "chkcap"
        Me.chkcap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcap.Size = New System.Drawing.Size(90, 17)
        Me.chkcap.TabIndex = 11
        Me.chkcap.Text = "Set Caption"
        Me.chkcap.UseVisualStyleBackColor = False
        '
        'txtcap
        '
        Me.txtcap.AcceptsReturn = True
        Me.txtcap.BackColor = System.Drawing.SystemColors.Window
        Me.txtcap.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcap.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcap.Location = New System.Drawing.Point(80, 224)
        Me.txtcap.MaxLength = 0
        Me.txtcap.Name = "txtcap"
        Me.txtcap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcap.Size = New System.Drawing.Size(121, 20)
        Me.txtcap.TabIndex = 10
        Me.txtcap.Text = "VeldaTix"
        '
        'chkbut
        '
        Me.chkbut.BackColor = System.Drawing.SystemColors.Control
        Me.chkbut.Checked = True
        Me.chkbut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbut.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbut.Location = New System.Drawing.Point(216, 344)
        Me.chkbut.Name = "chkbut"
        Me.chkbut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbut.Size = New System.Drawing.Size(77, 17)
        Me.chkbut.TabIndex = 17
        Me.chkbut.Text = "Set Button"
        Me.chkbut.UseVisualStyleBackColor = False
        '
        'esCapture1
        '
        Me.esCapture1.Enabled = True
        Me.esCapture1.Location = New System.Drawing.Point(80, 384)
        Me.esCapture1.Name = "esCapture1"
        Me.esCapture1.OcxState = CType(resources.GetObject("esCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.esCapture1.Size = New System.Drawing.Size(161, 73)
        Me.esCapture1.TabIndex = 57
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(74, 199)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(81, 17)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = " Screen Details"
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line4.Location = New System.Drawing.Point(0, 3120)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(4560, 1)
        Me.Line4.TabIndex = 58
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(57, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(100, 17)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = " Set the Hash Data"
        '
        'Line3
        '
        Me.Line3.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line3.Location = New System.Drawing.Point(0, 1920)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(4560, 1)
        Me.Line3.TabIndex = 59
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 17)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Hash Data:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(35, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(122, 17)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = " Display with Signature"
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line2.Location = New System.Drawing.Point(0, 480)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(4560, 1)
        Me.Line2.TabIndex = 60
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 376)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(56, 14)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Signature:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 312)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(79, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Signer Name:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 280)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(298, 29)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Note: Bitmap should be Monochrome with 320X200 resolution."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 14)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Button Style:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 256)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Bitmap:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Caption:"
        '
        'Pad1
        '
        Me.Pad1.Enabled = True
        Me.Pad1.Location = New System.Drawing.Point(96, 472)
        Me.Pad1.Name = "Pad1"
        Me.Pad1.OcxState = CType(resources.GetObject("Pad1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Pad1.Size = New System.Drawing.Size(41, 41)
        Me.Pad1.TabIndex = 26
        Me.Pad1.Visible = False
        '
        'frmSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(656, 521)
        Me.Controls.Add(Me.cmdGetSignData)
        Me.Controls.Add(Me.cmdVerifyDocument)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Pad1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSample"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ePadInk SDK - ePadInk API Sample"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.picPaper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSignDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
#End Region 
End Class
