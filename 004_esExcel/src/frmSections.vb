' Lets the user pick sheets of the active workbook in the running Excel instance to authenticate,
' or choose the whole workbook instead. Load fills the list with sheet names in sheet order, so
' list position i holds sheet i+1. OK turns the checked positions back into a comma-separated list
' of 1-based sheet numbers in the shared StrSheets. The caller reads ShowESign, Cancelled,
' StrSheets and frmSheetsShown after the form closes, and all captions and messages come from
' resources named "str" plus lngLangIndex plus an offset.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmSections
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only when OK accepts a choice; Load resets it to False.
    ''' </summary>
    Public ShowESign As Boolean
	Dim instexcel As Object

	''' <summary>
	''' Choosing the whole workbook clears every selection and check, so the list choice and the
	''' whole-workbook choice don't both stand.
	''' </summary>
	Private Sub chkWholeDoc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWholeDoc.CheckStateChanged
            If chkWholeDoc.CheckState = System.Windows.Forms.CheckState.Checked Then
                Dim lngList As Short
                For lngList = 0 To lstSections.Items.Count - 1
                    lstSections.SetSelected(lngList, False)
                    lstSections.SetItemChecked(lngList, False)
                Next
            End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
            Cancelled = True
            Me.Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
            Dim strHelp As String
            strHelp = "Authenticate sheets : All the existing sheets are listed in the box, Select the sheets or the option Whole Workbook to authenticate."

            MsgBox(strHelp, MsgBoxStyle.Information)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
            ' SheetList is an untyped Object, so it starts as Nothing and the first number added
            ' gets no leading comma.
            Dim LngCtr
            Dim SheetList
            If chkWholeDoc.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                ' Walks the sheets by 1-based index and reads list item index minus one, which
                ' relies on the list still matching the order set in Load; with sheets 1 and 3
                ' checked, SheetList becomes "1,3".
                For LngCtr = 1 To instexcel.ActiveWorkbook.Sheets.Count
                    If lstSections.GetItemChecked(LngCtr - 1) Then
                        SheetList = SheetList & IIf(SheetList = Nothing, Nothing, ",") & LngCtr
                    End If
                Next LngCtr
            End If

            StrSheets = SheetList
            ' If nothing is checked and the whole workbook is off, this shows resource message
            ' offset 11 with title offset 12 and keeps the form open.
            If StrSheets = CStr(Nothing) And chkWholeDoc.CheckState <> System.Windows.Forms.CheckState.Checked Then
                MsgBox(My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 11)), MsgBoxStyle.Information, My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 12)))
            Else
                frmSheetsShown = True
                Me.Close()
                ' The field is set after Close, and it stays readable on the form object for the
                ' caller.
                ShowESign = True
            End If
    End Sub

    Private Sub frmSections_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            Dim KeyCode As Short = eventArgs.KeyCode
            ' F1 shows the same help as the Help button.
            If KeyCode = System.Windows.Forms.Keys.F1 Then
                cmdHelp_Click(cmdHelp, New System.EventArgs())
            End If
    End Sub

    Private Sub frmSections_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
            LoadResourceStrings()
            Cancelled = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ShowESign = False

            ' Clears any sheet list left from an earlier use, so a cancelled dialog leaves
            ' StrSheets empty.
            StrSheets = Nothing
            ' Attaches to an already running Excel; GetObject raises an error if no instance is
            ' running.
            instexcel = GetObject(, "excel.application")
            If instexcel.ActiveWorkbook.Sheets.Count > 0 Then
                Dim LngCtr As Short
                For LngCtr = 1 To instexcel.ActiveWorkbook.Sheets.Count
                    lstSections.Items.Insert(LngCtr - 1, instexcel.ActiveWorkbook.Sheets(LngCtr).Name)
                Next LngCtr
            End If
            ' With no sheets, the authenticate frame is disabled.
            fraAuthenticate.Enabled = (lstSections.Items.Count > 0)
    End Sub

    Private Sub lstSections_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstSections.ItemCheck
            Dim LngCtr As Short
            Dim blnSectionChecked As Boolean
            For LngCtr = 0 To lstSections.Items.Count - 1
                If lstSections.GetSelected(LngCtr) Then
                    blnSectionChecked = True
                    Exit For
                End If
            Next LngCtr
            ' With no item selected, Not gives True, CInt gives -1 and Abs gives 1, which is
            ' Checked; any selected item gives 0, which is Unchecked. The event fires before the
            ' item's check changes, so this looks at selection rather than checks.
            chkWholeDoc.CheckState = Math.Abs(CInt(Not blnSectionChecked))
    End Sub

    Private Sub LoadResourceStrings()
            ' Offsets 1 to 7 from lngLangIndex pick this form's captions.
            Me.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 1))
            fraAuthenticate.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 2))
            chkWholeDoc.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 3))
            Label1.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 4))
            Label2.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 5))
            cmdOK.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 6))
            cmdCancel.Text = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 7))
    End Sub

    Private Sub lstSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedIndexChanged

    End Sub

    Private Sub lstSections_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedValueChanged

    End Sub

    Private Sub lstSections_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSections.MouseDown
        Dim lngSheet As Integer
        ' Keeps the item that was already selected selected when the mouse is pressed on the list.
        lngSheet = lstSections.SelectedIndex
        If lngSheet >= 0 Then
            lstSections.SetSelected(lngSheet, True)
        End If
    End Sub
End Class
