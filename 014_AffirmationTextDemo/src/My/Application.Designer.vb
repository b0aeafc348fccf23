Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.AffirmationText_Demo.frmSample
		End Sub
	End Class
End Namespace
