<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSample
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
	Public WithEvents cmdBrowse As System.Windows.Forms.Button
	Public WithEvents txtFolderName As System.Windows.Forms.TextBox
	Public WithEvents txtSignerName As System.Windows.Forms.TextBox
	Public WithEvents cmbProviders As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdPrevious As System.Windows.Forms.Button
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdLast As System.Windows.Forms.Button
	Public WithEvents cmdFirst As System.Windows.Forms.Button
	Public WithEvents cmdClearAll As System.Windows.Forms.Button
	Public WithEvents cmdSaveRecord As System.Windows.Forms.Button
	Public WithEvents cmdClearSign As System.Windows.Forms.Button
	Public WithEvents cmbImageType1 As System.Windows.Forms.ComboBox
	Public WithEvents cmdStartSign As System.Windows.Forms.Button
	Public WithEvents picSign As System.Windows.Forms.PictureBox
	Public WithEvents esCapture1 As AxeSign3.AxesCapture
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSample))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.txtFolderName = New System.Windows.Forms.TextBox
        Me.txtSignerName = New System.Windows.Forms.TextBox
        Me.cmbProviders = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdLast = New System.Windows.Forms.Button
        Me.cmdFirst = New System.Windows.Forms.Button
        Me.cmdClearAll = New System.Windows.Forms.Button
        Me.cmdSaveRecord = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdClearSign = New System.Windows.Forms.Button
        Me.cmbImageType1 = New System.Windows.Forms.ComboBox
        Me.cmdStartSign = New System.Windows.Forms.Button
        Me.picSign = New System.Windows.Forms.PictureBox
        Me.esCapture1 = New AxeSign3.AxesCapture
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.picSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdBrowse)
        Me.Frame3.Controls.Add(Me.txtFolderName)
        Me.Frame3.Controls.Add(Me.txtSignerName)
        Me.Frame3.Controls.Add(Me.cmbProviders)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(545, 121)
        Me.Frame3.TabIndex = 15
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " General "
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Image = CType(resources.GetObject("cmdBrowse.Image"), System.Drawing.Image)
        Me.cmdBrowse.Location = New System.Drawing.Point(504, 56)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(25, 24)
        Me.cmdBrowse.TabIndex = 22
        Me.cmdBrowse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'txtFolderName
        '
        Me.txtFolderName.AcceptsReturn = True
        Me.txtFolderName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFolderName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFolderName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFolderName.Location = New System.Drawing.Point(8, 56)
        Me.txtFolderName.MaxLength = 0
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFolderName.Size = New System.Drawing.Size(481, 20)
        Me.txtFolderName.TabIndex = 21
        '
        'txtSignerName
        '
        Me.txtSignerName.AcceptsReturn = True
        Me.txtSignerName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSignerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSignerName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignerName.Location = New System.Drawing.Point(136, 83)
        Me.txtSignerName.MaxLength = 25
        Me.txtSignerName.Name = "txtSignerName"
        Me.txtSignerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSignerName.Size = New System.Drawing.Size(185, 20)
        Me.txtSignerName.TabIndex = 19
        '
        'cmbProviders
        '
        Me.cmbProviders.BackColor = System.Drawing.SystemColors.Window
        Me.cmbProviders.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbProviders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProviders.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProviders.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbProviders.Location = New System.Drawing.Point(104, 16)
        Me.cmbProviders.Name = "cmbProviders"
        Me.cmbProviders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbProviders.Size = New System.Drawing.Size(425, 22)
        Me.cmbProviders.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(128, 14)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Enter Signer Name Here :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 14)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Select ePad Type :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(233, 14)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Select destination folder for your graphic files :"
        '
        'cmdPrevious
        '
        Me.cmdPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevious.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevious.Location = New System.Drawing.Point(449, 352)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevious.Size = New System.Drawing.Size(33, 25)
        Me.cmdPrevious.TabIndex = 11
        Me.cmdPrevious.Text = "<"
        Me.cmdPrevious.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(482, 352)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(33, 25)
        Me.cmdNext.TabIndex = 10
        Me.cmdNext.Text = ">"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdLast
        '
        Me.cmdLast.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLast.Location = New System.Drawing.Point(515, 352)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLast.Size = New System.Drawing.Size(33, 25)
        Me.cmdLast.TabIndex = 9
        Me.cmdLast.Text = ">>"
        Me.cmdLast.UseVisualStyleBackColor = False
        '
        'cmdFirst
        '
        Me.cmdFirst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFirst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFirst.Location = New System.Drawing.Point(416, 352)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFirst.Size = New System.Drawing.Size(33, 25)
        Me.cmdFirst.TabIndex = 8
        Me.cmdFirst.Text = "<<"
        Me.cmdFirst.UseVisualStyleBackColor = False
        '
        'cmdClearAll
        '
        Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAll.Location = New System.Drawing.Point(136, 352)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAll.Size = New System.Drawing.Size(105, 25)
        Me.cmdClearAll.TabIndex = 7
        Me.cmdClearAll.Text = "Clear &All"
        Me.cmdClearAll.UseVisualStyleBackColor = False
        '
        'cmdSaveRecord
        '
        Me.cmdSaveRecord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveRecord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveRecord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveRecord.Location = New System.Drawing.Point(16, 352)
        Me.cmdSaveRecord.Name = "cmdSaveRecord"
        Me.cmdSaveRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveRecord.Size = New System.Drawing.Size(105, 25)
        Me.cmdSaveRecord.TabIndex = 6
        Me.cmdSaveRecord.Text = "Save"
        Me.cmdSaveRecord.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdClearSign)
        Me.Frame1.Controls.Add(Me.cmbImageType1)
        Me.Frame1.Controls.Add(Me.cmdStartSign)
        Me.Frame1.Controls.Add(Me.picSign)
        Me.Frame1.Controls.Add(Me.esCapture1)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 136)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(545, 193)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Signature Image Capture"
        '
        'cmdClearSign
        '
        Me.cmdClearSign.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearSign.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearSign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearSign.Location = New System.Drawing.Point(96, 152)
        Me.cmdClearSign.Name = "cmdClearSign"
        Me.cmdClearSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearSign.Size = New System.Drawing.Size(77, 27)
        Me.cmdClearSign.TabIndex = 14
        Me.cmdClearSign.Text = "&Clear Sign"
        Me.cmdClearSign.UseVisualStyleBackColor = False
        '
        'cmbImageType1
        '
        Me.cmbImageType1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbImageType1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbImageType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageType1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImageType1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbImageType1.Items.AddRange(New Object() {"BMP", "JPEG", "GIF"})
        Me.cmbImageType1.Location = New System.Drawing.Point(96, 20)
        Me.cmbImageType1.Name = "cmbImageType1"
        Me.cmbImageType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbImageType1.Size = New System.Drawing.Size(169, 22)
        Me.cmbImageType1.TabIndex = 13
        '
        'cmdStartSign
        '
        Me.cmdStartSign.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartSign.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartSign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartSign.Location = New System.Drawing.Point(188, 152)
        Me.cmdStartSign.Name = "cmdStartSign"
        Me.cmdStartSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartSign.Size = New System.Drawing.Size(77, 27)
        Me.cmdStartSign.TabIndex = 0
        Me.cmdStartSign.Text = "&Start Sign"
        Me.cmdStartSign.UseVisualStyleBackColor = False
        '
        'picSign
        '
        Me.picSign.BackColor = System.Drawing.SystemColors.Window
        Me.picSign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSign.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSign.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSign.Location = New System.Drawing.Point(368, 48)
        Me.picSign.Name = "picSign"
        Me.picSign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSign.Size = New System.Drawing.Size(169, 89)
        Me.picSign.TabIndex = 2
        Me.picSign.TabStop = False
        '
        'esCapture1
        '
        Me.esCapture1.Enabled = True
        Me.esCapture1.Location = New System.Drawing.Point(96, 48)
        Me.esCapture1.Name = "esCapture1"
        Me.esCapture1.OcxState = CType(resources.GetObject("esCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.esCapture1.Size = New System.Drawing.Size(169, 89)
        Me.esCapture1.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(30, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 14)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Image Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(90, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Signature Object:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(280, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Signature Image:"
        '
        'frmSample
        '
        Me.AcceptButton = Me.cmdSaveRecord
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(566, 400)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdPrevious)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdLast)
        Me.Controls.Add(Me.cmdFirst)
        Me.Controls.Add(Me.cmdClearAll)
        Me.Controls.Add(Me.cmdSaveRecord)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmSample"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VeldaTix Image Grabber"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.picSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.esCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
