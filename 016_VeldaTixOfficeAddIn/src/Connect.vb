' Office COM add-in that attaches to either Word or Excel, supplies that host's ribbon XML and
' button icons, and handles the ribbon callbacks. OnConnection stores the host in one of two
' WithEvents fields, and GetCustomUI later picks the ribbon by checking which field is set. Most
' callbacks create a late-bound signing component by ProgID, hand it the host application, call
' one method and release it. Option Strict Off is what lets those untyped calls compile. Word
' print and save events run signature verification when a registry flag allows it, and signing
' coordinates with a dialog through shared Cancelled and SignName values.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports WORD = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core

''' <summary>
''' Implementing IDTExtensibility2 lets Office load the add-in; implementing IRibbonExtensibility
''' lets it supply ribbon markup through GetCustomUI.
''' </summary>
<GuidAttribute("79E29FCE-68D1-41D8-AC8F-6D6C61EEDF01"), ProgIdAttribute("VeldaTixOfficeAddIn.Connect")> Public Class Connect
    Implements Extensibility.IDTExtensibility2
    Implements IRibbonExtensibility
    'Reference the host Word application with WithEvents so we can handle its events
    Private WithEvents WordApp As WORD.Application
    Private WithEvents ExcelApp As Excel.Application
    Private WithEvents PicConverter As PictureConverter
	Private addInInstance As Object

	''' <summary>
	''' Keeps at most one host reference by clearing the other field. If the object is neither a
	''' Word nor an Excel application, both fields keep their earlier values.
	''' </summary>
	Private Sub SetApplicationFields(ByVal application As Object)
        If TypeOf (application) Is WORD.Application Then
            WordApp = CType(application, WORD.Application)
            ExcelApp = Nothing
        ElseIf TypeOf (application) Is Excel.Application Then
            ExcelApp = CType(application, Excel.Application)
            WordApp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' These IDTExtensibility2 members must exist to satisfy the interface but have no work to do.
    ''' </summary>
    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown

    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete

    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection

    End Sub

    ''' <summary>
    ''' Runs when Office loads the add-in, before it asks for the ribbon, so the host field is
    ''' already set when GetCustomUI runs.
    ''' </summary>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        SetApplicationFields(application)
		addInInstance = addInInst
    End Sub

    Public Sub MSWordInsertSignatureField(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        ' Every failure below is turned into a message box rather than being passed back to the
        ' host.
        On Error GoTo ErrorHandler
        ' Late-bound creation of the installed signing component. Error 429 means the class could
        ' not be created.
        obj = CreateObject("esWord.eSignWord")
        If Not obj Is Nothing Then
            obj.SetMSWordObject(Me.WordApp)
            obj.InsertSignBlock
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
    End Sub

    ''' <summary>
    ''' The signature objects are first renumbered as Signature1, Signature2 and so on in
    ''' InlineShapes order. The dialog then chooses one by that name, and signing starts on the
    ''' matching object. With three signature objects, the second one becomes "Signature2" whether
    ''' or not it is already signed.
    ''' </summary>
    Public Sub MSWordSignSignatureField(ByVal control As Microsoft.Office.Core.IRibbonControl)
		Dim frmSign As frmSignatures
		Dim iCount As Integer
		Dim oInlineShape As WORD.InlineShape
        Dim eSignObj
		'use the plug-in instance for word
		MSWordObject = Me.WordApp
        On Error GoTo ErrorHandler
		' With no open document the method does nothing and shows no message. A document that is
		' open but not active still errors out to the handler.
		If Me.WordApp.Documents.Count > 0 Then
			iCount = GetUnsignedCount
			If iCount > 0 Then
				' Reset to start numbering at 1; the unsigned count is only used to decide whether
				' to continue.
				iCount = 1
				For Each oInlineShape In Me.WordApp.ActiveDocument.InlineShapes
					If oInlineShape.Type = WORD.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then
						If oInlineShape.OLEFormat.ProgID = "eSign.eSignObj.1" Then
							oInlineShape.AlternativeText = "Signature" & CStr(iCount)
							iCount = iCount + 1
						End If
					End If
				Next
				' Preset to True so closing the dialog any other way counts as a cancel;
				' proceeding requires the dialog to set it False.
				Cancelled = True
				frmSign = New frmSignatures
				frmSign.ShowDialog()
				If Cancelled Then
					Exit Sub
				End If
				For Each oInlineShape In Me.WordApp.ActiveDocument.InlineShapes
					If oInlineShape.Type = WORD.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then
						If oInlineShape.OLEFormat.ProgID = "eSign.eSignObj.1" Then
							' Only the shape whose alternative text equals the chosen SignName is
							' acted on; already-signed ones are skipped by the IsSigned check.
							If oInlineShape.AlternativeText = SignName Then
								eSignObj =  oInlineShape.OLEFormat.Object
								Me.WordApp.ScreenRefresh
								If eSignObj.IsSigned = 0 Then
                                    eSignObj.StartSign
								End If
							End If
						End If
					End If
				Next
			Else
				MsgBox("There are no unsigned Signature Fields to Sign.", vbInformation, "VeldaTix")
			End If
        End If

        Exit Sub
        ErrorHandler:
        MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
    End Sub

    ''' <summary>
    ''' Unlike the Word signing actions, the preferences component is given no host application.
    ''' </summary>
    Public Sub MSWordPreferences(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        On Error GoTo ErrorHandler

        obj = CreateObject("esPref.UserPreferences")
        If Not obj Is Nothing Then
            obj.Preferences
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
    End Sub

    Public Sub MSWordProtectDocument(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        On Error GoTo ErrorHandler

        obj = CreateObject("esWord.eSignWord")
        If Not obj Is Nothing Then
            obj.SetMSWordObject(Me.WordApp)
            obj.ProtectDocument
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
    End Sub

    Public Sub MSWordConfiguration(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        On Error GoTo ErrorHandler

        obj = CreateObject("esWord.eSignWord")
        If Not obj Is Nothing Then
            obj.SetMSWordObject(Me.WordApp)
            obj.ShowSettings
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
	End Sub

	Public Sub MSWordVerifyAllSignatures(ByVal control As Microsoft.Office.Core.IRibbonControl)
		Dim obj
		On Error GoTo ErrorHandler

		obj = CreateObject("esWord.eSignWord")
		If Not obj Is Nothing Then
			obj.SetMSWordObject(Me.WordApp)
			' A success message appears only when VerifyAllSigns returns a true value; otherwise
			' this handler shows nothing.
			If obj.VerifyAllSigns Then MsgBox("Signature(s) verified successfully.", vbInformation, "VeldaTix")
			obj = Nothing
		End If
		Exit Sub

		ErrorHandler:
		If Err.Number = 429 Then
			MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
		Else
			MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
		End If
	End Sub

	''' <summary>
	''' The Excel insert button calls SignNow on the Excel component after passing it the Excel
	''' host.
	''' </summary>
	Public Sub MSExcelInsertSignatureField(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        On Error GoTo ErrorHandler
        obj = CreateObject("esExcel.eSignExcel")
        If Not obj Is Nothing Then
			obj.SetMSExcelObject(Me.ExcelApp)
            obj.SignNow
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
    End Sub

    Public Sub MSExcelPreferences(ByVal control As Microsoft.Office.Core.IRibbonControl)
        Dim obj
        On Error GoTo ErrorHandler

        obj = CreateObject("esPref.UserPreferences")
        If Not obj Is Nothing Then
            obj.Preferences
            obj = Nothing
        End If
        Exit Sub

        ErrorHandler:
        If Err.Number = 429 Then
            MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
        Else
            MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
        End If
    End Sub

    ''' <summary>
    ''' RibbonID is ignored. Word gets the Word ribbon, and every other case, including no
    ''' recognized host, gets the Excel ribbon.
    ''' </summary>
    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements IRibbonExtensibility.GetCustomUI
        If Me.WordApp Is Nothing = False Then
            Return My.Resources.WordRibbon
        Else
            Return My.Resources.ExcelRibbon
        End If
    End Function

    Private Sub WordApp_DocumentBeforePrint(ByVal Doc As Microsoft.Office.Interop.Word.Document, ByRef Cancel As Boolean) Handles WordApp.DocumentBeforePrint
        Dim sValidateOnPrint As String
		Dim obj
		On Error GoTo ErrorHandler
		' Only the exact string "True" enables verification. A missing or differently cased value
		' skips it.
		GetKeyValue(RegPathPlugin, "ValidateOnPrint", sValidateOnPrint)
		If sValidateOnPrint = "True" Then
			'use the plug-in instance for word
			obj = CreateObject("esWord.eSignWord")
			If Not obj Is Nothing Then
				obj.SetMSWordObject(Me.WordApp)
				' The verification result is discarded and Cancel is never set, so printing goes
				' ahead either way.
				obj.VerifyAllSigns()
				obj = Nothing
			End If
		End If
		Exit Sub

		ErrorHandler:
		If Err.Number = 429 Then
			MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
		Else
			MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
		End If
	End Sub

    Private Sub WordApp_DocumentBeforeSave(ByVal Doc As Microsoft.Office.Interop.Word.Document, ByRef SaveAsUI As Boolean, ByRef Cancel As Boolean) Handles WordApp.DocumentBeforeSave
        Dim sValidateOnSave As String
		Dim obj
		On Error GoTo ErrorHandler
		' Same flow as the print handler, driven by the ValidateOnSave value; the save is never
		' cancelled here.
		GetKeyValue(RegPathPlugin, "ValidateOnSave", sValidateOnSave)
		If sValidateOnSave = "True" Then
			'use the plug-in instance for word
			obj = CreateObject("esWord.eSignWord")
			If Not obj Is Nothing Then
				obj.SetMSWordObject(Me.WordApp)
				obj.VerifyAllSigns()
				obj = Nothing
			End If
		End If
		Exit Sub

		ErrorHandler:
		If Err.Number = 429 Then
			MsgBox("Some of the components of VeldaTix Desktop are not installed properly." & vbCrLf & "Run the VeldaTix Desktop setup again and repair the installation.", vbInformation, "VeldaTix")
		Else
			MsgBox(Err.Number & " : : " & Err.Description, vbInformation, "VeldaTix")
		End If
	End Sub

    ''' <summary>
    ''' Counts embedded OLE shapes in the active document whose ClassType matches the signature
    ''' class and whose IsSigned is 0. Returns 0 when there are none. It needs a Word host with an
    ''' active document; without one the call raises an error to the caller.
    ''' </summary>
    Public Function GetUnsignedCount() As Integer
        Dim oInlineShape As WORD.InlineShape
        Dim iCount As Integer
        Dim eSignObj
        For Each oInlineShape In Me.WordApp.ActiveDocument.InlineShapes
            If oInlineShape.Type = WORD.WdInlineShapeType.wdInlineShapeEmbeddedOLEObject Then
                If oInlineShape.OLEFormat.ClassType = "eSign.eSignObj.1" Then
                    eSignObj = oInlineShape.OLEFormat.Object
                    If eSignObj.IsSigned = 0 Then
                        iCount = iCount + 1
                    End If
                    ' Releases the late-bound object before the next shape is examined.
                    eSignObj = Nothing
                End If
            End If
        Next
        Return iCount
    End Function

    ''' <summary>
    ''' Maps a ribbon image name to an icon resource converted for COM. Any unlisted name, for
    ''' example "Verify.ico", falls through to the VerifyAllSignatures2 icon.
    ''' </summary>
    Public Function GetImage(ByVal ImageName As String) As stdole.IPictureDisp
        Select Case ImageName
            Case "Insert.ico"
                Return PictureConverter.IconToPictureDisp(My.Resources.Insert)
            Case "Preferences.ico"
                Return PictureConverter.IconToPictureDisp(My.Resources.Preferences)
            Case "Sign.ico"
                Return PictureConverter.IconToPictureDisp(My.Resources.Sign)
            Case "Configuration2.ico"
                Return PictureConverter.IconToPictureDisp(My.Resources.Configuration2)
            Case "ProtectDocument.ico"
                Return PictureConverter.IconToPictureDisp(My.Resources.ProtectDocument)
            Case Else
                Return PictureConverter.IconToPictureDisp(My.Resources.VerifyAllSignatures2)
        End Select
	End Function

	''' <summary>
	''' Derives from AxHost only to reach its shared helpers that convert between .NET images and
	''' COM picture objects.
	''' </summary>
	Friend Class PictureConverter
		Inherits ActiveXHost.AxHost

		''' <summary>
		''' Private, so the class is used only through its shared conversion functions.
		''' </summary>
		Private Sub New()
			MyBase.New(String.Empty)
		End Sub
		Public Shared Function ImageToPictureDisp(ByVal image As System.Drawing.Image) As stdole.IPictureDisp
			Return DirectCast(GetIPictureDispFromPicture(image), stdole.IPictureDisp)
		End Function
		Public Shared Function IconToPictureDisp(ByVal icon As System.Drawing.Icon) As stdole.IPictureDisp
			' Icons are first converted to bitmaps because the picture helper takes an Image.
			Return ImageToPictureDisp(icon.ToBitmap)
		End Function
		Public Shared Function PictureDispToImage(ByVal picture As stdole.IPictureDisp) As System.Drawing.Image
			Return GetPictureFromIPicture(picture)
		End Function
	End Class

End Class
