' Drives a four-question questionnaire on a signature pad, then starts a signature capture on the
' form. Load and cmdReset_Click each open the pad connection, show screen Q1 and register YES and
' NO hot rectangles. Every pad tap comes back through Pad1_OnHandleData as an event ID plus the
' screen it happened on, and is passed to ClickedYes, ClickedNo or ClickedNext. Those handlers
' tick the matching option button, load the next screen bitmap and re-register rectangles. A YES
' on Q1 or Q2 first detours through a date-entry screen whose ink is saved as date1.bmp or
' date2.bmp and shown on the form. Either answer on Q4 closes the pad and hands over to
' esCapture1.StartSign.
Option Strict Off
Option Explicit On
Friend Class frmSample
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each rectangle array holds four pad coordinates set in frmSample_Load, passed in index order
	''' 0 to 3 to SetEventRect or SetInkRgn.
	''' </summary>
	Dim rcYes(3) As Short
	Dim rcNo(3) As Short
	Dim rcNext(3) As Short
	Dim rcOK(3) As Short
	Dim rcClear(3) As Short
	Dim SignBoxRect(3) As Short
	Dim DateBoxRect(3) As Short
	
	'Constants
	Dim ID_YES As Integer
	''' <summary>
	''' Pad1_OnHandleData compares the reported event ID with these fields, so they hold their real
	''' values only once Load has run; before that all three are 0.
	''' </summary>
	Dim ID_NO As Integer
	Dim ID_NEXT As Integer
	
	'Screen IDs
	Dim Q1 As Integer
	''' <summary>
	''' Each SetBitmap call tags its screen with one of these IDs, and the pad reports that ID back
	''' with every event, which is how the Clicked handlers know which question was answered.
	''' </summary>
	Dim DATE1 As Integer
	Dim Q2 As Integer
	Dim DATE2 As Integer
	Dim Q3 As Integer
	Dim Q4 As Integer
	Dim SIGNATURE As Integer
	Dim THANKU As Integer
	
	'SDK connection status
	Dim IsConOpened As Integer
	
	
	Private Sub cmdGetSignData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetSignData.Click
		' Shows the raw string returned by GetSignData with no formatting.
		MsgBox(esCapture1.GetSignData, MsgBoxStyle.OKOnly, Nothing)
	End Sub
	
	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		Dim Index As Short
		
		'Reset Buttons
		On Error Resume Next
		' On Error Resume Next lets the reset carry on past any failing pad or control call. The
		' button stays disabled until the questionnaire finishes or the reconnect fails.
		cmdReset.Enabled = False
		optYes1.Checked = False
		optYes2.Checked = False
		optYes3.Checked = False
		optYes4.Checked = False
		optNo1.Checked = False
		optNo2.Checked = False
		optNo3.Checked = False
		optNo4.Checked = False
		
		' IsConOpened is 1 only while this form holds an open pad connection; the Q4 handlers zero
		' it after closing, so only a still-open session is closed here.
		If IsConOpened = 1 Then
			Pad1.CloseConnection()
		End If

        IsConOpened = Pad1.OpenConnection()
        txtHashData.Text = Nothing

        esCapture1.ClearSign()
        ' The eight signer-detail text boxes are indexed 0 to 7, matching the eight arguments
        ' cmdSet_Click passes.
        For Index = 0 To 7
            txtSignDet(Index).Text = Nothing
        Next Index

        picDate1.Image = Nothing
        picDate2.Image = Nothing

        cmdSet.Enabled = True

        If IsConOpened Then
            Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q1.bmp", 1, Q1)
            Pad1.Light = EPADINKCTRLLib.State.S_ON
            Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
            Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
            Pad1.PenWidth = 2
            ' Question screens take no ink, so the ink region is reset to the all-zero rectangle
            ' that ClickedNext also uses when leaving a date screen.
            Pad1.SetInkRgn(0, 0, 0, 0)
            ' shpCur marks the current question on the form; its Top is a twip offset converted to
            ' pixels, moved to 2295, 3855 and 4455 as the questions advance.
            shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(500)
            shpCur.Visible = True

        Else
            ' When the reconnect fails, reset is re-enabled so the user can try again.
            cmdReset.Enabled = True

        End If



    End Sub
	
	Private Sub cmdSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSet.Click
		' Only the first detail is trimmed; the other seven are passed exactly as typed.
		esCapture1.SetSignerDetailsEx(Trim(txtSignDet(0).Text), txtSignDet(1).Text, txtSignDet(2).Text, txtSignDet(3).Text, txtSignDet(4).Text, txtSignDet(5).Text, txtSignDet(6).Text, txtSignDet(7).Text)
	End Sub
	
	Private Sub cmdVerifyDocument_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVerifyDocument.Click
		' Verification runs only after a signature exists. The current hash text is bound first,
		' so VerifyContents compares against what is in the box now.
		If esCapture1.IsSigned = 1 Then
			esCapture1.HashData = txtHashData.Text
			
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
	
	''' <summary>
	''' Double-clicking the capture control binds the current hash text without starting a new
	''' signature.
	''' </summary>
	Private Sub escapture1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles esCapture1.DblClick
		esCapture1.HashData = txtHashData.Text
	End Sub
	
	Private Sub frmSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'Button IDs
		ID_YES = 10
		ID_NO = 11
		ID_NEXT = 12



        'Screen IDs
        Q1 = 100
        DATE1 = 101
        Q2 = 102
        DATE2 = 103
        Q3 = 104
        Q4 = 105
        SIGNATURE = 106
        THANKU = 107

        'Define button rectangles

        ' //////// Button YES, or left screen button
        rcYes(0) = 63
        rcYes(1) = 140
        rcYes(2) = 146
        rcYes(3) = 168

        ' //////// Button NO, or right screen button
        rcNo(0) = 161
        rcNo(1) = 140
        rcNo(2) = 243
        rcNo(3) = 168

        ' //////// Button NEXT
        rcNext(0) = 235
        rcNext(1) = 199
        rcNext(2) = 300
        rcNext(3) = 228

        ' //////// Button OK
        rcOK(0) = 165
        rcOK(1) = 199
        rcOK(2) = 232
        rcOK(3) = 228

        ' //////// Button CLEAR
        rcClear(0) = 85
        rcClear(1) = 200
        rcClear(2) = 152
        rcClear(3) = 228

        ' //////// Signing Box
        SignBoxRect(0) = 22
        SignBoxRect(1) = 40
        SignBoxRect(2) = 294
        SignBoxRect(3) = 180

        ' //////// Date Box
        DateBoxRect(0) = 66
        DateBoxRect(1) = 91
        DateBoxRect(2) = 255
        DateBoxRect(3) = 153


        ' The return value is kept as the connection flag; when it is 0, no screen is loaded and
        ' cmdReset stays enabled.
        IsConOpened = Pad1.OpenConnection()
        If IsConOpened Then
            ' Reset Buttons
            cmdReset.Enabled = False

            'Load screen Q1
            Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q1.bmp", 1, Q1)
            Pad1.Light = EPADINKCTRLLib.State.S_ON
            Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
            Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
            Pad1.PenWidth = 2
        End If
    End Sub

    Private Sub frmSample_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Delete bitmap date files

        On Error Resume Next
        ' Removes the date images written by ClickedNext; Dir returns an empty string when the
        ' file is absent, so Kill runs only for files that exist.
        If Dir(My.Application.Info.DirectoryPath & "\date1.bmp") <> Nothing Then Kill(My.Application.Info.DirectoryPath & "\date1.bmp")
        If Dir(My.Application.Info.DirectoryPath & "\date2.bmp") <> Nothing Then Kill(My.Application.Info.DirectoryPath & "\date2.bmp")

        'Close connection to eSignatureJet
        If IsConOpened Then
            ' Skipped after Q4 has already closed the connection and zeroed IsConOpened.
            Pad1.Light = EPADINKCTRLLib.State.S_OFF
            Pad1.CloseConnection()
        End If
    End Sub

	
	Private Sub Pad1_OnHandleData(ByVal eventSender As System.Object, ByVal eventArgs As AxEPADINKCTRLLib._IPadEvents_OnHandleDataEvent) Handles Pad1.OnHandleData
		On Error GoTo ErrHandler
		
		' An event ID outside the three registered ones is ignored. Any error in the handlers ends
		' up in the message box below rather than propagating to the pad control.
		Select Case eventArgs.eventID
			Case ID_YES
				'Clicked YES
				ClickedYes(eventArgs.screenID)
			Case ID_NEXT
				'Clicked NEXT
				ClickedNext(eventArgs.screenID)
			Case ID_NO
				'Clicked NO
				ClickedNo(eventArgs.screenID)
		End Select
		
		Exit Sub
