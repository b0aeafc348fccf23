''' <summary>
''' Shows the consent text, pages it on the ePad Ink device in the chosen print size, then starts
''' signature capture when the donor confirms.
''' </summary>
Friend Class frmSample
	
	'Declaration and Initialization of variables to be used in the Demo
	Dim strSignData As String
	''' <summary>
	''' Holds the result of OpenConnection. Zero means there is no connection to close.
	''' </summary>
	Dim IsConOpened As Integer
	Dim scrType As EPADINKCTRLLib.ScreenType
	
	''' <summary>
	''' Opens the pad and shows the first page. Later pages are driven by Pad1_OnHandleData.
	''' </summary>
	Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
		' Errors from the ActiveX calls are skipped and the next line runs. If OpenConnection
		' raises, IsConOpened keeps its previous value.
		On Error Resume Next
		
		'Disable the Start Button on the Demo Form until the demo loop is completed
		cmdStart.Enabled = False
		
		'Call the ClearSign method to clear the signature capture area
		esCapture1.ClearSign()
		
		'Dynamic Signature Capture: 2.  Set the capture area properties
		esCapture1.SetSignAppearanceOptions(0, 0, 1, 1, 0, 0, 1)
		
		' Closes any connection left from an earlier run before opening a new one. Without this, a
		' second Start would open the pad while it is still open.
		If IsConOpened = 1 Then
			Pad1.CloseConnection()
		End If
		
		'Open the Connection with the ePad Ink device
		IsConOpened = Pad1.OpenConnection()
		' OpenConnection returns zero when the pad cannot be reached. Any other value counts as
		' open.
		If IsConOpened <> 0 Then
			
			'Turn on the Blue light on the device to indicate the start of the signing process
			Pad1.Light = EPADINKCTRLLib.State.S_ON
			
			'Beginning of the Demo: Create the first screen with the font size chosen by the user.
			If optSmall.Checked = True Then
				'Create the screen, and display the first set of text to be displayed with the selected font size.
				Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_NEXT, "DONOR CONSENT : I have read What You Must Know Before Giving Blood and any additional information sheets provided today, and have had a chance to ask any questions about the information it contains. If I am at risk for spreading the virus known to cause AIDS or other diseases, I agree not to donate blood or plasma to be given to", EPADINKCTRLLib.FontSize.FS_SMALL, 1001)
			ElseIf optLarge.Checked = True Then 
				' Large print: its pages are shorter, so the same text takes six screens instead of
				' three.
				Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_NEXT, "DONOR CONSENT : I have read What You Must Know Before Giving Blood and any additional information sheets provided today, and have had a chance to ask any", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1001)
			End If
		Else
			'If communication with the ePad Ink device cannot be established, then enable the start button
			'on the Demo form and let the user try again.
			cmdStart.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' The print size is chosen only while Start is enabled, so a running session keeps its size.
	''' </summary>
	Private Sub cmdStart_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.EnabledChanged
		Frame1.Enabled = cmdStart.Enabled
	End Sub
	
	''' <summary>
	''' The pad screens split this text mid-sentence. Joined in order, the pages of each print size
	''' give back this string.
	''' </summary>
	Private Sub frmSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'To distplay the Text similar to what will appear on the Ink device
		txtDisplayText.Text = "DONOR CONSENT : I have read What You Must Know Before Giving Blood and any additional information sheets provided today, and have had a chance to ask any questions about the information it contains. If I am at risk for spreading the virus known to cause AIDS or other diseases, I agree not to donate blood or plasma to be given to another person. I understand that my blood will be tested for the AIDS virus and other diseases. If these tests or the information recorded on this form indicate that I should no longer donate blood or plasma because of a risk of transmitting AIDS or other diseases, my blood will not be used. I will be notified, and my name will be entered on a list of deferred donors. I fully understand the information provided to me and have answered all the questions on this form truthfully to the best of my knowledge. I donate my blood and blood products for use as needed."
		
	End Sub
	
	''' <summary>
	''' Turns off the light and closes the connection only if one was opened, so closing the form
	''' with no pad attached makes no pad calls.
	''' </summary>
	Private Sub frmSample_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Errors while closing are ignored so the form still closes.
		On Error Resume Next
		If IsConOpened <> 0 Then
			Pad1.Light = EPADINKCTRLLib.State.S_OFF
			Pad1.CloseConnection()
		End If
		
		'Resetting the value of IsConOpened to 0 so that the code does not try to close the communication with the
		'ePad Ink device when the program is aborted before the Demo loop is completed.
		IsConOpened = 0
	End Sub
	
	''' <summary>
	''' Dispatches pad button events by screen ID. Small print pages 1001, 1002 and 1003; Large
	''' print pages 1001 to 1006. The option is read when the event fires, so it has to match the
	''' option used in cmdStart_Click. Every ID passed to CreateScreen must have a branch here, or
	''' that page's buttons do nothing.
	''' </summary>
	Private Sub Pad1_OnHandleData(ByVal eventSender As System.Object, ByVal eventArgs As AxEPADINKCTRLLib._IPadEvents_OnHandleDataEvent) Handles Pad1.OnHandleData

		If optSmall.Checked = True Then
			
			'Beginning of the Demo if the user chooses font size to be Small.
			If eventArgs.screenID = 1001 Then
				' Only Next is handled on the first page. Other events leave the screen as it is.
				If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then
					Pad1.Light = EPADINKCTRLLib.State.S_ON
					Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "another person. I understand that my blood will be tested for the AIDS virus and other diseases. If these tests or the information recorded on this form indicate that I should no longer donate blood or plasma because of a risk of transmitting AIDS or other diseases, my blood will not be used. I will be notified, and my name will", EPADINKCTRLLib.FontSize.FS_SMALL, 1002)
				End If
			Else
				
				'Created screen with ID # 1002
				If eventArgs.screenID = 1002 Then
					If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnPrev Then
						Pad1.Light = EPADINKCTRLLib.State.S_ON
						' Going back repeats the text of the forward screen with the same ID. Any
						' wording change must be made in both places and in the text set at form
						' load.
						Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_NEXT, "DONOR CONSENT : I have read What You Must Know Before Giving Blood and any additional information sheets provided today, and have had a chance to ask any questions about the information it contains. If I am at risk for spreading the virus known to cause AIDS or other diseases, I agree not to donate blood or plasma to be given to", EPADINKCTRLLib.FontSize.FS_SMALL, 1001)
					ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then 
						Pad1.Light = EPADINKCTRLLib.State.S_ON
						' Only the last Small screen offers Done and OK, so capture can start only
						' after every page has been shown.
						Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.btnDoneOK, "be entered on a list of deferred donors. I fully understand the information provided to me and have answered all the questions on this form truthfully to the best of my knowledge. I donate my blood and blood products for use as needed.", EPADINKCTRLLib.FontSize.FS_SMALL, 1003)
					End If
				Else
					
					'Created screen with ID # 1003. This code is called whenever the 'Done' or 'OK' button 
					'is pressed on the 'ePad Ink' device.
					If eventArgs.screenID = 1003 Then
						
						' Done starts signature capture. OK only releases the pad. Both end the
						' session and re-enable Start.
						If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnDone Then
							
							'Close the Connection
							Pad1.Light = EPADINKCTRLLib.State.S_OFF
							' The light goes off and the pad connection closes before StartSign.
							' IsConOpened is not reset here, so the next Start closes the
							' connection again before reopening.
							Pad1.CloseConnection()
							
							'Dynamic Capture: 3. Start the signature process
							esCapture1.StartSign(eSign3.ButtonStyle.BT_OK_CANCEL_CLEAR, 0)
							
							' Start was disabled when the session began and is re-enabled only
							' when it ends.
							cmdStart.Enabled = True
							
						ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnOK Then 
							Pad1.Light = EPADINKCTRLLib.State.S_OFF
							Pad1.CloseConnection()
							
							cmdStart.Enabled = True
						End If
					End If
				End If
			End If
			
		ElseIf optLarge.Checked = True Then 
			
			'Beginning of the Demo if the user chooses Medium size text to be displayed
			If eventArgs.screenID = 1001 Then
				If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then
					Pad1.Light = EPADINKCTRLLib.State.S_ON
					Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "questions about the information it contains. If I am at risk for spreading the virus known to cause AIDS or other diseases, I agree not to donate blood or plasma", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1002)
				End If
			ElseIf eventArgs.screenID = 1002 Then 
				'Created screen with ID # 1002
				If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnPrev Then
					Pad1.Light = EPADINKCTRLLib.State.S_ON
					' Same text as the first Large screen in cmdStart_Click. Keep the two
					' identical.
					Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_NEXT, "DONOR CONSENT : I have read What You Must Know Before Giving Blood and any additional information sheets provided today, and have had a chance to ask any", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1001)
				ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then 
					Pad1.Light = EPADINKCTRLLib.State.S_ON
					Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "to be given to another person. I understand that my blood will be tested for the AIDS virus and other diseases. If these tests or the information recorded on", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1003)
				End If
				
			Else
				'Created screen with ID # 1003

				If eventArgs.screenID = 1003 Then
					If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnPrev Then
						Pad1.Light = EPADINKCTRLLib.State.S_ON
						Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "questions about the information it contains. If I am at risk for spreading the virus known to cause AIDS or other diseases, I agree not to donate blood or plasma", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1002)
					ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then 
						Pad1.Light = EPADINKCTRLLib.State.S_ON
						Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "this form indicate that I should no longer donate blood or plasma because of a risk of transmitting AIDS or other diseases, my blood will not be used. I will be", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1004)
					End If
				Else
					
					'Created screen with ID # 1004
					If eventArgs.screenID = 1004 Then
						If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnPrev Then
							Pad1.Light = EPADINKCTRLLib.State.S_ON
							Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "to be given to another person. I understand that my blood will be tested for the AIDS virus and other diseases. If these tests or the information recorded on", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1003)
						ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then 
							Pad1.Light = EPADINKCTRLLib.State.S_ON
							Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "notified, and my name will be entered on a list of deferred donors. I fully understand the information provided to me and have answered all the questions on this", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1005)
						End If
					Else
						
						'Created screen with ID # 1005
						If eventArgs.screenID = 1005 Then
							If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnPrev Then
								Pad1.Light = EPADINKCTRLLib.State.S_ON
								Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.BT_PREV_NEXT, "this form indicate that I should no longer donate blood or plasma because of a risk of transmitting AIDS or other diseases, my blood will not be used. I will be", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1004)
							ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnNext Then 
								Pad1.Light = EPADINKCTRLLib.State.S_ON
								' Only the last Large screen offers Done and OK, so capture can
								' start only after every page has been shown.
								Pad1.CreateScreen(EPADINKCTRLLib.ScreenType.ST_TEXTONLY, EPADINKCTRLLib.ButtonType.btnDoneOK, "form truthfully to the best of my knowledge. I donate my blood and blood products for use as needed.", EPADINKCTRLLib.FontSize.FS_MEDIUM, 1006)
							End If
						Else
							
							'Created screen with ID # 1006. This code is called whenever the 'Done' or 'OK' button 
							'is pressed on the 'ePad Ink' device.
							If eventArgs.screenID = 1006 Then
								
								'Check to see whether the user clicked the 'Done' or the 'OK' button on the Ink device
								'to go to the next screen for signature capture
								If eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnDone Then
									
									'Close the Connection
									Pad1.Light = EPADINKCTRLLib.State.S_OFF
									Pad1.CloseConnection()
									
									'Dynamic Capture: 3. Start the signature process
									esCapture1.StartSign(eSign3.ButtonStyle.BT_OK_CANCEL_CLEAR, 0)
									
									cmdStart.Enabled = True
									
								ElseIf eventArgs.eventID = EPADINKCTRLLib.Events.eventBtnOK Then 
									Pad1.Light = EPADINKCTRLLib.State.S_OFF
									Pad1.CloseConnection()
									
									cmdStart.Enabled = True
								End If
							End If
						End If
					End If
				End If
			End If
		End If
		
	End Sub
End Class
