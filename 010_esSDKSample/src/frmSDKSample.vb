' Drives a signature-capture control from a sample Windows form. Most buttons copy text boxes,
' check boxes and combo settings onto the control and then call one of its methods. The SignData
' field links the steps: GetSignData fills it, OpenSign sends it back, and setting signer details,
' starting a new signature or applying appearance options all clear it. The same cross and
' white-space settings are applied in three handlers, so those handlers must stay in step. Other
' handlers only enable or disable inputs, check typed keys, or capture the form as an image for
' printing.
Imports eSign3
Public Class frmSDKSample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds the last signature data read with GetSignData; cmdOpenSign passes it to OpenSign, so
    ''' it is Nothing there unless GetSignData ran after the last clear.
    ''' </summary>
    Dim SignData As String
    Dim RetVal As Short

    ''' <summary>
    ''' Sends the eight trimmed signer fields in the order the control's SetSignerDetailsEx call
    ''' expects, then disables the button until cmdClearAll turns it back on.
    ''' </summary>
    Private Sub cmdSignerDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSignerDetails.Click

        ' Any saved signature data is dropped, because it was captured before these details were
        ' set.
        SignData = Nothing

        VeldaTix1.SetSignerDetailsEx(Trim(txtSignerName.Text), Trim(txtOrgUnit.Text), Trim(txtOrg.Text), _
            Trim(txtCity.Text), Trim(txtState.Text), Trim(txtCountry.Text), Trim(txteMail.Text), Trim(txtLocation.Text))

        cmdSignerDetails.Enabled = False

    End Sub

    ''' <summary>
    ''' Applies the hash text, cross mode and white-space settings, then starts a capture using the
    ''' button style picked in cmbBut.
    ''' </summary>
    Private Sub cmdStartSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartSign.Click

        SignData = Nothing
        ' The text set here is what cmdVerifyDocument later compares against, so the same text has
        ' to be present at verify time.
        VeldaTix1.HashData = txtHashData.Text

        If chkCross.Checked = True Then
            VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_MODIFIED
        Else
            VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_NONE
        End If

        ' The enlargement settings are only sent while white-space removal is on; with it off, the
        ' control keeps whatever enlargement values it already had.
        If chkEnableWhiteSpaceRemoval.Checked = True Then
            VeldaTix1.EnableWhiteSpaceRemoval = True
            If chkMaxEnlargementFactor.Checked = True Then
                VeldaTix1.EnableMaxEnlargementFeature = True
                'validate value
                If (Val(txtEnlargementFactor.Text) > 2.0) Or (Val(txtEnlargementFactor.Text) < 1.0) Then

                    ' Values outside 1.0 to 2.0 are reset: "3" gives Val 3 > 2.0, and "abc" gives
                    ' Val 0 < 1.0, so both become 1.25, while "1.5" is kept as typed.
                    MsgBox("The Maximum Enlargement Factor can only be in the range of 1.0 to 2.0. The default value of 1.25 will be used.", MsgBoxStyle.OkOnly, "VeldaTix")
                    txtEnlargementFactor.Text = "1.25"
                End If
                VeldaTix1.MaxEnlargementFactor = Val(txtEnlargementFactor.Text)
            Else
                VeldaTix1.EnableMaxEnlargementFeature = False
            End If
        Else
            VeldaTix1.EnableWhiteSpaceRemoval = False
        End If

        '1 - Yes, 0 - No
        '1st Parameter (Button Style) : -- Value --- Meaning
        '                                   0     BT_OK
        '                                   1     BT_OK_CLEAR
        '                                   2     BT_OK_CANCEL
        '                                   3     BT_OK_CLEAR_CANCEL
        '                                   4     BT_NONE 
        '2nd Parameter (ShowDialog) :      TRUE - Show the Capture Dialog (default)
        '                                   FALSE - Disables the dialog box 
        'In order to get the input from ClickPads in no dialog mode VeldaTix to be initialised
        'i.e. the VeldaTix1_OnFirstTouch()event should occur before doing the VeldaTix1.StartSign function call
        'User must do the Dialog Control themselves
        VeldaTix1.StartSign(cmbBut.SelectedIndex, chkShowSignDlg.Checked)
        ' With the dialog shown the status label is cleared; in no-dialog mode it keeps the text
        ' set by OnFirstTouch.
        If chkShowSignDlg.Checked = True Then
            lblft1.Text = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Reads the signer details back from the control into the text boxes, the reverse of
    ''' cmdSignerDetails_Click.
    ''' </summary>
    Private Sub cmdGetSignDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetSignDetails.Click

        Dim OrgUnit As String
        Dim City As String
        Dim State As String
        Dim Country As String
        Dim eMail As String
        Dim Location As String
        Dim Name As String
        Dim Org As String

        ' The eight variables are filled through by-reference arguments in the same order as
        ' SetSignerDetailsEx.
        VeldaTix1.GetSignerDetailsEx(Name, OrgUnit, Org, City, State, Country, eMail, Location)

        txtSignerName.Text = Name
        txtOrgUnit.Text = OrgUnit
        txtOrg.Text = Org
        txtCity.Text = City
        txtState.Text = State
        txtCountry.Text = Country
        txteMail.Text = eMail
        txtLocation.Text = Location

    End Sub

    ''' <summary>
    ''' Does nothing unless IsSigned returns 1. It reapplies the cross mode and hash text before
    ''' asking the control to check the content.
    ''' </summary>
    Private Sub cmdVerifyDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerifyDocument.Click

        If VeldaTix1.IsSigned = 1 Then
            If chkCross.Checked = True Then
                VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_MODIFIED
            Else
                VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_NONE
            End If

            VeldaTix1.HashData = txtHashData.Text

            ' Each known result code gets its own message; any other return value shows nothing.
            Select Case VeldaTix1.VerifyContents()

                Case 0
                    MsgBox("Hashed content not changed after signing.", vbInformation, "VeldaTix")

                Case 1
                    MsgBox("Hashed content changed after signing.", vbCritical, "VeldaTix")

                Case 2
                    MsgBox("Hashing was not implemented", vbInformation, "VeldaTix")

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Clears the signature and puts every input back to the defaults that the other handlers read,
    ''' re-enabling both one-shot buttons.
    ''' </summary>
    Private Sub cmdClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click

        VeldaTix1.ClearSign()

        cmdSignerDetails.Enabled = True
        cmdSetAppOptions.Enabled = True
        cmdSignerDetails.Enabled = True
        txtSignerName.Text = Nothing
        txtOrgUnit.Text = Nothing
        txtOrg.Text = Nothing
        txtCity.Text = Nothing
        txtState.Text = Nothing
        txtCountry.Text = Nothing
        txteMail.Text = Nothing
        txtLocation.Text = Nothing
        ' Black is the default ink colour; it later becomes OLE colour 0 in cmdSetAppOptions and
        ' cmdOpenSign.
        txtColor.BackColor = Color.Black
        chkLocation.Checked = False
        chkLabels.Checked = False
        chkCross.Checked = False
        chkEnableWhiteSpaceRemoval.Checked = False
        chkShowSignDlg.Checked = False

        chkName.Checked = True
        chkDate.Checked = True
        chkLogo.Checked = True
        ' Index 3 is the same default combo selection that frmSDKSample_Load sets.
        cmbBut.SelectedIndex = 3
        optAliasing.Checked = True
        optThickness.Checked = False
        txtThickness.Text = "2"
        txtThickness.Enabled = False
        chkEnableWhiteSpaceRemoval.Checked = False
        chkMaxEnlargementFactor.Checked = False
        txtEnlargementFactor.Text = "1.25"
        chkMaxEnlargementFactor.Enabled = False
        txtEnlargementFactor.Enabled = False

    End Sub

    ''' <summary>
    ''' The form picture is taken before the print dialog opens, so the image shows the form as it
    ''' was when Print was clicked.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        BuildFormImage()
        PrintDialog1.Document = PrintDoc1
        PrintDialog1.UseEXDialog = True
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDoc1.Print()
        End If
    End Sub


    Private printFont As Font
    Private printWholeForm As Boolean = False
    Private memImage As System.Drawing.Bitmap
    ''' <summary>
    ''' Draws the bitmap made by BuildFormImage at the page's top-left corner as a single page.
    ''' </summary>
    Private Sub PrintDoc1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc1.PrintPage
        ' This prints the captured form image on a single page.
        e.Graphics.DrawImage(memImage, 0, 0)
        '        Set e.HasMorePages to True if there is more data to print
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Captures the form's client area from the screen into memImage, freeing the previous bitmap
    ''' first so repeated prints do not pile up images.
    ''' </summary>
    Private Sub BuildFormImage()
        Dim gSource As System.Drawing.Graphics
        ' Make a bitmap for the form image.
        gSource = CreateGraphics()
        Dim sz As Size = Me.Size
        If memImage IsNot Nothing Then memImage.Dispose()
        memImage = New Bitmap(sz.Width, sz.Height, gSource)

        Using gCopy As Graphics = Graphics.FromImage(memImage)
            ' CopyFromScreen reads screen pixels, so any window lying over the form at this moment
            ' is copied as well.
            gCopy.CopyFromScreen(PointToScreen(Point.Empty), Point.Empty, Me.ClientRectangle.Size)
        End Using

        ' Free GDI resources.
        gSource.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the control's signature data in SignData and displays it; cmdOpenSign depends on this
    ''' step having run.
    ''' </summary>
    Private Sub cmdGetSignData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetSignData.Click

        SignData = VeldaTix1.GetSignData()
        MsgBox(SignData, vbInformation, "VeldaTix")

    End Sub

    ''' <summary>
    ''' Reapplies the hash, cross, white-space and appearance settings, then reopens the stored
    ''' SignData so it is shown with the current options.
    ''' </summary>
    Private Sub cmdOpenSign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenSign.Click

        VeldaTix1.HashData = txtHashData.Text
        If chkCross.Checked = True Then
            VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_MODIFIED
        Else
            VeldaTix1.Cross = eSign3._CrossStatus.SIGN_CROSS_NONE
        End If
        If chkEnableWhiteSpaceRemoval.Checked = True Then
            VeldaTix1.EnableWhiteSpaceRemoval = True
            If chkMaxEnlargementFactor.Checked = True Then
                VeldaTix1.EnableMaxEnlargementFeature = True
                'validate value
                If (Val(txtEnlargementFactor.Text) > 2.0) Or (Val(txtEnlargementFactor.Text) < 1.0) Then

                    MsgBox("The Maximum Enlargement Factor can only be in the range of 1.0 to 2.0. The default value of 1.25 will be used.", MsgBoxStyle.OkOnly, "VeldaTix")
                    txtEnlargementFactor.Text = "1.25"
                End If
                VeldaTix1.MaxEnlargementFactor = Val(txtEnlargementFactor.Text)
            Else
                VeldaTix1.EnableMaxEnlargementFeature = False
            End If
        Else
            VeldaTix1.EnableWhiteSpaceRemoval = False
        End If


        ' ToOle turns the chosen colour into an OLE colour integer, for example red becomes 255,
        ' and that value is converted to UInt32 for the control.
        VeldaTix1.SetSignAppearanceOptionsEx(Convert.ToUInt32(System.Drawing.ColorTranslator.ToOle(txtColor.BackColor)), _
         chkName.Checked, chkDate.Checked, chkLogo.Checked, chkLocation.Checked, chkLabels.Checked)

        VeldaTix1.OpenSign(SignData)

    End Sub

    ''' <summary>
    ''' Only works on a signed control. It writes sample.jpg into the process's current directory,
    ''' replacing any earlier file with that name.
    ''' </summary>
    Private Sub cmdSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveImage.Click

        If VeldaTix1.IsSigned = 1 Then
            Dim Path As String = System.IO.Directory.GetCurrentDirectory()
            ' The two numbers and the JPEG file type are fixed arguments; the file name is built
            ' by joining with a backslash.
            VeldaTix1.SaveToFile(Path & "\" & "sample.jpg", 170, 110, eSign3.FILETYPE.JPEG)
            MsgBox("Saved the signature image as " & Path & "\" & "sample.jpg.", vbInformation, "VeldaTix")
        End If

    End Sub


    ''' <summary>
    ''' Sets the default button style, the digits that NumberOnly accepts, and a label naming the
    ''' connected device.
    ''' </summary>
    Private Sub frmSDKSample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbBut.SelectedIndex = 3
        ' AllowedChars has to be set before any KeyPress reaches NumberOnly, because NumberOnly
        ' builds its accepted set from it.
        AllowedChars = "0123456789"

        Dim DeviceType As String
        DeviceType = VeldaTix1.ConnectedDevice

        ' The control reports the device as an identifier string; each known identifier is turned
        ' into a display name here.
        Select Case DeviceType

            Case "{98C174D3-6D2A-4509-96DB-D5B34FA7A561}"
                lblConnectedDevices.Text = "ePadInk - USB"

            Case "{7FCD9512-8763-436E-8747-40972EE28EFD}"
                lblConnectedDevices.Text = "ePad - USB"

            Case "{C55C5D54-8A92-48AD-A32F-1FC58092A581}"
                lblConnectedDevices.Text = "ePadID - USB"

            Case "{1DD4EC72-4C89-43AE-A5F0-2344766E626F}"
                lblConnectedDevices.Text = "ePad - Serial"

            Case "{6675E0C0-77AD-4405-B292-B0059CFF01D6}"
                lblConnectedDevices.Text = "ePadInk - Serial"

            Case "{5201BB11-6A1F-4E70-8610-7F298E78BCFE}"
                lblConnectedDevices.Text = "ePadXL - Serial"

            Case "{C1AF33B2-529E-4D2D-B885-DAF2780009EE}"
                lblConnectedDevices.Text = "ePadII - USB"

            Case "{D4939098-222F-47D6-927C-EDDB5DEBC4E7}"
                lblConnectedDevices.Text = "ePadXL - USB"

            Case "{5C7092FE-FE62-4184-8A64-AC2AAEC1FDE4}"
                lblConnectedDevices.Text = "ePadID Pro"

            Case "{BFD8B56A-3E13-40DA-99D8-5597FD3F97D1}"
                lblConnectedDevices.Text = "ePadInk Pro"

            Case "{4576EFF9-705A-4D07-9567-3FDD4EF21D73}"
                lblConnectedDevices.Text = "ePadLS"

            Case "{AC57EF90-C108-417F-A43B-E01613A93BD5}"
                lblConnectedDevices.Text = "ePad-vision"

            ' An identifier not in the list is shown exactly as the control returned it.
            Case Else
                lblConnectedDevices.Text = DeviceType

        End Select

    End Sub

    ''' <summary>
    ''' Sends colour and label options and the stroke style, then disables the button until
    ''' cmdClearAll.
    ''' </summary>
    Private Sub cmdSetAppOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetAppOptions.Click
        SignData = Nothing
        VeldaTix1.SetSignAppearanceOptionsEx(Convert.ToUInt32(System.Drawing.ColorTranslator.ToOle(txtColor.BackColor)), _
          chkName.Checked, chkDate.Checked, chkLogo.Checked, chkLocation.Checked, chkLabels.Checked)
        If optAliasing.Checked = True Then
            VeldaTix1.EnableAntiAliasing = True
        Else
            VeldaTix1.EnableAntiAliasing = False
            ' The thickness is only sent when anti-aliasing is off; Val turns non-numeric text
            ' into 0, so empty text sends 0.
            VeldaTix1.SignThickness = CInt(Val(txtThickness.Text))
        End If

        cmdSetAppOptions.Enabled = False

    End Sub

    Private Sub cmdCloseConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseConnection.Click
        VeldaTix1.CloseConnection()
    End Sub

    ''' <summary>
    ''' Turning white-space removal off also unchecks and disables the enlargement inputs, so they
    ''' cannot stay active without it.
    ''' </summary>
    Private Sub chkEnableWhiteSpaceRemoval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableWhiteSpaceRemoval.CheckedChanged
        If chkEnableWhiteSpaceRemoval.Checked = True Then
            chkMaxEnlargementFactor.Enabled = True
        Else
            chkMaxEnlargementFactor.Enabled = False
            chkMaxEnlargementFactor.Checked = False
            txtEnlargementFactor.Enabled = False
        End If
    End Sub

    Private Sub chkMaxEnlargementFactor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMaxEnlargementFactor.CheckedChanged
        If chkMaxEnlargementFactor.Checked = True Then
            txtEnlargementFactor.Enabled = True
        Else
            txtEnlargementFactor.Enabled = False
        End If
    End Sub

    Private Sub optThickness_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optThickness.CheckedChanged

        If optThickness.Checked = True Then
            txtThickness.Enabled = True
        Else
            txtThickness.Enabled = False
        End If

    End Sub

    Private Sub CmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdColor.Click
        ' Cancel leaves the colour shown as it is.
        If CDialog.ShowDialog() = DialogResult.OK Then
            txtColor.BackColor = CDialog.Color
        End If

    End Sub

    ''' <summary>
    ''' Mirrors optThickness_CheckedChanged, so the thickness box is editable only while
    ''' anti-aliasing is not selected.
    ''' </summary>
    Private Sub optAliasing_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAliasing.CheckedChanged

        If optAliasing.Checked = True Then
            txtThickness.Enabled = False
        Else
            txtThickness.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Raised by the control when the pad is first touched; in no-dialog mode the status label
    ''' comes only from this event.
    ''' </summary>
    Private Sub VeldaTix1_OnFirstTouch(ByVal sender As Object, ByVal e As System.EventArgs) Handles VeldaTix1.OnFirstTouch


        lblft1.Text = "Scribbling started..."

    End Sub

    ''' <summary>
    ''' Characters NumberOnly accepts, set in frmSDKSample_Load.
    ''' </summary>
    Dim AllowedChars As String
    ''' <summary>
    ''' Returns the key code to keep, or 0 to replace the key. A decimal point is accepted only when
    ''' NoDecimals is False and TxtVal has no point yet: with TxtVal "1.2", a "." gives 0, while
    ''' with TxtVal "12" it is kept.
    ''' </summary>
    Private Function NumberOnly(ByVal KeyAscii As Integer, Optional ByVal TxtVal As String = "", Optional ByVal NoDecimals As Boolean = True) As Integer
        Dim ValueStr As String = ""

        If KeyAscii = 8 Or KeyAscii = 13 Then '        Enter and backspace not to be cancelled with the rest
            If KeyAscii = 13 Then '          Pressing ENTER will TAB to the next field
                ' Enter is not returned early: after the Tab is sent, it falls through to the
                ' check below and, as Chr(13) is not in the allowed set, comes back as 0.
                SendKeys.Send("{Tab}")
            Else
                Return KeyAscii
            End If
        End If

        If NoDecimals Then
            ValueStr = AllowedChars
        Else
            'if No Decimal no need to check for first entry. If is allow to have decimals then check:            
            ValueStr = IIf(InStr(TxtVal, ".") <> 0, AllowedChars, AllowedChars & ".")
        End If
        ' InStr returns 0 when the character is missing from the allowed set, so any letter or
        ' symbol yields 0.
        NumberOnly = IIf(InStr(ValueStr, Chr(KeyAscii)) = 0, 0, KeyAscii) 'If is a Non-numeric and not allow decimals then kill it!

    End Function

    Private Sub txtEnlargementFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnlargementFactor.KeyPress
        ' Decimals are allowed for this box; the key is replaced with the code NumberOnly returns,
        ' so a rejected key becomes character code 0.
        e.KeyChar = ChrW(NumberOnly(Convert.ToInt32(e.KeyChar), txtEnlargementFactor.Text, False))
    End Sub
End Class
