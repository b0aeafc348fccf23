Partial Class frmSDKSample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents frmShowWithSignature As System.Windows.Forms.GroupBox
    Friend WithEvents chkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkLabels As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkCross As System.Windows.Forms.CheckBox
    Friend WithEvents chkName As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClearAll As System.Windows.Forms.Button
    Friend WithEvents cmdVerifyDocument As System.Windows.Forms.Button
    Friend WithEvents cmdStartSign As System.Windows.Forms.Button
    Friend WithEvents cmdGetSignDetails As System.Windows.Forms.Button
    Friend WithEvents txtHashData As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveImage As System.Windows.Forms.Button
    Friend WithEvents cmdOpenSign As System.Windows.Forms.Button
    Friend WithEvents cmdGetSignData As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSignerDetails As System.Windows.Forms.Button
    Friend WithEvents lblSignature As System.Windows.Forms.Label
    Friend WithEvents lblHashData As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txteMail As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtOrg As System.Windows.Forms.TextBox
    Friend WithEvents txtOrgUnit As System.Windows.Forms.TextBox
    Friend WithEvents txtSignerName As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lbleMail As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents PrintDoc1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblOrg As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lblOrgUnit As System.Windows.Forms.Label
    Friend WithEvents lblSignerName As System.Windows.Forms.Label
    Friend WithEvents CDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents lblBtnStyle As System.Windows.Forms.Label
    Friend WithEvents VeldaTix1 As AxeSign3.AxesCapture
    Friend WithEvents frmSignAppearanceOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSetAppOptions As System.Windows.Forms.Button
    Friend WithEvents cmdCloseConnection As System.Windows.Forms.Button
    Friend WithEvents txtColor As System.Windows.Forms.TextBox
    Friend WithEvents CmdColor As System.Windows.Forms.Button
    Friend WithEvents optAliasing As System.Windows.Forms.RadioButton
    Friend WithEvents txtThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents optThickness As System.Windows.Forms.RadioButton
    Friend WithEvents fraSignProcess As System.Windows.Forms.GroupBox
    Friend WithEvents chkMaxEnlargementFactor As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableWhiteSpaceRemoval As System.Windows.Forms.CheckBox
    Friend WithEvents txtEnlargementFactor As System.Windows.Forms.TextBox
    Friend WithEvents chkShowSignDlg As System.Windows.Forms.CheckBox
    Friend WithEvents LabelConnectedDevice As System.Windows.Forms.Label
    Friend WithEvents lblConnectedDevice As System.Windows.Forms.Label
    Friend WithEvents lblft As System.Windows.Forms.Label
    Friend WithEvents lblft1 As System.Windows.Forms.Label
    Friend WithEvents lblConnectedDevices As System.Windows.Forms.Label
    Friend WithEvents cmbBut As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSDKSample))
        Me.frmShowWithSignature = New System.Windows.Forms.GroupBox
        Me.chkShowSignDlg = New System.Windows.Forms.CheckBox
        Me.chkLocation = New System.Windows.Forms.CheckBox
        Me.chkDate = New System.Windows.Forms.CheckBox
        Me.chkLabels = New System.Windows.Forms.CheckBox
        Me.chkLogo = New System.Windows.Forms.CheckBox
        Me.chkCross = New System.Windows.Forms.CheckBox
        Me.chkName = New System.Windows.Forms.CheckBox
        Me.cmdClearAll = New System.Windows.Forms.Button
        Me.cmdVerifyDocument = New System.Windows.Forms.Button
        Me.cmdStartSign = New System.Windows.Forms.Button
        Me.cmdGetSignDetails = New System.Windows.Forms.Button
        Me.txtHashData = New System.Windows.Forms.TextBox
        Me.cmdSaveImage = New System.Windows.Forms.Button
        Me.cmdOpenSign = New System.Windows.Forms.Button
        Me.cmdGetSignData = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdSignerDetails = New System.Windows.Forms.Button
        Me.lblSignature = New System.Windows.Forms.Label
        Me.lblHashData = New System.Windows.Forms.Label
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.txteMail = New System.Windows.Forms.TextBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.txtState = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtOrg = New System.Windows.Forms.TextBox
        Me.txtOrgUnit = New System.Windows.Forms.TextBox
        Me.txtSignerName = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lbleMail = New System.Windows.Forms.Label
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.PrintDoc1 = New System.Drawing.Printing.PrintDocument
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblOrg = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.lblOrgUnit = New System.Windows.Forms.Label
        Me.lblSignerName = New System.Windows.Forms.Label
        Me.CDialog = New System.Windows.Forms.ColorDialog
        Me.lblBtnStyle = New System.Windows.Forms.Label
        Me.cmbBut = New System.Windows.Forms.ComboBox
        Me.frmSignAppearanceOptions = New System.Windows.Forms.GroupBox
        Me.txtThickness = New System.Windows.Forms.NumericUpDown
        Me.optThickness = New System.Windows.Forms.RadioButton
        Me.optAliasing = New System.Windows.Forms.RadioButton
        Me.CmdColor = New System.Windows.Forms.Button
        Me.txtColor = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSetAppOptions = New System.Windows.Forms.Button
        Me.cmdCloseConnection = New System.Windows.Forms.Button
        Me.fraSignProcess = New System.Windows.Forms.GroupBox
        Me.txtEnlargementFactor = New System.Windows.Forms.TextBox
        Me.chkMaxEnlargementFactor = New System.Windows.Forms.CheckBox
        Me.chkEnableWhiteSpaceRemoval = New System.Windows.Forms.CheckBox
        Me.LabelConnectedDevice = New System.Windows.Forms.Label
        Me.lblConnectedDevice = New System.Windows.Forms.Label
        Me.lblft = New System.Windows.Forms.Label
        Me.lblft1 = New System.Windows.Forms.Label
        Me.VeldaTix1 = New AxeSign3.AxesCapture
        Me.lblConnectedDevices = New System.Windows.Forms.Label
        Me.frmShowWithSignature.SuspendLayout()
        Me.frmSignAppearanceOptions.SuspendLayout()
        CType(Me.txtThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSignProcess.SuspendLayout()
        CType(Me.VeldaTix1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmShowWithSignature
        '
        Me.frmShowWithSignature.Controls.Add(Me.chkShowSignDlg)
        Me.frmShowWithSignature.Controls.Add(Me.chkLocation)
        Me.frmShowWithSignature.Controls.Add(Me.chkDate)
        Me.frmShowWithSignature.Controls.Add(Me.chkLabels)
        Me.frmShowWithSignature.Controls.Add(Me.chkLogo)
        Me.frmShowWithSignature.Controls.Add(Me.chkCross)
        Me.frmShowWithSignature.Controls.Add(Me.chkName)
        Me.frmShowWithSignature.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmShowWithSignature.Location = New System.Drawing.Point(266, 97)
        Me.frmShowWithSignature.Name = "frmShowWithSignature"
        Me.frmShowWithSignature.Size = New System.Drawing.Size(336, 129)
        Me.frmShowWithSignature.TabIndex = 10
        Me.frmShowWithSignature.TabStop = False
        Me.frmShowWithSignature.Text = "Show with Signature"
        '
        'chkShowSignDlg
        '
        Me.chkShowSignDlg.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.chkShowSignDlg.AutoSize = True
        Me.chkShowSignDlg.Location = New System.Drawing.Point(16, 106)
        Me.chkShowSignDlg.Name = "chkShowSignDlg"
        Me.chkShowSignDlg.Size = New System.Drawing.Size(171, 17)
        Me.chkShowSignDlg.TabIndex = 17
        Me.chkShowSignDlg.Text = "Show signature capture dialog"
        Me.chkShowSignDlg.UseVisualStyleBackColor = True
        '
        'chkLocation
        '
        Me.chkLocation.Location = New System.Drawing.Point(104, 48)
        Me.chkLocation.Name = "chkLocation"
        Me.chkLocation.Size = New System.Drawing.Size(72, 24)
        Me.chkLocation.TabIndex = 14
        Me.chkLocation.Text = "Location"
        '
        'chkDate
        '
        Me.chkDate.Checked = True
        Me.chkDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDate.Location = New System.Drawing.Point(104, 21)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Size = New System.Drawing.Size(56, 24)
        Me.chkDate.TabIndex = 11
        Me.chkDate.Text = "Date"
        '
        'chkLabels
        '
        Me.chkLabels.Location = New System.Drawing.Point(16, 45)
        Me.chkLabels.Name = "chkLabels"
        Me.chkLabels.Size = New System.Drawing.Size(64, 24)
        Me.chkLabels.TabIndex = 12
        Me.chkLabels.Text = "Labels"
        '
        'chkLogo
        '
        Me.chkLogo.Checked = True
        Me.chkLogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogo.Location = New System.Drawing.Point(181, 21)
        Me.chkLogo.Name = "chkLogo"
        Me.chkLogo.Size = New System.Drawing.Size(56, 24)
        Me.chkLogo.TabIndex = 13
        Me.chkLogo.Text = "Logo"
        '
        'chkCross
        '
        Me.chkCross.Location = New System.Drawing.Point(16, 75)
        Me.chkCross.Name = "chkCross"
        Me.chkCross.Size = New System.Drawing.Size(176, 24)
        Me.chkCross.TabIndex = 16
        Me.chkCross.Text = "Cross when contents modified"
        '
        'chkName
        '
        Me.chkName.Checked = True
        Me.chkName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkName.Location = New System.Drawing.Point(16, 21)
        Me.chkName.Name = "chkName"
        Me.chkName.Size = New System.Drawing.Size(56, 24)
        Me.chkName.TabIndex = 10
        Me.chkName.Text = "Name"
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearAll.Location = New System.Drawing.Point(169, 421)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(136, 22)
        Me.cmdClearAll.TabIndex = 21
        Me.cmdClearAll.Text = "Clear All"
        '
        'cmdVerifyDocument
        '
        Me.cmdVerifyDocument.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVerifyDocument.Location = New System.Drawing.Point(169, 455)
        Me.cmdVerifyDocument.Name = "cmdVerifyDocument"
        Me.cmdVerifyDocument.Size = New System.Drawing.Size(136, 22)
        Me.cmdVerifyDocument.TabIndex = 24
        Me.cmdVerifyDocument.Text = "Verify Document"
        '
        'cmdStartSign
        '
        Me.cmdStartSign.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartSign.Location = New System.Drawing.Point(311, 385)
        Me.cmdStartSign.Name = "cmdStartSign"
        Me.cmdStartSign.Size = New System.Drawing.Size(136, 22)
        Me.cmdStartSign.TabIndex = 19
        Me.cmdStartSign.Text = "Start Sign"
        '
        'cmdGetSignDetails
        '
        Me.cmdGetSignDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetSignDetails.Location = New System.Drawing.Point(463, 421)
        Me.cmdGetSignDetails.Name = "cmdGetSignDetails"
        Me.cmdGetSignDetails.Size = New System.Drawing.Size(136, 22)
        Me.cmdGetSignDetails.TabIndex = 23
        Me.cmdGetSignDetails.Text = "Get Sign Details"
        '
        'txtHashData
        '
        Me.txtHashData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHashData.Location = New System.Drawing.Point(84, 223)
        Me.txtHashData.Name = "txtHashData"
        Me.txtHashData.Size = New System.Drawing.Size(152, 21)
        Me.txtHashData.TabIndex = 9
        '
        'cmdSaveImage
        '
        Me.cmdSaveImage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveImage.Location = New System.Drawing.Point(16, 455)
        Me.cmdSaveImage.Name = "cmdSaveImage"
        Me.cmdSaveImage.Size = New System.Drawing.Size(136, 22)
        Me.cmdSaveImage.TabIndex = 25
        Me.cmdSaveImage.Text = "Save Signature Image"
        '
        'cmdOpenSign
        '
        Me.cmdOpenSign.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenSign.Location = New System.Drawing.Point(311, 421)
        Me.cmdOpenSign.Name = "cmdOpenSign"
        Me.cmdOpenSign.Size = New System.Drawing.Size(136, 22)
        Me.cmdOpenSign.TabIndex = 22
        Me.cmdOpenSign.Text = "Open Sign"
        '
        'cmdGetSignData
        '
        Me.cmdGetSignData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetSignData.Location = New System.Drawing.Point(463, 385)
        Me.cmdGetSignData.Name = "cmdGetSignData"
        Me.cmdGetSignData.Size = New System.Drawing.Size(136, 22)
        Me.cmdGetSignData.TabIndex = 20
        Me.cmdGetSignData.Text = "Get Sign Data"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(311, 455)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(136, 22)
        Me.cmdPrint.TabIndex = 26
        Me.cmdPrint.Text = "Print"
        '
        'cmdSignerDetails
        '
        Me.cmdSignerDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSignerDetails.Location = New System.Drawing.Point(16, 385)
        Me.cmdSignerDetails.Name = "cmdSignerDetails"
        Me.cmdSignerDetails.Size = New System.Drawing.Size(136, 22)
        Me.cmdSignerDetails.TabIndex = 18
        Me.cmdSignerDetails.Text = "Set Signer Details"
        '
        'lblSignature
        '
        Me.lblSignature.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignature.Location = New System.Drawing.Point(12, 263)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(64, 16)
        Me.lblSignature.TabIndex = 60
        Me.lblSignature.Text = "Signature:"
        '
        'lblHashData
        '
        Me.lblHashData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHashData.Location = New System.Drawing.Point(12, 223)
        Me.lblHashData.Name = "lblHashData"
        Me.lblHashData.Size = New System.Drawing.Size(64, 21)
        Me.lblHashData.TabIndex = 58
        Me.lblHashData.Text = "Hash Data:"
        '
        'txtLocation
        '
        Me.txtLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation.Location = New System.Drawing.Point(84, 185)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(152, 21)
        Me.txtLocation.TabIndex = 8
        '
        'txteMail
        '
        Me.txteMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteMail.Location = New System.Drawing.Point(84, 160)
        Me.txteMail.Name = "txteMail"
        Me.txteMail.Size = New System.Drawing.Size(152, 21)
        Me.txteMail.TabIndex = 6
        '
        'txtCountry
        '
        Me.txtCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.Location = New System.Drawing.Point(84, 136)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(152, 21)
        Me.txtCountry.TabIndex = 5
        '
        'txtState
        '
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(84, 112)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(152, 21)
        Me.txtState.TabIndex = 4
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(84, 88)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(152, 21)
        Me.txtCity.TabIndex = 3
        '
        'txtOrg
        '
        Me.txtOrg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrg.Location = New System.Drawing.Point(84, 64)
        Me.txtOrg.Name = "txtOrg"
        Me.txtOrg.Size = New System.Drawing.Size(152, 21)
        Me.txtOrg.TabIndex = 2
        '
        'txtOrgUnit
        '
        Me.txtOrgUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrgUnit.Location = New System.Drawing.Point(84, 40)
        Me.txtOrgUnit.Name = "txtOrgUnit"
        Me.txtOrgUnit.Size = New System.Drawing.Size(152, 21)
        Me.txtOrgUnit.TabIndex = 1
        '
        'txtSignerName
        '
        Me.txtSignerName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignerName.Location = New System.Drawing.Point(84, 16)
        Me.txtSignerName.Name = "txtSignerName"
        Me.txtSignerName.Size = New System.Drawing.Size(152, 21)
        Me.txtSignerName.TabIndex = 0
        '
        'lblLocation
        '
        Me.lblLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(12, 185)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(80, 16)
        Me.lblLocation.TabIndex = 48
        Me.lblLocation.Text = "Location:"
        '
        'lbleMail
        '
        Me.lbleMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleMail.Location = New System.Drawing.Point(12, 160)
        Me.lbleMail.Name = "lbleMail"
        Me.lbleMail.Size = New System.Drawing.Size(80, 16)
        Me.lbleMail.TabIndex = 46
        Me.lbleMail.Text = "eMail"
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(12, 136)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(80, 16)
        Me.lblCountry.TabIndex = 45
        Me.lblCountry.Text = "Country:"
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(12, 112)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(80, 16)
        Me.lblState.TabIndex = 44
        Me.lblState.Text = "State:"
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(12, 88)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(80, 16)
        Me.lblCity.TabIndex = 43
        Me.lblCity.Text = "City:"
        '
        'lblOrg
        '
        Me.lblOrg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrg.Location = New System.Drawing.Point(12, 64)
        Me.lblOrg.Name = "lblOrg"
        Me.lblOrg.Size = New System.Drawing.Size(80, 16)
        Me.lblOrg.TabIndex = 42
        Me.lblOrg.Text = "Org:"
        '
        'lblOrgUnit
        '
        Me.lblOrgUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrgUnit.Location = New System.Drawing.Point(12, 40)
        Me.lblOrgUnit.Name = "lblOrgUnit"
        Me.lblOrgUnit.Size = New System.Drawing.Size(80, 16)
        Me.lblOrgUnit.TabIndex = 41
        Me.lblOrgUnit.Text = "Org. Unit:"
        '
        'lblSignerName
        '
        Me.lblSignerName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignerName.Location = New System.Drawing.Point(12, 16)
        Me.lblSignerName.Name = "lblSignerName"
        Me.lblSignerName.Size = New System.Drawing.Size(80, 16)
        Me.lblSignerName.TabIndex = 40
        Me.lblSignerName.Text = "Signer Name:"
        '
        'lblBtnStyle
        '
        Me.lblBtnStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBtnStyle.Location = New System.Drawing.Point(268, 348)
        Me.lblBtnStyle.Name = "lblBtnStyle"
        Me.lblBtnStyle.Size = New System.Drawing.Size(72, 16)
        Me.lblBtnStyle.TabIndex = 74
        Me.lblBtnStyle.Text = "Button Style:"
        '
        'cmbBut
        '
        Me.cmbBut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBut.Items.AddRange(New Object() {"BT_OK", "BT_OK_CLEAR", "BT_OK_CANCEL", "BT_OK_CLEAR_CANCEL", "BT_NONE"})
        Me.cmbBut.Location = New System.Drawing.Point(340, 346)
        Me.cmbBut.Name = "cmbBut"
        Me.cmbBut.Size = New System.Drawing.Size(152, 21)
        Me.cmbBut.TabIndex = 17
        '
        'frmSignAppearanceOptions
        '
        Me.frmSignAppearanceOptions.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.frmSignAppearanceOptions.Controls.Add(Me.txtThickness)
        Me.frmSignAppearanceOptions.Controls.Add(Me.optThickness)
        Me.frmSignAppearanceOptions.Controls.Add(Me.optAliasing)
        Me.frmSignAppearanceOptions.Controls.Add(Me.CmdColor)
        Me.frmSignAppearanceOptions.Controls.Add(Me.txtColor)
        Me.frmSignAppearanceOptions.Controls.Add(Me.Label2)
        Me.frmSignAppearanceOptions.Location = New System.Drawing.Point(265, 14)
        Me.frmSignAppearanceOptions.Name = "frmSignAppearanceOptions"
        Me.frmSignAppearanceOptions.Size = New System.Drawing.Size(337, 78)
        Me.frmSignAppearanceOptions.TabIndex = 76
        Me.frmSignAppearanceOptions.TabStop = False
        Me.frmSignAppearanceOptions.Text = "Signature Appearance Options"
        '
        'txtThickness
        '
        Me.txtThickness.Location = New System.Drawing.Point(250, 51)
        Me.txtThickness.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtThickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtThickness.Name = "txtThickness"
        Me.txtThickness.ReadOnly = True
        Me.txtThickness.Size = New System.Drawing.Size(33, 20)
        Me.txtThickness.TabIndex = 5
        Me.txtThickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'optThickness
        '
        Me.optThickness.AutoSize = True
        Me.optThickness.Location = New System.Drawing.Point(148, 54)
        Me.optThickness.Name = "optThickness"
        Me.optThickness.Size = New System.Drawing.Size(96, 17)
        Me.optThickness.TabIndex = 4
        Me.optThickness.TabStop = True
        Me.optThickness.Text = "Use Thickness"
        Me.optThickness.UseVisualStyleBackColor = True
        '
        'optAliasing
        '
        Me.optAliasing.AutoSize = True
        Me.optAliasing.Checked = True
        Me.optAliasing.Location = New System.Drawing.Point(20, 54)
        Me.optAliasing.Name = "optAliasing"
        Me.optAliasing.Size = New System.Drawing.Size(110, 17)
        Me.optAliasing.TabIndex = 3
        Me.optAliasing.TabStop = True
        Me.optAliasing.Text = "Use Anti - Aliasing"
        Me.optAliasing.UseVisualStyleBackColor = True
        '
        'CmdColor
        '
        Me.CmdColor.Location = New System.Drawing.Point(102, 24)
        Me.CmdColor.Name = "CmdColor"
        Me.CmdColor.Size = New System.Drawing.Size(24, 20)
        Me.CmdColor.TabIndex = 2
        Me.CmdColor.Text = "..."
        Me.CmdColor.UseVisualStyleBackColor = True
        '
        'txtColor
        '
        Me.txtColor.BackColor = System.Drawing.Color.Black
        Me.txtColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtColor.Enabled = False
        Me.txtColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.ForeColor = System.Drawing.Color.Black
        Me.txtColor.Location = New System.Drawing.Point(75, 24)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.ReadOnly = True
        Me.txtColor.Size = New System.Drawing.Size(24, 21)
        Me.txtColor.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Pen Color :"
        '
        'cmdSetAppOptions
        '
        Me.cmdSetAppOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetAppOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetAppOptions.Location = New System.Drawing.Point(169, 385)
        Me.cmdSetAppOptions.Name = "cmdSetAppOptions"
        Me.cmdSetAppOptions.Size = New System.Drawing.Size(136, 22)
        Me.cmdSetAppOptions.TabIndex = 19
        Me.cmdSetAppOptions.Text = "Set Sign App Options"
        Me.cmdSetAppOptions.UseVisualStyleBackColor = True
        '
        'cmdCloseConnection
        '
        Me.cmdCloseConnection.Location = New System.Drawing.Point(16, 421)
        Me.cmdCloseConnection.Name = "cmdCloseConnection"
        Me.cmdCloseConnection.Size = New System.Drawing.Size(136, 22)
        Me.cmdCloseConnection.TabIndex = 26
        Me.cmdCloseConnection.Text = "Close Connection"
        Me.cmdCloseConnection.UseVisualStyleBackColor = True
        '
        'fraSignProcess
        '
        Me.fraSignProcess.Controls.Add(Me.txtEnlargementFactor)
        Me.fraSignProcess.Controls.Add(Me.chkMaxEnlargementFactor)
        Me.fraSignProcess.Controls.Add(Me.chkEnableWhiteSpaceRemoval)
        Me.fraSignProcess.Location = New System.Drawing.Point(268, 232)
        Me.fraSignProcess.Name = "fraSignProcess"
        Me.fraSignProcess.Size = New System.Drawing.Size(335, 77)
        Me.fraSignProcess.TabIndex = 77
        Me.fraSignProcess.TabStop = False
        Me.fraSignProcess.Text = "Signature Processing "
        '
        'txtEnlargementFactor
        '
        Me.txtEnlargementFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnlargementFactor.Enabled = False
        Me.txtEnlargementFactor.Location = New System.Drawing.Point(181, 46)
        Me.txtEnlargementFactor.Name = "txtEnlargementFactor"
        Me.txtEnlargementFactor.Size = New System.Drawing.Size(34, 20)
        Me.txtEnlargementFactor.TabIndex = 2
        Me.txtEnlargementFactor.Text = "1.25"
        Me.txtEnlargementFactor.WordWrap = False
        '
        'chkMaxEnlargementFactor
        '
        Me.chkMaxEnlargementFactor.AutoSize = True
        Me.chkMaxEnlargementFactor.Enabled = False
        Me.chkMaxEnlargementFactor.Location = New System.Drawing.Point(10, 48)
        Me.chkMaxEnlargementFactor.Name = "chkMaxEnlargementFactor"
        Me.chkMaxEnlargementFactor.Size = New System.Drawing.Size(165, 17)
        Me.chkMaxEnlargementFactor.TabIndex = 1
        Me.chkMaxEnlargementFactor.Text = "Maximum Enlargement Factor"
        Me.chkMaxEnlargementFactor.UseVisualStyleBackColor = True
        '
        'chkEnableWhiteSpaceRemoval
        '
        Me.chkEnableWhiteSpaceRemoval.AutoSize = True
        Me.chkEnableWhiteSpaceRemoval.Location = New System.Drawing.Point(10, 23)
        Me.chkEnableWhiteSpaceRemoval.Name = "chkEnableWhiteSpaceRemoval"
        Me.chkEnableWhiteSpaceRemoval.Size = New System.Drawing.Size(133, 17)
        Me.chkEnableWhiteSpaceRemoval.TabIndex = 0
        Me.chkEnableWhiteSpaceRemoval.Text = "White Space Removal"
        Me.chkEnableWhiteSpaceRemoval.UseVisualStyleBackColor = True
        '
        'LabelConnectedDevice
        '
        Me.LabelConnectedDevice.AutoSize = True
        Me.LabelConnectedDevice.Location = New System.Drawing.Point(266, 322)
        Me.LabelConnectedDevice.Name = "LabelConnectedDevice"
        Me.LabelConnectedDevice.Size = New System.Drawing.Size(102, 13)
        Me.LabelConnectedDevice.TabIndex = 78
        Me.LabelConnectedDevice.Text = "Connected Device :"
        '
        'lblConnectedDevice
        '
        Me.lblConnectedDevice.AutoSize = True
        Me.lblConnectedDevice.Location = New System.Drawing.Point(411, 322)
        Me.lblConnectedDevice.Name = "lblConnectedDevice"
        Me.lblConnectedDevice.Size = New System.Drawing.Size(0, 13)
        Me.lblConnectedDevice.TabIndex = 79
        '
        'lblft
        '
        Me.lblft.AutoSize = True
        Me.lblft.Location = New System.Drawing.Point(302, 386)
        Me.lblft.MaximumSize = New System.Drawing.Size(3075, 0)
        Me.lblft.Name = "lblft"
        Me.lblft.Size = New System.Drawing.Size(0, 13)
        Me.lblft.TabIndex = 80
        '
        'lblft1
        '
        Me.lblft1.AutoSize = True
        Me.lblft1.Location = New System.Drawing.Point(268, 369)
        Me.lblft1.Name = "lblft1"
        Me.lblft1.Size = New System.Drawing.Size(22, 13)
        Me.lblft1.TabIndex = 82
        Me.lblft1.Text = "     "
        '
        'VeldaTix1
        '
        Me.VeldaTix1.Enabled = True
        Me.VeldaTix1.Location = New System.Drawing.Point(86, 267)
        Me.VeldaTix1.Name = "VeldaTix1"
        Me.VeldaTix1.OcxState = CType(resources.GetObject("VeldaTix1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VeldaTix1.Size = New System.Drawing.Size(149, 81)
        Me.VeldaTix1.TabIndex = 75
        '
        'lblConnectedDevices
        '
        Me.lblConnectedDevices.AutoSize = True
        Me.lblConnectedDevices.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConnectedDevices.UseCompatibleTextRendering = True
        Me.lblConnectedDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectedDevices.Location = New System.Drawing.Point(373, 320)
        Me.lblConnectedDevices.Name = "lblConnectedDevices"
        Me.lblConnectedDevices.Size = New System.Drawing.Size(13, 15)
        Me.lblConnectedDevices.TabIndex = 83
        Me.lblConnectedDevices.Text = " "
        '
        'frmSDKSample
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(617, 492)
        Me.Controls.Add(Me.lblConnectedDevices)
        Me.Controls.Add(Me.lblft1)
        Me.Controls.Add(Me.lblft)
        Me.Controls.Add(Me.lblConnectedDevice)
        Me.Controls.Add(Me.LabelConnectedDevice)
        Me.Controls.Add(Me.fraSignProcess)
        Me.Controls.Add(Me.cmdCloseConnection)
        Me.Controls.Add(Me.cmdSetAppOptions)
        Me.Controls.Add(Me.frmSignAppearanceOptions)
        Me.Controls.Add(Me.VeldaTix1)
        Me.Controls.Add(Me.cmbBut)
        Me.Controls.Add(Me.lblBtnStyle)
        Me.Controls.Add(Me.cmdVerifyDocument)
        Me.Controls.Add(Me.cmdStartSign)
        Me.Controls.Add(Me.cmdGetSignDetails)
        Me.Controls.Add(Me.txtHashData)
        Me.Controls.Add(Me.cmdSaveImage)
        Me.Controls.Add(Me.cmdOpenSign)
        Me.Controls.Add(Me.cmdGetSignData)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSignerDetails)
        Me.Controls.Add(Me.lblSignature)
        Me.Controls.Add(Me.lblHashData)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.txteMail)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtOrg)
        Me.Controls.Add(Me.txtOrgUnit)
        Me.Controls.Add(Me.txtSignerName)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lbleMail)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblOrg)
        Me.Controls.Add(Me.lblOrgUnit)
        Me.Controls.Add(Me.lblSignerName)
        Me.Controls.Add(Me.frmShowWithSignature)
        Me.Controls.Add(Me.cmdClearAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSDKSample"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VeldaTix Capture SDK (ActiveX) Sample"
        Me.frmShowWithSignature.ResumeLayout(False)
        Me.frmShowWithSignature.PerformLayout()
        Me.frmSignAppearanceOptions.ResumeLayout(False)
        Me.frmSignAppearanceOptions.PerformLayout()
        CType(Me.txtThickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSignProcess.ResumeLayout(False)
        Me.fraSignProcess.PerformLayout()
        CType(Me.VeldaTix1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
