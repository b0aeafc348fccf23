Namespace My
	Partial Friend Class MyApplication
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.ePadInk_API_Sample.frmSample
		End Sub
	End Class
End Namespace
