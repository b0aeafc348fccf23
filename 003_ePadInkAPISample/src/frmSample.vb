' Runs a two-screen signing flow on a connected pad, then hands the signature over to the capture
' control. Start opens the pad and shows screen 1001 using the first set of combo boxes. When the
' pad reports data for 1001, the handler shows screen 1002 using the second set. When it reports
' 1002, the handler saves the pad image to Paper.bmp, shows it, sets up the capture control from
' the form's options, closes the pad and starts signing. IsConOpened is the connection flag shared
' by Start, the handler and form close.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Friend Class frmSample
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Set only by the Get Sign Data button, from the capture control's current data.
    ''' </summary>
    Private strSignData As String
    ''' <summary>
    ''' Holds the value OpenConnection returned, where nonzero counts as open; it is reset to 0
    ''' wherever the connection is closed.
    ''' </summary>
    Private IsConOpened As Integer
	
	Private Sub cmdGetSignData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetSignData.Click
        strSignData = esCapture1.GetSignData()
        MsgBox(strSignData)
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        ' Any failing call below is skipped silently; Start is enabled again if one fails.
        On Error Resume Next

        ' Start stays disabled until the 1002 branch finishes or a failure path turns it back on,
        ' so a second run cannot begin mid-flow.
        cmdStart.Enabled = False

        picPaper.Image = Nothing

        esCapture1.ClearSign()

        ' Closes a connection left open by an earlier run that never reached screen 1002, before a
        ' fresh one is opened.
        If IsConOpened = 1 Then
            Pad1.CloseConnection()
        End If

        IsConOpened = Pad1.OpenConnection
        esCapture1.SetSignAppearanceOptionsEx(0, optsname.CheckState, optdt.CheckState, optlogo.CheckState, 0, optlbl.CheckState)
        If IsConOpened Then ' Verifying Whether the Device is Connected or not. 
          Pad1.Light = EPADINKCTRLLib.State.S_ON

          Pad1.FontName = cmbfn1.SelectedIndex
          Pad1.TextAlignment = cmbta1.SelectedIndex
          ' Screen ID 1001 is the value Pad1_OnHandleData matches to move on to the second screen.
          Pad1.CreateScreen(cmbst1.SelectedIndex, cmbb1.SelectedIndex, txtq1.Text, cmbfs1.SelectedIndex, 1001)
          If Err.Number <> 0 Then cmdStart.Enabled = True
           
        Else
            cmdStart.Enabled = True
        End If

    End Sub

    Private Sub cmdVerifyDocument_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVerifyDocument.Click

        ' Verification runs only when a signature exists; otherwise the click does nothing.
        If esCapture1.IsSigned = 1 Then
            esCapture1.Cross = optsc.CheckState
            esCapture1.HashData = txtHashData.Text
            ' Only results 0, 1 and 2 produce a message; any other value is ignored.
            Select Case esCapture1.VerifyContents
                Case 0
                    MsgBox("Hashed content not changed after signing.", MsgBoxStyle.Information, "VeldaTix")
                Case 1
                    MsgBox("Hashed content changed after signing.", MsgBoxStyle.Critical, "VeldaTix")
                Case 2
                    MsgBox("Hashing was not implemented", MsgBoxStyle.Information, "VeldaTix")
            End Select

        End If
    End Sub

    Private Sub frmSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Combo selections are read later as numeric indices and passed straight to pad and
        ' capture calls, so each needs a valid default.
        cmbbut.SelectedIndex = 2

        txtbmp.Text = My.Application.Info.DirectoryPath & "\BMPs\signpad.bmp"
        cmbb1.SelectedIndex = 9
        cmbb2.SelectedIndex = 6
        cmbst1.SelectedIndex = 0
        cmbst2.SelectedIndex = 1
        cmbfs1.SelectedIndex = 1
        cmbfs2.SelectedIndex = 1
        cmbta1.SelectedIndex = 0
        cmbta2.SelectedIndex = 1
        cmbfn1.SelectedIndex = 1
        cmbfn2.SelectedIndex = 2

    End Sub

    Private Sub frmSample_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' Removes the image written by the 1002 branch, if a run got that far.
        If Dir(My.Application.Info.DirectoryPath & "\Paper.bmp") <> vbNullString Then
            Kill(My.Application.Info.DirectoryPath & "\Paper.bmp")
        End If

        If IsConOpened Then
            Pad1.Light = EPADINKCTRLLib.State.S_OFF
            Pad1.CloseConnection()
        End If

        IsConOpened = 0
    End Sub

    Private Sub Pad1_OnHandleData(ByVal eventSender As System.Object, ByVal eventArgs As AxEPADINKCTRLLib._IPadEvents_OnHandleDataEvent) Handles Pad1.OnHandleData
        ' The screen ID tells which step of the flow just finished, and each branch moves it
        ' forward.
        If eventArgs.screenID = 1001 Then
            If IsConOpened Then
              Pad1.Light = EPADINKCTRLLib.State.S_ON

              Pad1.FontName = cmbfn2.SelectedIndex
              Pad1.TextAlignment = cmbta2.SelectedIndex
              Pad1.SetInkRgn(0, 0, 0, 0)
              Pad1.CreateScreen(cmbst2.SelectedIndex, cmbb2.SelectedIndex, txtq2.Text, cmbfs2.SelectedIndex, 1002)                
            End If
        ElseIf eventArgs.screenID = 1002 Then
            ' The image is sized to picPaper's client area and then read back from the file.
            Pad1.GetImage(My.Application.Info.DirectoryPath & "\Paper.bmp", _
                          picPaper.ClientRectangle.Width, picPaper.ClientRectangle.Height)

            Dim newImage As New FileStream(My.Application.Info.DirectoryPath & "\Paper.bmp", FileMode.Open, FileAccess.Read)
            ' A copy, since an image read from a stream needs the stream for as long as it lives.
            Using loaded As Image = Image.FromStream(newImage)
                picPaper.Image = New Bitmap(loaded)
            End Using
            ' Closing the stream frees Paper.bmp so the next run's GetImage and the delete on form
            ' close can replace it.
            newImage.Close()

            Pad1.ClearEventRects()

            'Sets the Signature Capture Screen Caption
            If chkcap.Checked Then
                esCapture1.SignDlgCaption = txtcap.Text
            End If

            If chkbmp.Checked Then
                esCapture1.SetBkImage(txtbmp.Text, 29, 34, 287, 175)
            End If

            'This call sets all signer details at once.
            If Trim$(txtSignDet(0).Text) <> vbNullString Then
                esCapture1.SetSignerDetailsEx(txtSignDet(0).Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            End If

            esCapture1.Cross = optsc.Checked

            esCapture1.ShowSignerName = chksn.Checked

            'Sets the Hash Data.
            esCapture1.HashData = txtHashData.Text

            ' Both branches clear the flag and close the pad before StartSign, so the next Start
            ' does not close it again.
            If chkbut.Checked Then
                IsConOpened = 0
                Pad1.CloseConnection()
                esCapture1.StartSign(cmbbut.SelectedIndex, 1)
            Else
                IsConOpened = 0
                Pad1.CloseConnection()
                esCapture1.StartSign()
            End If

            ' Start is enabled again only here on the success path.
            cmdStart.Enabled = True
        Else
            ' Any screen ID other than 1001 or 1002 just shows the event and screen IDs.
            MsgBox("EventID : " & eventArgs.eventID & "  ScreenID : " & eventArgs.screenID)
        End If
    End Sub
End Class
