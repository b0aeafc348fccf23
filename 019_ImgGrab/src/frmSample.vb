' Runs a form that captures a handwritten signature through the esCapture1 control, can also write
' it as an image file, and stores the signer name, signature data and image bytes in the ImgData
' table of a database file in the startup folder. Load opens one OleDbConnection and sets the
' adapter's select command. Every later database step reuses that open connection, and FormClosed
' closes it. The four navigation handlers share intCurRecord, which is -1 from Load until cmdFirst
' sets it to 0; on each move they refill myAccDataSet and pass the row's three columns to
' DisplayDetails. Saving looks up the trimmed name, then runs an INSERT or an UPDATE keyed on
' Name, and afterwards clears the form.
Option Strict Off
Option Explicit On

Imports System.Text
Imports OleDb
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmSample
	Inherits System.Windows.Forms.Form
	Dim strSigImgPath As String 'Stores path to signature imgage for issue 38
	Dim strSignImgData As String 'String to temporarily hold sign image data
    Dim connStr As String
    ''' <summary>
    ''' The connection is opened once in Load and shared by the adapter's select command and by
    ''' every command built in cmdSaveRecord_Click.
    ''' </summary>
    Private myAccConnection As OleDbConnection, myAccCommand As OleDbCommand, myAccReader As OleDbDataReader
    Private myAccAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Each navigation click clears this set before Fill, so rows from an earlier fill are not
    ''' appended again and the row indexes stay at 0 to count-1.
    ''' </summary>
    Private myAccDataSet As New DataSet
	'=============================================================================
	' Name: BrowseFolder ( )
	'
	' Purpose: Selects a common folder used to select destination folder for the
	' Updating of the template document.
	'
	' Parameters:
	' TitleMessage The message to dispaly in the browse folder dialog.
	'
	' Return Value: The selected path or NULL.
	'=============================================================================
	
	Dim blnUnloadNow As Boolean
	
	'Current record position.
	Dim intCurRecord As Integer
	Dim ExistingRecord As Boolean
	''' <summary>
	''' Sequential layout of the shell's folder-browse structure, passed by reference to the
	''' SHBrowseForFolder declaration below.
	''' </summary>
	Private Structure BrowseInfo
		Dim hWndOwner As IntPtr
		Dim pIDLRoot As IntPtr
		Dim pszDisplayName As IntPtr
		Dim lpszTitle As IntPtr
		Dim ulFlags As Integer
		Dim lpfnCallback As IntPtr
		Dim lParam As IntPtr
		Dim iImage As Integer
	End Structure
	
	Const MAX_PATH As Short = 255
	Private Declare Function SHBrowseForFolder Lib "shell32" Alias "SHBrowseForFolder" (ByRef lpbi As BrowseInfo) As IntPtr
	Private Declare Function SHGetPathFromIDList Lib "shell32" Alias "SHGetPathFromIDList" (ByVal pidList As IntPtr, ByVal lpBuffer As String) As Long
	Private Declare Function lstrcat Lib "kernel32"  Alias "lstrcatA"(ByVal lpString1 As String, ByVal lpString2 As String) As Long
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop until the default instance of this form closes.
        Application.Run(My.Forms.frmSample)
    End Sub
    ''' <summary>
    ''' After each change the tooltip holds the full provider text, as Load sets it for the first
    ''' item.
    ''' </summary>
    Private Sub cmbProviders_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbProviders.SelectedIndexChanged
        ToolTip1.SetToolTip(cmbProviders, cmbProviders.Text)

    End Sub
    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        Dim strPath As String = BrowseFolder("Select destination folder for your graphic files")
        ' BrowseFolder returns vbNullString on cancel, and a String compared with Nothing also
        ' matches "", so cancelling keeps the folder already in the box.
        If Not strPath = Nothing Then
            txtFolderName.Text = strPath
        End If
    End Sub
    ''' <summary>
    ''' The dialog is owned by this form and disposed by Using on both paths; OK returns
    ''' SelectedPath, anything else falls through to vbNullString.
    ''' </summary>
    Private Function BrowseFolder(ByRef TitleMessage As String) As String
        Using dialog As New FolderBrowserDialog With {.Description = TitleMessage}
            If dialog.ShowDialog(Me) = DialogResult.OK Then Return dialog.SelectedPath
        End Using
        Return vbNullString
    End Function
    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
        Clear_ALL()
    End Sub
    ''' <summary>
    ''' Navigation calls this before showing each record, so the folder box and the capture
    ''' control's connection are reset on every move as well as on Clear All.
    ''' </summary>
    Private Sub Clear_ALL()
        strSignImgData = Nothing
        esCapture1.ClearSign()
        esCapture1.CloseConnection()
        picSign.Image = Nothing
        txtSignerName.Text = Nothing
        txtFolderName.Text = Nothing
    End Sub
    Private Sub cmdFirst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFirst.Click
        Dim strName As String
        Dim strSignString As String
        Dim bytSignImg As Byte()
        ' Setting 0 here is the only way intCurRecord leaves -1, so Last and Next act only after
        ' First has been pressed once.
        intCurRecord = 0
        myAccDataSet.Clear()
        myAccAdapter.Fill(myAccDataSet)
        If myAccDataSet.Tables(0).Rows.Count > intCurRecord Then
            Clear_ALL()
            strName = myAccDataSet.Tables(0).Rows(intCurRecord)(0).ToString
            strSignString = myAccDataSet.Tables(0).Rows(intCurRecord)(1).ToString
            ' Columns are read by position from the Select * result: 0 is the name, 1 the
            ' signature string, 2 the image bytes. Column 2 must hold a byte array for this cast
            ' to succeed.
            bytSignImg = CType(myAccDataSet.Tables(0).Rows(intCurRecord)(2), Byte())
            DisplayDetails(strName, strSignString, bytSignImg)
        End If
    End Sub
    Private Sub cmdLast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLast.Click
        Dim strName As String
        Dim strSignString As String
        Dim bytSignImg As Byte()
        ' While intCurRecord is still -1 from Load, Last does nothing.
        If Not intCurRecord = -1 Then
            myAccDataSet.Clear()
            myAccAdapter.Fill(myAccDataSet)
            ' The new index comes from the row count of this fill. With 5 rows it becomes 4.
            intCurRecord = myAccDataSet.Tables(0).Rows.Count - 1
            'If current record count is grtr then 0
            If myAccDataSet.Tables(0).Rows.Count > 0 Then
                Clear_ALL()
                strName = myAccDataSet.Tables(0).Rows(intCurRecord)(0).ToString
                strSignString = myAccDataSet.Tables(0).Rows(intCurRecord)(1).ToString
                bytSignImg = CType(myAccDataSet.Tables(0).Rows(intCurRecord)(2), Byte())
                DisplayDetails(strName, strSignString, bytSignImg)
            End If
        End If
    End Sub
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim strName As String
        Dim strSignString As String
        Dim bytSignImg As Byte()
        If Not intCurRecord = -1 Then
            'If it's not at end of table
            If Not intCurRecord = (myAccDataSet.Tables(0).Rows.Count - 1) Then
                ' The end test above uses the row count of the previous fill; the table is
                ' refilled only after the index moves, and the count is checked again in case the
                ' new fill has fewer rows. With 3 rows and index 1, the index becomes 2 and row 2
                ' is shown; at index 2 nothing happens.
                intCurRecord = intCurRecord + 1
                If myAccDataSet.Tables(0).Rows.Count > intCurRecord Then
                    myAccDataSet.Clear()
                    myAccAdapter.Fill(myAccDataSet)
                    If myAccDataSet.Tables(0).Rows.Count > intCurRecord Then
                        Clear_ALL()
                        strName = myAccDataSet.Tables(0).Rows(intCurRecord)(0).ToString
                        strSignString = myAccDataSet.Tables(0).Rows(intCurRecord)(1).ToString
                        bytSignImg = CType(myAccDataSet.Tables(0).Rows(intCurRecord)(2), Byte())
                        DisplayDetails(strName, strSignString, bytSignImg)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmdPrevious_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevious.Click
        Dim strName As String
        Dim strSignString As String
        Dim bytSignImg As Byte()
        'If it's not MOVE FIRST
        If intCurRecord > 0 Then
            ' With index 1 this gives 0 and shows the first row; at 0 the outer test stops any
            ' move.
            intCurRecord = intCurRecord - 1
            If intCurRecord < 0 Then Exit Sub
            If myAccDataSet.Tables(0).Rows.Count > intCurRecord Then
                myAccDataSet.Clear()
                myAccAdapter.Fill(myAccDataSet)
                If myAccDataSet.Tables(0).Rows.Count > intCurRecord Then
                    Clear_ALL()
                    strName = myAccDataSet.Tables(0).Rows(intCurRecord)(0).ToString
                    strSignString = myAccDataSet.Tables(0).Rows(intCurRecord)(1).ToString
                    bytSignImg = CType(myAccDataSet.Tables(0).Rows(intCurRecord)(2), Byte())
                    DisplayDetails(strName, strSignString, bytSignImg)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks name and folder, takes the signature data and image bytes from the capture control,
    ''' may write an image file, then inserts or updates the row for the trimmed name.
    ''' </summary>
    Private Sub cmdSaveRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveRecord.Click
        'Displays a message, complete the sign and the save the integrated graphic format.
        Dim strSignString As String
        Dim bytImgBinary() As Byte = Nothing
        Dim objCmdSelect As OleDb.OleDbCommand
        Dim objCmdSave As OleDb.OleDbCommand
        Dim objDR As OleDbDataReader
        Dim sb As StringBuilder
        Dim blnIsNew As Boolean ' Flag that is true if we are adding a new record.

        ' Trim of an empty or all-space name gives "", which equals Nothing in a String compare,
        ' so both cases stop here.
        If Trim(txtSignerName.Text) = Nothing Then
            MsgBox("Please enter your name to proceed.", MsgBoxStyle.Information, "VeldaTix")
            Exit Sub
        End If
        If Not Trim(txtFolderName.Text) = Nothing Then
            ' The folder is optional. When one is given, Dir with the Directory attribute returns
            ' "" for a path that does not exist, and the save stops before any capture or database
            ' step.
            If Dir(txtFolderName.Text, FileAttribute.Directory) = Nothing Then    ' Issue 18
                MsgBox("Please select a valid folder to save the Image files.", MsgBoxStyle.Information, "VeldaTix")
                Exit Sub
            End If
        End If

        strSignString = esCapture1.GetSignData()
        ' Empty signature data means nothing was signed, so the method exits before touching the
        ' database.
        If Not strSignString = Nothing Then
            'Get Signature Image format.
            bytImgBinary = DirectCast(esCapture1.GetImageBytes(167, 87, CType(cmbImageType1.SelectedIndex, eSign3.FILETYPE), 100), Byte())
            If Not Trim(txtFolderName.Text) = Nothing Then
                ' Index 0 writes .bmp, 1 .jpg and 2 .gif; any other index writes no file. With
                ' name abc and index 1 the file is folder\abcSignature.jpg. The file name uses the
                ' untrimmed name text, while the database uses the trimmed one.
                Select Case cmbImageType1.SelectedIndex
                    Case 0
                        esCapture1.SaveToFile(txtFolderName.Text & "\" & txtSignerName.Text & "Signature.bmp", 167, 87, CType(cmbImageType1.SelectedIndex, eSign3.FILETYPE))
                    Case 1
                        esCapture1.SaveToFile(txtFolderName.Text & "\" & txtSignerName.Text & "Signature.jpg", 167, 87, CType(cmbImageType1.SelectedIndex, eSign3.FILETYPE))
                    Case 2
                        esCapture1.SaveToFile(txtFolderName.Text & "\" & txtSignerName.Text & "Signature.gif", 167, 87, CType(cmbImageType1.SelectedIndex, eSign3.FILETYPE))
                End Select
            End If
        Else
            MsgBox("Please input your signature to proceed for saving the record.", MsgBoxStyle.Information, "VeldaTix")
            Exit Sub
        End If

        objCmdSelect = New OleDbCommand("Select * from [ImgData] " & _
                                        "where [Name] = @Name", myAccConnection)
        objCmdSelect.CommandType = CommandType.Text
        objCmdSelect.Parameters.AddWithValue("@Name", Trim(txtSignerName.Text))
        ' Only one reader can be open on an OleDb connection, so both branches close objDR before
        ' the save command runs on the same connection.
        objDR = objCmdSelect.ExecuteReader()

        ' Whether a row with this name exists decides between insert and update, so Name serves as
        ' the record key.
        If Not objDR.HasRows Then
            objDR.Close()
            blnIsNew = True
            ' Add the record to the database.
            sb = New StringBuilder()
            sb.Append("INSERT INTO [ImgData] ")
            sb.Append("([Name], [SignString], [SignImage])")
            sb.Append(" VALUES ")
            sb.Append("(@Name, @SignString, @SignImage)")
            objCmdSave = New OleDbCommand(sb.ToString(), myAccConnection)
            objCmdSave.CommandType = System.Data.CommandType.Text
            objCmdSave.Parameters.AddWithValue("@Name", Trim(txtSignerName.Text))
            objCmdSave.Parameters.AddWithValue("@SignString", strSignString)
            objCmdSave.Parameters.AddWithValue("@SignImage", bytImgBinary)
        Else
            objDR.Close()
            blnIsNew = False

            ' Update exisitng record in the database.
            sb = New StringBuilder()
            sb.Append("UPDATE [ImgData] ")
            sb.Append("SET [SignString] = @SignString, ")
            sb.Append("[SignImage] = @SignImage ")
            sb.Append("WHERE [Name] = @Name")
            objCmdSave = New OleDbCommand(sb.ToString(), myAccConnection)
            objCmdSave.CommandType = System.Data.CommandType.Text
            ' OLE DB binds these parameters by position, not by name, so they are added in the
            ' order their placeholders appear in the UPDATE text. Putting @Name first would bind
            ' the name to SignString.
            objCmdSave.Parameters.AddWithValue("@SignString", strSignString)
            objCmdSave.Parameters.AddWithValue("@SignImage", bytImgBinary)
            objCmdSave.Parameters.AddWithValue("@Name", Trim(txtSignerName.Text))

        End If
        ' ExecuteNonQuery returns the affected row count, so 0 is reported as a failure. An update
        ' also changes every row that shares the name.
        If objCmdSave.ExecuteNonQuery() < 1 Then
            If blnIsNew Then
                MsgBox("User information could not be added due an error.", MsgBoxStyle.Information, "VeldaTix")
            Else
                MsgBox("User information could not be updated due an error.", MsgBoxStyle.Information, "VeldaTix")
            End If
        Else
            If blnIsNew Then
                MsgBox("User Information added successfully.", MsgBoxStyle.Information, "VeldaTix")
            Else
                MsgBox("User Information updated successfully.", MsgBoxStyle.Information, "VeldaTix")
            End If
        End If
        'Issue 37,This line is imporatnt after saving a record ,to clear controls.
        cmdClearAll_Click(cmdClearAll, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Unlike Clear_ALL, this clears only the signature and its preview and keeps the name and
    ''' folder.
    ''' </summary>
    Private Sub cmdClearSign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSign.Click
        esCapture1.ClearSign() 'Clear the signature capture area
        picSign.Refresh()
        picSign.Image = Nothing
    End Sub
    'Key press event will be set to catch only specific alphanumeric characters
    Private Sub txtSignerName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSignerName.KeyPress
        ' Keys.Back, Return and Space have values 8, 13 and 32, equal to their character codes, so
        ' they can be compared with KeyAscii directly.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        'Do not allow a space for the first character of the string
        If (KeyAscii = System.Windows.Forms.Keys.Space And Len(txtSignerName.Text) = 0) Or KeyAscii = 22 Or KeyAscii = 39 Or KeyAscii = 92 Then 'Ctrl+V, apostrophe, back slash
            ' 22 is the Ctrl+V character, 39 the apostrophe and 92 the backslash. A space is
            ' blocked only while the box is empty; a space typed in front of existing text passes.
            KeyAscii = 0 'do not process this character
        End If

        '0 - 9, A - Z, a - z, -, ., _
        Select Case KeyAscii
            Case 48 To 57, 65 To 90, 97 To 122, 45, 46, 95, System.Windows.Forms.Keys.Back
            Case System.Windows.Forms.Keys.Return
            Case System.Windows.Forms.Keys.Space
                If Len(txtSignerName.Text) <= 0 Then
                    KeyAscii = 0 'clear keyascii
                End If
            Case Else
                KeyAscii = 0 'Invalid char, clear it
        End Select

        ' A rejected key becomes Chr(0) and is marked handled, so the box ignores it. Typing an
        ' apostrophe gives 39, then 0, and is dropped; typing a gives 97 and is kept.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    'This control is if you want to disable text from being entered by the end user.
    Private Sub txtSignerName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSignerName.KeyDown
        ' Together with KeyUp, MouseDown and MouseUp, this makes the box read-only after a key is
        ' released and while the mouse is pressed, and writable again on the next key down or
        ' mouse release.
        txtSignerName.ReadOnly = False
    End Sub
    Private Sub txtSignerName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSignerName.KeyUp
        txtSignerName.ReadOnly = True
    End Sub
    Private Sub txtSignerName_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSignerName.MouseDown
        txtSignerName.ReadOnly = True

    End Sub
    Private Sub txtSignerName_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSignerName.MouseUp
        txtSignerName.ReadOnly = False
    End Sub

    Private Sub cmdStartSign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartSign.Click
        'Start the signing process.
        esCapture1.ClearSign()
        picSign.Refresh()
        picSign.Image = Nothing
        ' The device name is the provider text up to and including its first space: a text of "ABC
        ' Pad" passes "ABC ". With no space, InStr returns 0 and Mid returns "".
        esCapture1.setePadDevice(Mid(cmbProviders.Text, 1, InStr(cmbProviders.Text, " ")))
        ' Only the trimmed name is passed; all eight other signer fields are Nothing.
        esCapture1.SetSignerDetails(Trim(txtSignerName.Text), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        esCapture1.StartSign(eSign3.ButtonStyle.BT_OK_CANCEL_CLEAR, 0)
    End Sub
    Private Sub frmSample_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Load sets this flag when the database cannot be opened, and the next activation ends the
        ' program with End.
        If blnUnloadNow Then
            blnUnloadNow = False
            End
        End If
    End Sub
    Private Sub frmSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, LastDevice As Short
        Dim Devices() As String 'Stores the type of devices available
        ' -1 marks that no record has been shown yet; Last and Next check it.
        intCurRecord = -1
        connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\ImgGrab.accdb"
        myAccConnection = New OleDbConnection(connStr)

        If myAccConnection.State = ConnectionState.Closed Then
            Try
                myAccConnection.Open()
            Catch objErr As OleDbException
                MsgBox(objErr.ErrorCode & vbTab & objErr.Message)
                blnUnloadNow = True
                Exit Sub
            Catch ex As Exception
                MsgBox(ex.Message)
                blnUnloadNow = True
                Exit Sub
            End Try
            ' Covers an Open call that returns without raising an exception but leaves the
            ' connection closed.
            If myAccConnection.State = ConnectionState.Closed Then
                MsgBox("Database could not be opened.", MsgBoxStyle.Critical, "VeldaTix")
                blnUnloadNow = True
                Exit Sub
            End If
        End If

        ' Navigation reads columns 0 to 2 by position, so they follow the column order of the
        ' ImgData table.
        myAccCommand = New OleDbCommand("Select * from ImgData", myAccConnection)
        myAccCommand.CommandType = CommandType.Text
        myAccAdapter.SelectCommand = myAccCommand

		' Index 1 preselects the jpg file type used when saving.
		cmbImageType1.SelectedIndex = 1
        strSigImgPath = My.Application.Info.DirectoryPath & "\SignPic.jpeg"

        Devices = VB6.CopyArray(esCapture1.GetDevices()) 'Retrieves the available devices.
        ' LastDevice is the highest array index, one less than the number of devices found.
        LastDevice = UBound(Devices)
        For i = 0 To LastDevice
            cmbProviders.Items.Add(Devices(i))
        Next
        ' UBound is -1 with no device; otherwise the first one is preselected.
        If LastDevice >= 0 Then
            cmbProviders.SelectedIndex = 0
            'attach a tooltip for the selected ePad Type - Issue 11.
            ToolTip1.SetToolTip(cmbProviders, cmbProviders.Text)
        End If
    End Sub
    Private Sub frmSample_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        picSign.Refresh()
        picSign.Image = Nothing
        esCapture1.CloseConnection()

        ' Close OleDb Connection to database
        If myAccConnection.State = ConnectionState.Open Then
            myAccConnection.Close()
        End If
    End Sub
    ''' <summary>
    ''' ExistingRecord is set for every record shown. With empty SignData, String compare treats it
    ''' like Nothing, so the picture stays as Clear_ALL left it.
    ''' </summary>
    Private Sub DisplayDetails(ByRef strName As String, ByRef SignData As String, ByRef SignImgBytes() As Byte)
        ExistingRecord = True
        txtSignerName.Text = strName
        'Open the digital signature contained in the sData string into the OpenSign display area
        If Not SignData = Nothing Then
            esCapture1.OpenSign(SignData)
            Dim mem As New System.IO.MemoryStream(SignImgBytes.Length)
            Dim imgSign As Image
            mem.Write(SignImgBytes, 0, SignImgBytes.Length)
            ' Write leaves the position at the end, so it is reset to 0 for FromStream to read the
            ' bytes from the start. The stream is left open because an Image made from a stream
            ' needs it for the image's lifetime.
            mem.Position = 0
            imgSign = Image.FromStream(mem)
            picSign.Image = imgSign
        End If
    End Sub
    'String Filter function for issue 11.
    'It rejects a space at the beginning of a string and disables pipes and apostrophes.
    Private Function StringOnly(ByRef KeyA As Short, Optional ByRef TxtVal As System.Windows.Forms.TextBox = Nothing) As Object
        If (KeyA = 39 Or KeyA = 124) Then
            Return 0
        ElseIf (TxtVal.SelectionStart = 0 And KeyA = System.Windows.Forms.Keys.Space) Then
            Return 0
        Else
            Return KeyA
        End If

    End Function
End Class
