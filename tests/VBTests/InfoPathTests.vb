Imports InfoPath = Microsoft.Office.Interop.InfoPath

Public Class InfoPathTests
	''' <summary>
	''' The Stamp and Signature elements, and any xsi:nil marker, are left out of the hash, as
	''' SignaturesStampsAndNilMarkersAreNotHashed shows. Name and Amount are hashed.
	''' </summary>
	Private Const Form = "<my:fields xmlns:my=""urn:form"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">" &
		"<my:Name>Ann Lee</my:Name><my:Amount>100</my:Amount><my:Stamp>VeldaTix$ 2026-12-15 Ann</my:Stamp>" &
		"<Signature Id=""s1"">abc</Signature></my:fields>"
	Private ReadOnly app As New InfoPath.Application()
	Private ReadOnly document As InfoPath.XDocument = app.XDocuments.Open(Form)
	Private ReadOnly control As New Office.InfoPathSignatureControl()

	Private Function Sign() As List(Of String)
		Return Desktop.Run(Sub() control.StartSign(), Sub(dialog) Stylus.Sign(dialog))
	End Function

	''' <summary>What verifying says after the form is edited (in its view) into that XML.</summary>
	Private Function VerifyAfter(xml As String) As Integer
		' Setting View.Edited replaces the form's XML, and VerifyDocument hashes the form again
		' and compares: 0 unchanged, 1 changed.
		document.View.Edited = xml
		Return control.VerifyDocument()
	End Function

	<Fact>
	Public Sub ASignedFormIsUnchangedUntilAFieldChanges()
		Sign()
		Assert.Equal(1, control.IsSigned())
		Assert.Equal(0, control.VerifyDocument())
		Assert.Equal(1, VerifyAfter(Form.Replace(">100<", ">900<")))
	End Sub

	<Fact>
	Public Sub SignaturesStampsAndNilMarkersAreNotHashed()
		Sign()
		' Changing the signature text, rewriting the stamp, or marking Amount nil each leave
		' verifying at 0.
		Assert.Equal(0, VerifyAfter(Form.Replace(">abc<", ">xyz<")))
		Assert.Equal(0, VerifyAfter(Form.Replace("2026-12-15 Ann", "2027-01-01 Bob")))
		Assert.Equal(0, VerifyAfter(Form.Replace("<my:Amount>", "<my:Amount xsi:nil=""true"">")))
	End Sub

	<Fact>
	Public Sub AFormWithASignatureDateFieldSignsAndVerifies()
		Dim dated = "<Permit><SignatureDate>2024-06-02</SignatureDate><Amount>100</Amount></Permit>"
		' A form of another shape, with a SignatureDate field, signs without any message, which is
		' why the collected list is empty.
		document.View.Edited = dated
		Assert.Empty(Sign())
		Assert.Equal(1, control.IsSigned())
		Assert.Equal(0, control.VerifyDocument())
		Assert.Equal(1, VerifyAfter(dated.Replace(">100<", ">900<")))
	End Sub

	<Fact>
	Public Sub WithTwoFormsOpenSigningIsRefused()
		' A second open document makes the hash ambiguous, so signing is refused with a message
		' and nothing is signed.
		app.XDocuments.Open(Form)
		Assert.Equal({"Document hash cannot be computed when multiple documents are open.  Hence Act-Of-Signing cannot be continued."}, Sign())
		Assert.Equal(0, control.IsSigned())
	End Sub

	<Fact>
	Public Sub WithTwoFormsOpenVerifyingCannotBeRelied()
		Sign()
		app.XDocuments.Open(Form)
		Dim result = 0
		Assert.Equal({"Document authentication cannot be done when multiple documents are open. The authentication status cannot be relied upon."},
			Desktop.Run(Sub() result = control.VerifyDocument()))
		' After the warning, verifying still returns 1, the changed result.
		Assert.Equal(1, result)
	End Sub
End Class
