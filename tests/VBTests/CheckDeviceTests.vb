''' <summary>
''' Checks that the device-check form's Check button reports the connected pad's ID, or a no-pad
''' message once EPAD_CONNECTED is "0". Each check opens and disposes its own form and returns the
''' texts collected by Desktop.Run, and Dispose clears the variable so the next test starts with a
''' pad.
''' </summary>
Public Class CheckDeviceTests
	Implements IDisposable

	Public Sub Dispose() Implements IDisposable.Dispose
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", Nothing)
	End Sub

	Private Shared Function Check() As List(Of String)
		Using form As New prjCheckDevice.frmCheck()
			form.Show()
			Return Desktop.Run(Sub() form.cmdCheck.PerformClick())
		End Using
	End Function

	<Fact>
	Public Sub ShowsTheConnectedPadsId()
		Assert.Equal({"Connected device has an ID of {98C174D3-6D2A-4509-96DB-D5B34FA7A561}"}, Check())
	End Sub

	<Fact>
	Public Sub SaysNoPadWhenNoneIsConnected()
		Environment.SetEnvironmentVariable("EPAD_CONNECTED", "0")
		Assert.Equal({"No ePad device is connected to the machine."}, Check())
	End Sub
End Class