ErrHandler: 
		MsgBox(CStr(Err.Number) & "  " & Err.Description)
	End Sub
	
	Private Sub ClickedYes(ByRef SID As Integer)
		' Only the screens listed below react; a YES reported from a date screen matches no case
		' and does nothing.
		Select Case SID
			
			'// Screen Q1
			
			Case Q1
				optYes1.Checked = True
				Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\date.bmp", 1, DATE1)
				' The date screen takes ink only inside DateBoxRect, and adds a NEXT rectangle
				' that ClickedNext handles.
				Pad1.SetInkRgn(DateBoxRect(0), DateBoxRect(1), DateBoxRect(2), DateBoxRect(3))
				Pad1.SetEventRect(rcNext(0), rcNext(1), rcNext(2), rcNext(3), ID_NEXT)
				
				'// Screen Q2
				
			Case Q2
				optYes2.Checked = True
                Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\date.bmp", 1, DATE2)
				Pad1.SetInkRgn(DateBoxRect(0), DateBoxRect(1), DateBoxRect(2), DateBoxRect(3))
				
				Pad1.SetEventRect(rcNext(0), rcNext(1), rcNext(2), rcNext(3), ID_NEXT)
				
				'// Screen Q3
				
			Case Q3
				optYes3.Checked = True
                Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q4.bmp", 1, Q4)
				Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(4455)
				
				'// Screen Q4
				
			Case Q4
				'Hide esignature bitmap
                Pad1.Clear(1, 0)
				
				' The rectangles are removed and IsConOpened is zeroed before the close, so Reset
				' and FormClosed do not close the pad a second time.
				Pad1.ClearEventRects()
				
				optYes4.Checked = True
				shpCur.Visible = False
				
				IsConOpened = 0
				Pad1.CloseConnection()
				
				esCapture1.HashData = txtHashData.Text
				
				' The pad session is over here; signing continues on the esCapture1 control with
				' the hash text bound just above.
				esCapture1.StartSign
				
				cmdReset.Enabled = True
		End Select
	End Sub
	
	Private Sub ClickedNo(ByRef SID As Integer)
		' NO skips the date screen and goes straight to the next question, so only YES answers
		' produce date images.
		Select Case SID
			
			'// Screen Q1
			
			Case Q1
				optNo1.Checked = True
				Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q2.bmp", 1, Q2)
				Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(2295)
				
				'// Screen Q2
				
			Case Q2
				optNo2.Checked = True
                Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q3.bmp", 1, Q3)
				Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(3855)
				
				'// Screen Q3
				
			Case Q3
				optNo3.Checked = True
                ' Q3 moves to Q4 on either answer; only the option button that gets ticked
                ' differs.
                Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q4.bmp", 1, Q4)
				Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(4455)
				
				'// Screen Q4
				
			Case Q4
				'Hide esignature bitmap
                Pad1.Clear(1, 0)
				
				Pad1.ClearEventRects()
				
				optNo4.Checked = True
                shpCur.Visible = False

				IsConOpened = 0
				Pad1.CloseConnection()
				esCapture1.HashData = txtHashData.Text
                esCapture1.StartSign()

                cmdReset.Enabled = True

        End Select
	End Sub
	
	Private Sub ClickedNext(ByRef SID As Integer)
		Dim FS1 As System.IO.FileStream
		Dim FS2 As System.IO.FileStream
		Select Case SID
			
			'// Screen DATE 1
			
			Case DATE1
                ' The pad ink is saved as a bitmap sized to the picture box, so it fits picDate1
                ' without scaling.
                Pad1.GetImage(My.Application.Info.DirectoryPath & "\date1.bmp", picDate1.ClientRectangle.Width, picDate1.ClientRectangle.Height)

                FS1 = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\date1.bmp", IO.FileMode.Open, IO.FileAccess.Read)

                ' The loaded image is copied into a new Bitmap before the stream closes, because
                ' an image read from a stream keeps needing that stream. The copy also leaves
                ' date1.bmp unlocked, so FormClosed can delete it.
                Using loaded As Image = Image.FromStream(FS1)
                    picDate1.Image = New Bitmap(loaded)
                End Using
                FS1.Close()

                Pad1.Clear(0, 0) ' Clear screen

                ' After the ink is saved, the screen is cleared and inking is switched off before
                ' question Q2 is shown.
                Pad1.SetInkRgn(0, 0, 0, 0)
				
                Pad1.SetBitmap(My.Application.Info.DirectoryPath & "\bmps\q2.bmp", 1, Q2)

                Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(2295)
				
				'// Screen DATE 2
				
			Case DATE2
                ' Same sequence as DATE1, but it writes date2.bmp, fills picDate2 and then moves
                ' on to Q3.
                Pad1.GetImage(My.Application.Info.DirectoryPath & "\date2.bmp", picDate2.ClientRectangle.Width, picDate2.ClientRectangle.Height)

                FS2 = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\date2.bmp", IO.FileMode.Open, IO.FileAccess.Read)

                Using loaded As Image = Image.FromStream(FS2)
                    picDate2.Image = New Bitmap(loaded)
                End Using
                FS2.Close()

                Pad1.Clear(0, 0)
				
				Pad1.SetInkRgn(0, 0, 0, 0)
				
				Pad1.SetBitmap(My.Application.Info.DirectoryPath + "\bmps\q3.bmp", 1, Q3)

                Pad1.SetEventRect(rcYes(0), rcYes(1), rcYes(2), rcYes(3), ID_YES)
				Pad1.SetEventRect(rcNo(0), rcNo(1), rcNo(2), rcNo(3), ID_NO)
				shpCur.Top = Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(3855)
		End Select
	End Sub
End Class
