Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.Drivers_License_Application.frmSample
		End Sub
	End Class
End Namespace
