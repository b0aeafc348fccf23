' Handles the Check button by creating a late-bound COM capture object and reporting in a message
' box either the connected device's ID or that no device is connected.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Friend Class frmCheck
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheck.Click
		Dim appCapture As Object
		
		appCapture = CreateObject("esW25COM.esCapture", "")
		
		If Not appCapture Is Nothing Then
			
			Dim sDeviceID As String
			' This late-bound property read compiles only because Option Strict is Off.
			sDeviceID = appCapture.ConnectedDevice
			If sDeviceID = vbNullString Then
				MsgBox("No ePad device is connected to the machine.", MsgBoxStyle.Information, "VeldaTix")
			Else
				MsgBox("Connected device has an ID of " & sDeviceID, MsgBoxStyle.Information, "VeldaTix")
			End If
		End If
	End Sub
End Class
