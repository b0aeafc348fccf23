' Exposes the running InfoPath form to a COM signing component through the IIPDocInfo interface.
' FeedGrabber reads the form's XML and strips, in order, xsi:nil attributes, marker text and
' Signature elements. It then passes the result as UTF-16 bytes to the grabber and ends the grab.
' DocID only cancels signing when several forms are open. Both methods attach to the running
' InfoPath instance and stop when more than one document is open.
Imports ESIGNLib
Imports Microsoft.Office.Interop.InfoPath
Imports MSXML2

''' <summary>
''' The ProgId fixes the COM name callers use to create this class.
''' </summary>
<System.Runtime.InteropServices.ProgId("esInfoPath.InfoPathSign")> _
Public Class InfoPathSign
    Implements IIPDocInfo

    Function DocID(ByRef SignObj As ESIGNLib.IIPGrabber) As String Implements ESIGNLib.IIPDocInfo.DocID
        'This function is unsupported in current version
        Dim IPApp As Application
        Dim iDocCount As Short
        ' GetObject with no path attaches to an already running InfoPath instance instead of
        ' starting one.
        IPApp = GetObject(, "Infopath.application")
        If Not IPApp Is Nothing Then
            iDocCount = IPApp.XDocuments.Count
            If iDocCount > 1 Then
                MsgBox("Document hash cannot be computed when multiple documents are open.  Hence Act-Of-Signing cannot be continued.", MsgBoxStyle.Critical, "VeldaTix")
                ' Setting Cancelled stops the act of signing; DocID returns Nothing in every case.
                SignObj.Cancelled = True
            End If
        End If
        IPApp = Nothing
        DocID = Nothing
    End Function


    Sub FeedGrabber(ByRef SignObj As ESIGNLib.IIPGrabber) Implements ESIGNLib.IIPDocInfo.FeedGrabber
        On Error GoTo ErrHandler
        Dim IPApp As Application
        Dim iDocCount As Short
        IPApp = GetObject(, "Infopath.application")
        If Not IPApp Is Nothing Then
            iDocCount = IPApp.XDocuments.Count
            ' Only XDocuments(0) is read below, so with several forms open no bytes are fed at
            ' all.
            If iDocCount > 1 Then
                MsgBox("Document authentication cannot be done when multiple documents are open. The authentication status cannot be relied upon.", MsgBoxStyle.Critical, "VeldaTix")
                Exit Sub
            End If

            Dim InfoDoc As Microsoft.Office.Interop.InfoPath.XDocument
            Dim strHash As String
            Dim binDoc() As Byte
            Dim domDoc As MSXML2.DOMDocument
            InfoDoc = IPApp.XDocuments(0)
            If Not InfoDoc Is Nothing Then
                ' ForceUpdate pushes pending view edits into the DOM before it is read; signed
                ' forms are read as they stand.
                If Not InfoDoc.IsSigned Then
                    InfoDoc.View.ForceUpdate()
                End If
                domDoc = InfoDoc.DOM
                If Not domDoc Is Nothing Then
                    strHash = domDoc.xml
                    ' Signature content is removed before hashing, so adding a signature leaves
                    ' the grabbed bytes unchanged.
                    strHash = ProcessJunk(strHash)
                    strHash = ProcesseSigns(strHash)
                    strHash = ProcessDigitalSigns(strHash)
                    ' Unicode here is UTF-16 little-endian, two bytes per character; "<a/>"
                    ' becomes 8 bytes.
                    binDoc = System.Text.Encoding.Unicode.GetBytes(strHash)
                    SignObj.GrabBytes(binDoc)
                    SignObj.FinishGrab()
                End If
                domDoc = Nothing
            End If
            InfoDoc = Nothing
        End If
        IPApp = Nothing
        Exit Sub
ErrHandler:
        ' Errors with this one code are dropped silently; any other shows its number and
        ' description.
        If Err.Number <> -2147209149 Then
            MsgBox(Err.Number & vbTab & Err.Description, MsgBoxStyle.Critical, "VeldaTix")
        End If
    End Sub
    ''' <summary>
    ''' Cuts each marker occurrence together with all text up to the next "&lt;", e.g.
    ''' "x&lt;b&gt;MARKabc&lt;c&gt;" becomes "x&lt;b&gt;&lt;c&gt;".
    ''' </summary>
    Private Function ProcesseSigns(ByRef strHash As String) As String
        Dim intPos As Integer
        Dim intPosL As Integer
        Dim strTemp As String
        If InStr(1, strHash, "VeldaTix$", CompareMethod.Binary) = 0 Then
            ProcesseSigns = strHash
            Exit Function
        End If
        strTemp = strHash
        While InStr(1, strTemp, "VeldaTix$", CompareMethod.Binary) > 0
            intPos = InStr(1, strTemp, "VeldaTix$", CompareMethod.Binary)
            If intPos > 0 Then
                intPosL = InStr(intPos, strTemp, "<", CompareMethod.Binary)
                strTemp = Mid(strTemp, 1, intPos - 1) & Mid(strTemp, intPosL, Len(strTemp))
                ProcesseSigns = strTemp
            End If
        End While
    End Function
    ''' <summary>
    ''' The interface version reported to the signing component is always 1.
    ''' </summary>
    ReadOnly Property Version() As Byte Implements ESIGNLib.IIPDocInfo.Version
        Get
            Version = 1
        End Get
    End Property
    ''' <summary>
    ''' Removes each block from "&lt;Signature " through "&lt;/Signature&gt;"; 12 is the closing
    ''' tag's length, so "a&lt;Signature x&gt;s&lt;/Signature&gt;b" becomes "ab".
    ''' </summary>
    Private Function ProcessDigitalSigns(ByRef strHash As String) As String
        Dim intPos As Integer
        Dim intPosL As Integer
        Dim strTemp As String
        If InStr(1, strHash, "<Signature ", CompareMethod.Binary) = 0 Then
            ProcessDigitalSigns = strHash
            Exit Function
        End If
        strTemp = strHash
        While InStr(1, strTemp, "<Signature ", CompareMethod.Binary) > 0
            intPos = InStr(1, strTemp, "<Signature ", CompareMethod.Binary)
            If intPos > 0 Then
                intPosL = InStr(intPos, strTemp, "</Signature>", CompareMethod.Binary)
                strTemp = Mid(strTemp, 1, intPos - 1) & Mid(strTemp, intPosL + 12, Len(strTemp))
                ProcessDigitalSigns = strTemp
            End If
        End While
    End Function
    ''' <summary>
    ''' Deletes every ' xsi:nil="true"' attribute text; input equal to Nothing returns Nothing.
    ''' </summary>
    Private Function ProcessJunk(ByRef strHash As String) As String
        If strHash <> Nothing Then
            ProcessJunk = Replace(strHash, " xsi:nil=" & Chr(34) & "true" & Chr(34), Nothing)
        Else
            ProcessJunk = Nothing
        End If
    End Function
End Class
