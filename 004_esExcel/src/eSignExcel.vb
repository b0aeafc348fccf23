Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports eSign


''' <summary>
''' Lets a user place an eSign signature control on the active Excel sheet and supplies the signing
''' engine, through IDocInfo, with an MD5 digest of the workbook content. SignNow runs eSign, which
''' checks the workbook, asks for sections through frmSections, and adds an eSignControl whose
''' TagData carries the chosen sheet list. When the engine calls FeedGrabber, it either reuses a
''' digest cached by another instance in HasherCollection under the workbook's full name, or it
''' opens a native MD5 context in HCon. In the second case InitialHash feeds that context through
''' DoUpdate, and the result is finalised into First_Hash. The order of the DoUpdate calls and their
''' tag suffixes define the digest, so changing either changes the bytes passed to the grabber.
''' </summary>
<ProgId("esExcel.eSignExcel")> _
Public Class eSignExcel
    Implements IDocInfo

    Private ExcelApp As Microsoft.Office.Interop.Excel.Application

    Private Found As Object
    ''' <summary>
    ''' Native MD5 routines: MD5_Create returns an Int32 context handle, which FeedGrabber treats as
    ''' a failure when it is 0. MD5_Update adds DataLen bytes, MD5_Final writes the digest into the
    ''' 16-byte buffer it is given, and MD5_Destroy releases the context.
    ''' </summary>
    Private Declare Function MD5_Create Lib "ESutil.dll" () As Int32

    Private Declare Sub MD5_Update Lib "ESutil.dll" (ByVal context As Int32, ByVal Data As Byte(), ByVal DataLen As Int32)

    Private Declare Sub MD5_Final Lib "ESutil.dll" (ByVal MD5Digest As Byte(), ByVal context As Int32)

    Private Declare Sub MD5_Reset Lib "ESutil.dll" (ByVal context As Int32)

    Private Declare Sub MD5_Destroy Lib "ESutil.dll" (ByVal context As Int32)

    Private hWnds() As Integer
    ''' <summary>
    ''' Handle of the MD5 context in use. FeedGrabber opens it, DoUpdate feeds it during
    ''' InitialHash, and FeedGrabber then finalises and destroys it, so DoUpdate only makes sense
    ''' inside that window.
    ''' </summary>
    Private HCon As Integer
    ''' <summary>
    ''' Holds the 16-byte digest (indexes 0 to 15) written by MD5_Final; TheWholeHash hands out
    ''' copies of it.
    ''' </summary>
    Private First_Hash(15) As Byte

    Private IsFirstHash As Boolean


    ''' <summary>
    ''' Excel application used by every method. SetMSExcelObject sets it, while FeedGrabber and
    ''' InitialHash replace it with the running Excel instance.
    ''' </summary>
    Private instexcel As Microsoft.Office.Interop.Excel.Application
    Dim tt As Short
    Private CurrentSheetIndex As Short
    Private PrevProtectedSheetsFound As Boolean

    Dim ArrProsheets() As Object
    Dim StrXlName As String
    Private addInInstance As Object

    Private Sub eSign()

        On Error GoTo l0

        Dim SignControl As Excel.OLEObject
        Dim SheetIndex As Short
        Dim blnErrorChk As Boolean
        Dim frmSections1 As frmSections
        Dim StrPrompt As String

        ' Resource keys are built as "str" plus lngLangIndex plus an offset. With the 500 set in
        ' Class_Initialize, offset 9 gives "str509" and offset 12 gives the title key "str512".
        If Found > 1 Then
            StrPrompt = My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 9))
            MsgBox(StrPrompt, MsgBoxStyle.Critical, My.Resources.ResourceManager.GetString("str" & CStr(lngLangIndex + 12)))
            Exit Sub
        End If

        If instexcel.ActiveWorkbook Is Nothing Then Exit Sub

        'Don't allow eSignatures in protected sheets (with drawing objects protected),
        'exit this sub
        If instexcel.ActiveWorkbook.Sheets(instexcel.ActiveWorkbook.ActiveSheet.Name).ProtectDrawingObjects Then
            MsgBox(My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 10))), MsgBoxStyle.Critical, My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 12))))
            Exit Sub
        End If

        ' The form is modal; the control is only added when it reports ShowESign as True and
        ' Cancelled is not set afterwards.
        frmSections1 = New frmSections
        frmSections1.ShowDialog()
        If frmSections1.ShowESign = False Then Exit Sub
        frmSheetsShown = True

        If Cancelled Then
            Exit Sub
        End If

        Dim Appid As String
        Appid = "02820D9EB9FE11D3B3BC0080ADB885A2"
        'Add the Control on the sheet
        SignControl = instexcel.ActiveWorkbook.ActiveSheet.OLEObjects.Add(ClassType:="eSign.eSignControl")

        ' The AppID and the sheet list in StrSheets are stored on the new control's object before
        ' it is selected.
        SignControl.Object.AppID = Appid
        SignControl.Object.TagData = StrSheets
        SignControl.Select()


        ' After the control is added, the active sheet is left and reactivated. With several
        ' sheets, GetOtherSheet supplies the sheet to switch to; with a single sheet, a temporary
        ' sheet plays that role.
        If instexcel.ActiveWorkbook.Sheets.Count > 1 Then
            Dim ActIndex As Short
            ActIndex = instexcel.ActiveWorkbook.ActiveSheet.Index
            'going to another sheet and back again
            instexcel.ActiveWorkbook.Sheets(GetOtherSheet(ActIndex)).Activate()
            instexcel.ActiveWorkbook.Sheets(ActIndex).Activate()
        ElseIf instexcel.ActiveWorkbook.Sheets.Count = 1 Then
            Dim disp As Boolean
            Dim cnt As Short

            ' A workbook with protected structure cannot take a new sheet, so in that case the
            ' single-sheet branch skips the switch entirely.
            If instexcel.ActiveWorkbook.ProtectStructure = False Then
                'a temporary sheet is added
                disp = instexcel.Application.DisplayAlerts
                instexcel.ActiveWorkbook.Worksheets.Add(After:=instexcel.ActiveWorkbook.Worksheets( _
                instexcel.ActiveWorkbook.Worksheets.Count))

                ' Activating index 2 and then index 1 switches to the added sheet and back before
                ' it is deleted.
                instexcel.ActiveWorkbook.Worksheets(2).Activate()
                instexcel.ActiveWorkbook.Worksheets(1).Activate()
                'the temporary sheet is removed without asking
                instexcel.DisplayAlerts = False
                instexcel.ActiveWorkbook.Worksheets(2).Delete()
                instexcel.Application.DisplayAlerts = disp
            End If

        End If

        Exit Sub
l0:

        ' Every error lands here. Error 457 resumes at the statement after the one that failed,
        ' errors 4198 and 91 end the sub silently, and any other error is shown with its number
        ' and description.
        IsFirstHash = False
        If Err.Number = 457 Then
            Resume Next
        End If
        If Err.Number <> 457 And Err.Number <> 4198 And _
 Err.Number <> 91 Then

            MsgBox(CStr(Err.Number) & vbNewLine & Err.Description, , "Error")
        End If

    End Sub

    Public Sub SignNow()
        ' Public entry point. eSign reads the workbook only through instexcel, so that field must
        ' already be set, for example by SetMSExcelObject.
        eSign()
    End Sub


    Private Sub Class_Initialize()
        ' IsFirstHash starts True and is only cleared by the error handler in eSign; lngLangIndex
        ' fixes the base of every resource key used in this class.
        IsFirstHash = True
        lngLangIndex = 500
    End Sub
    ''' <summary>
    ''' The .NET constructor calls Class_Initialize so these defaults are in place before any other
    ''' member runs.
    ''' </summary>
    Sub New()
        MyBase.New()
        Class_Initialize()
    End Sub

    Private Sub Class_Terminate()
        instexcel = Nothing
    End Sub

    Private Function DocID(ByRef SignObj As IGrabber) As String Implements IDocInfo.DocID
        ' Only a grabber whose parent is an Excel Workbook gets an ID, taken from OrgDocName; any
        ' other parent yields Nothing.
        If TypeOf SignObj.GetParent() Is Microsoft.Office.Interop.Excel.Workbook Then
            DocID = SignObj.OrgDocName
        Else
            DocID = Nothing
        End If
    End Function

    Private Sub FeedGrabber(ByRef SignObj As IGrabber) Implements IDocInfo.FeedGrabber
        Dim DocHash As String
        Dim TheDocName As String
        Dim i As Short
        Dim PrevHasher As eSignExcel
        Dim StrPrompt As String

        ' Same guard as in eSign but with message offset 13. When Found exceeds 1, the grabber
        ' receives no bytes and FinishGrab is not called.
        If Found > 1 Then
            StrPrompt = My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 13)))

            MsgBox(StrPrompt, MsgBoxStyle.Critical, My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 12))))
            Exit Sub
        End If

        ' OrgDocName becomes StrSheets below, which GetSheets parses as a sheet list such as
        ' "1,3".
        TheDocName = SignObj.OrgDocName

        instexcel = GetObject( , "Excel.Application")

        instexcel.StatusBar = "Photographing the information..."

        On Error GoTo l0
        ' StrXlName is filled once per instance from the parent's FullName and kept as the lookup
        ' key, while the Remove below uses the parent's current FullName.
        If StrXlName = "" Then StrXlName = SignObj.GetParent.FullName
        ' If no entry exists for the key, the lookup raises an error that jumps to l0. If the
        ' lookup succeeds, execution falls through to l0 with Err.Number at 0 and takes the Else
        ' branch.
        PrevHasher = HasherCollection(StrXlName)

l0:
        If Err.Number = 5 Then 'The element is not present in the collection!!, we're adding for the first time
            ' Fresh-digest path: StrSheets is set before InitialHash runs because InitialHash
            ' reads the sheet list from it.
            HCon = MD5_Create()
            If HCon = 0 Then
                instexcel.StatusBar = "Unable to get the Photograph..."
                instexcel.StatusBar = "Ready"
            Else
                StrSheets = TheDocName

                Dim ArrSheets() As Object
                ArrSheets = GetSheets(StrSheets)
                InitialHash()
            End If

            ' Finalising writes the 16-byte digest into First_Hash, which is then passed to the
            ' grabber and stays readable through TheWholeHash.
            MD5_Final(First_Hash, HCon)
            MD5_Destroy(HCon)

            SignObj.GrabBytes(First_Hash)

            For i = 0 To 15
                DocHash = DocHash & Hex(First_Hash(i))
            Next
        Else
            ' Reuse path: the cached instance's digest is passed on unchanged and its entry is
            ' removed, so a stored hash serves one grab only.
            SignObj.GrabBytes(PrevHasher.TheWholeHash)
            Dim PrevHash As Byte()
            PrevHash = VB6.CopyArray(PrevHasher.TheWholeHash)

            For i = 0 To 15
                DocHash = DocHash & Hex(PrevHash(i))
            Next

            HasherCollection.Remove(SignObj.GetParent.FullName)
        End If

        ' The status bar is handed back to Excel before FinishGrab ends the grab.
        instexcel.StatusBar = Nothing
        SignObj.FinishGrab()
    End Sub

    'Determine the Version of eSignEngine
    Private ReadOnly Property Version() As Byte Implements IDocInfo.Version
        Get
            ' The engine version reported through IDocInfo is fixed at 1.
            Version = CByte(1)
        End Get
    End Property

    Friend ReadOnly Property TheWholeHash() As Byte()
        Get
            ' Returns a copy, so callers cannot change First_Hash through the returned array.
            TheWholeHash = VB6.CopyArray(First_Hash)
        End Get
    End Property

    'The actual hashing takes place here for data
    Private Sub DoUpdate(ByRef MyValue As Object)
        Dim StrValue As String
        Dim ValueBytes() As Byte

        ' The value is converted to a string by late binding, so numbers such as colours and
        ' counts are hashed as their text form.
        StrValue = MyValue

        ' Empty strings add nothing to the digest. Otherwise the UTF-16 bytes are fed; for
        ' example, "AB" gives 4 bytes, a UBound of 3 and a DataLen of 4.
        If StrValue <> vbNullString Then
            ValueBytes = System.Text.Encoding.Unicode.GetBytes(StrValue)
            MD5_Update(HCon, ValueBytes, UBound(ValueBytes) + 1)
        End If
    End Sub

    'Hashes the contents, formatting, charts and shapes of the selected sheets
    Private Sub InitialHash()
        Dim cht As Excel.Chart
        Dim ChtObj As Object
        Dim wks As Excel.Worksheet
        Dim EmbeddedFirstSeriesValues As Object
        Dim EmbeddedSeriesValues As String
        Dim SheetNos() As Object
        Dim NoOfSheets As Short
        Dim SheetIndex As Short
        Dim ShapeIndex As Short
        Dim ShapeNo As Object
        Dim i, j As Object
        Dim k As Short
        Dim Desc As String
        Dim FirstSeriesValues As Object
        Dim AllSeriesValues As String
        Dim SeriesValues As Object
        Dim ChartTypeNo As Short
        Dim SeriesNo As Object
        Dim ChartSheets As Object
        Dim ChartTitleValue As Object
        Dim Sers As Microsoft.Office.Interop.Excel.Series

        Dim ChartSubType As Object
        Dim ChartDesc As String
        Dim ChartCount As Short

        Dim ShapeTexts As String
        Dim ConnectorTest As Boolean

        Dim ShapeNames As Object
        Dim ShapeCount As Short
        Dim ttemp As Excel.Workbook

        ' SheetNos is 1-based with element 0 unused; every pass over the sheets below walks it
        ' from index 1 to its upper bound.
        SheetNos = GetSheets(StrSheets)
        ShapeNames = ""
        instexcel = GetObject(, "excel.application")
        For NoOfSheets = 1 To UBound(SheetNos)
            SheetIndex = SheetNos(NoOfSheets)
            wks = instexcel.ActiveWorkbook.Sheets.Item(1)
            wks = instexcel.ActiveWorkbook.Sheets.Item(SheetIndex)

            ' Each value gets a short suffix such as SN, SV, F or DP, so equal strings coming from
            ' different properties feed different bytes.
            DoUpdate(wks.Name & "SN")
            DoUpdate(wks.Visible & "SV")

            instexcel.StatusBar = "Searching the entire document..."

            'USED RANGE CODE STARTS HERE.
            On Error Resume Next
            Dim UsedRangeR As Short
            Dim UsedRangeC As Short
            UsedRangeR = wks.UsedRange.Rows.Count
            UsedRangeC = wks.UsedRange.Columns.Count

            ' This pass uses sheet coordinates. For a used range of B3:C4, Row is 3 and Column is
            ' 2, so i runs from 3 to 4 and k from 2 to 3, hashing each cell's formula and
            ' displayed text.
            For i = wks.UsedRange.Row To wks.UsedRange.Row + UsedRangeR - 1
                For k = wks.UsedRange.Column To wks.UsedRange.Column + UsedRangeC - 1
                    DoUpdate(wks.Cells(i, k).Formula & "F")
                    DoUpdate(wks.Cells(i, k).Text & "DP")
                Next
            Next

            'This below code will find us out whether there are any hidden rows or not

            For i = 1 To wks.UsedRange.Rows.Count
                ' This pass uses coordinates relative to the used range, so UsedRange(1, 1) is its
                ' top-left cell. Text in a hidden row or column gets suffix V, and visible text
                ' gets O.
                For k = 1 To wks.UsedRange.Columns.Count
                    Dim CellObj As Object
                    CellObj = wks.UsedRange(i, k)
                    instexcel.StatusBar = "Searching the document for hidden rows..."
                    If CellObj.Text <> "" And (CellObj.Columns.Hidden Or CellObj.Rows.Hidden) Then
                        DoUpdate(CellObj.Text & "V")
                    ElseIf CellObj.Text <> "" Then
                        DoUpdate(CellObj.Text & "O")
                    End If

                    'code for interior color check
                    instexcel.StatusBar = "Searching for Font Color..."
                    ' Interior and font colours are hashed for every cell in the used range, and a
                    ' DBNull value is skipped.
                    If Not IsDBNull(CellObj.Interior.Color) Then
                        DoUpdate(CellObj.Interior.Color)
                    End If

                    'code for font color check
                    If Not IsDBNull(CellObj.Font.Color) Then
                        DoUpdate(CellObj.Font.Color)
                    End If
                Next
            Next

            ' From here on any error jumps to l0, which ends hashing early.
            On Error GoTo l0
            instexcel.StatusBar = "Searching for Shapes..."

            Dim ShapeCounts As Short
            ShapeCounts = 0                                 'Initialize the no of shapes
            ShapeCounts = wks.Shapes.Count                  'Count no of shapes in that sheet

            ' Shapes whose names start with eSignControl are left out of both the count and the
            ' name list, so adding signature controls does not change this part of the digest.
            For ShapeNo = 1 To wks.Shapes.Count
                If (wks.Shapes.Item(ShapeNo).Type = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject) Then
                    If CStr(VB.Left(wks.Shapes.Item(ShapeNo).Name, 12)) = "eSignControl" Then
                        ShapeCounts = ShapeCounts - 1
                    Else
                        ShapeNames = ShapeNames & wks.Shapes.Item(ShapeNo).Name & " "
                    End If
                Else
                    ShapeNames = ShapeNames & wks.Shapes.Item(ShapeNo).Name & " "
                End If
            Next ShapeNo
            ' The shape count is fed only when it is positive. The space-separated name list is
            ' fed after every sheet and keeps growing across sheets.
            If ShapeCounts > 0 Then
                DoUpdate(ShapeCounts)
            End If
            DoUpdate(ShapeNames)
        Next NoOfSheets

        instexcel.StatusBar = "Searching for Chart Data..."

        ChartCount = 0
        ChartTypeNo = 0
        ' instexcel.Charts holds the chart sheets of the active workbook and is not limited to the
        ' selected sheet list. It is walked once to hash each chart's type, name, subtype and
        ' title, then again by index to hash series values.
        ChartSheets = instexcel.Charts
        For Each cht In instexcel.Charts
            ChartDesc = ""
            ChartCount = ChartCount + 1
            ChartDesc = ChartDesc & cht.ChartType
            ChartDesc = ChartDesc & cht.Name
            ChartDesc = ChartDesc & ChartSheets(cht.Name).SubType

            If ChartSheets(cht.Name).HasTitle = True Then
                ChartDesc = ChartDesc & ChartSheets(cht.Name).ChartTitle.Text
            End If
            DoUpdate(ChartDesc)

        Next
        If ChartCount > 0 Then DoUpdate(ChartCount)

        For i = 1 To ChartCount

            ' FirstSeriesValues and AllSeriesValues are never reset between charts, so each chart
            ' feeds the values of all earlier charts again. For the listed chart types only the
            ' first series is read; for all other types every series is read.
            ChartTypeNo = CShort(ChartSheets(i).ChartType)       'get chart type of the current chart
            DoUpdate(ChartTypeNo)                                   'hash chart type

            If ChartTypeNo = -4102 Or ChartTypeNo = 70 Or ChartTypeNo = 68 Or ChartTypeNo = 71 _
            Or ChartTypeNo = 69 Or ChartTypeNo = 5 Then
                Sers = ChartSheets(i).SeriesCollection.Item(1)   'get the first series
                SeriesValues = Sers.Values                            'get the values of the series
                For j = 1 To UBound(SeriesValues)                     'get values one by one
                    FirstSeriesValues = FirstSeriesValues & SeriesValues(j)
                Next
            Else
                For SeriesNo = 1 To ChartSheets(i).SeriesCollection.Count
                    Sers = ChartSheets(i).SeriesCollection.Item(SeriesNo)
                    SeriesValues = Sers.Values
                    For j = 1 To UBound(SeriesValues)
                        AllSeriesValues = AllSeriesValues & SeriesValues(j)
                    Next
                Next
            End If

            DoUpdate(FirstSeriesValues)
            DoUpdate(AllSeriesValues)
        Next i

        instexcel.StatusBar = "Searching for embedded charts..."
        ChartTypeNo = 0
        ' Embedded charts are counted by shape names beginning with "Chart", and that count bounds
        ' the ChartObjects loop, so only ChartObjects(1) to ChartObjects(ChartCount) are hashed.
        For NoOfSheets = 1 To UBound(SheetNos)
            SheetIndex = SheetNos(NoOfSheets)
            wks = instexcel.ActiveWorkbook.Sheets.Item(1)
            wks = instexcel.ActiveWorkbook.Sheets.Item(SheetIndex)

            ChartCount = 0
            For i = 1 To wks.Shapes.Count
                Desc = wks.Shapes.Item(i).Name
                Desc = VB.Mid(Desc, 1, 5)
                If Desc = "Chart" Then
                    DoUpdate(Desc)
                    ChartCount = ChartCount + 1
                End If
            Next
            DoUpdate(ChartCount)

            'Hash the embedded charts of the sheet
            For i = 1 To ChartCount
                ChtObj = wks.ChartObjects(i)
                ChartTypeNo = CShort(wks.ChartObjects(i).Chart.ChartType)
                DoUpdate(ChartTypeNo)
                If wks.ChartObjects(i).Chart.HasTitle Then
                    ChartTitleValue = wks.ChartObjects(i).Chart.ChartTitle.Text
                    DoUpdate(ChartTitleValue)
                End If
                ChartSubType = wks.ChartObjects(i).Chart.SubType

                DoUpdate(ChartSubType)

                If ChartTypeNo = -4102 Or ChartTypeNo = 70 Or ChartTypeNo = 68 Or ChartTypeNo = 71 _
               Or ChartTypeNo = 69 Or ChartTypeNo = 5 Then
                    Sers = ChtObj.Chart.SeriesCollection.Item(1)
                    SeriesValues = Sers.Values
                    For j = 1 To UBound(SeriesValues)
                        EmbeddedFirstSeriesValues = EmbeddedFirstSeriesValues & SeriesValues(j)
                    Next
                Else
                    For SeriesNo = 1 To ChtObj.Chart.SeriesCollection.Count
                        Sers = ChtObj.Chart.SeriesCollection.Item(SeriesNo)
                        SeriesValues = Sers.Values
                        For j = 1 To UBound(SeriesValues)
                            EmbeddedSeriesValues = EmbeddedSeriesValues & SeriesValues(j)
                        Next
                    Next
                End If
                ' The embedded series strings also accumulate over all charts of all selected
                ' sheets before each feed.
                DoUpdate(EmbeddedFirstSeriesValues)
                DoUpdate(EmbeddedSeriesValues)

            Next
        Next NoOfSheets

        instexcel.StatusBar = "Searching for OLE Objects..."
        ConnectorTest = False

        'This part of the code is to write the data for special object controls like buttons available on the sheet.
        'check up the conditions for auto shapes like arrows etc ,
        ShapeCount = 0
        ' Last pass over the selected sheets. It hashes the position of every shape except
        ' eSignControl OLE controls, the fill colours of non-OLE shapes, and the text of WordArt
        ' and other text-bearing shapes.
        For NoOfSheets = 1 To UBound(SheetNos)
            Dim ShapeNm As Object
            Dim LinePrefix As Object
            Dim FreeformPrefix As Object
            Dim ChartPrefix As Object
            Dim WordArtPrefix As String

            SheetIndex = SheetNos(NoOfSheets)
            wks = instexcel.ActiveWorkbook.Sheets.Item(1)
            wks = instexcel.ActiveWorkbook.Sheets.Item(SheetIndex)

            If wks.Shapes.Count > 0 Then
                For ShapeIndex = 1 To wks.Shapes.Count
                    ShapeCount = ShapeCount + 1
                    If (wks.Shapes.Item(ShapeIndex).Type = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject) Then
                        If CStr(VB.Left(wks.Shapes.Item(ShapeIndex).Name, 12)) <> "eSignControl" Then
                            DoUpdate(wks.Shapes.Item(ShapeIndex).Left)
                            DoUpdate(wks.Shapes.Item(ShapeIndex).Top)
                        End If

                    Else
                        DoUpdate(wks.Shapes.Item(ShapeIndex).Left)
                        DoUpdate(wks.Shapes.Item(ShapeIndex).Top)

                        DoUpdate(wks.Shapes.Item(ShapeIndex).Fill.ForeColor)

                        DoUpdate(wks.Shapes.Item(ShapeIndex).Fill.BackColor)

                    End If
                    ShapeNm = wks.Shapes.Item(ShapeIndex).Name
                    ' The name prefixes decide which text is read: WordArt uses TextEffect, while
                    ' shapes named Line, Freeform or Chart and all connectors contribute no text.
                    LinePrefix = Trim(VB.Mid(ShapeNm, 1, 4))
                    FreeformPrefix = Trim(VB.Mid(ShapeNm, 1, 8))
                    ChartPrefix = Trim(VB.Mid(ShapeNm, 1, 5))
                    WordArtPrefix = Trim(VB.Mid(ShapeNm, 1, 7))
                    ConnectorTest = wks.Shapes.Item(ShapeIndex).Connector
                    If wks.Shapes.Item(ShapeIndex).Type <> Microsoft.Office.Core.MsoShapeType.msoOLEControlObject Then
                        If WordArtPrefix = "WordArt" Then
                            DoUpdate(wks.Shapes.Item(ShapeIndex).TextEffect.Text)
                        ElseIf LinePrefix <> "Line" Then
                            If FreeformPrefix <> "Freeform" Then
                                If ChartPrefix <> "Chart" Then
                                    If ConnectorTest = False Then
                                        ' TextFrame access can fail here, so errors are ignored
                                        ' for this statement. ShapeTexts keeps growing, so texts A
                                        ' and B feed " A" and then " A B".
                                        On Error Resume Next
                                        ShapeTexts = ShapeTexts & " " & wks.Shapes.Item(ShapeIndex).TextFrame.Characters.Text
                                        DoUpdate(ShapeTexts)
                                    End If
                                    On Error GoTo l0
                                End If
                            End If
                        End If
                    End If
                    ShapeNm = ""
                Next ShapeIndex
            End If
        Next NoOfSheets

        instexcel.StatusBar = "Completed Photographing the document."
        instexcel.StatusBar = "Ready"

        Exit Sub
l0:
        ' Error exit for InitialHash: the error is reported and cleared, then control returns to
        ' FeedGrabber, which still finalises the digest over whatever was fed.
        ttemp = Nothing
        wks = Nothing
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & " : " & Err.Description)
        End If
        Err.Clear()

    End Sub


    Private Function GetSheets(ByRef StrSecVals As String) As Object
        Dim SheetNos() As Object
        Dim NoOfSheets As Short
        Dim Start As Short
        Dim Remaining As String

        ' An empty list means every sheet; for three sheets the result is {_, 1, 2, 3}.
        If StrSecVals = vbNullString Then
            For NoOfSheets = 1 To instexcel.ActiveWorkbook.Sheets.Count
                ReDim Preserve SheetNos(NoOfSheets)
                SheetNos(NoOfSheets) = NoOfSheets
            Next NoOfSheets
            GetSheets = VB6.CopyArray(SheetNos)
            Exit Function
        End If

        ' A single entry is parsed with Val, so "2" gives sheet 2 and non-numeric text gives 0.
        If InStr(StrSecVals, ",") = 0 Then
            ReDim Preserve SheetNos(1)
            SheetNos(1) = Val(StrSecVals)
            GetSheets = VB6.CopyArray(SheetNos)
            Exit Function
        End If

        Remaining = StrSecVals
        ' For a comma list, each pass cuts off the text before the first comma. For example,
        ' "1,3,4" yields "1", then "3", and the comma-free remainder "4" ends the loop; these
        ' entries stay strings.
        For Start = 1 To Len(Remaining) - 1
            ReDim Preserve SheetNos(Start)
            SheetNos(Start) = CStr(Mid(Remaining, 1, InStr(Remaining, ",") - 1))
            Remaining = CStr(Mid(Remaining, InStr(Remaining, ",") + 1))
            If InStr(Remaining, ",") = 0 Then
                ReDim Preserve SheetNos(Start + 1)
                SheetNos(Start + 1) = Remaining
                Exit For
            End If
        Next Start
        GetSheets = VB6.CopyArray(SheetNos)

    End Function

    Private Function GetOtherSheet(ByRef Index As Short) As Short
        Dim i As Short
        'Returns index of a sheet other than the index passed

        For i = 1 To instexcel.ActiveWorkbook.Sheets.Count
            ' Returns the first index that differs: Index 1 gives 2, and Index 3 gives 1. With
            ' only one sheet the result stays 0, and eSign calls it only when there are several
            ' sheets.
            If i <> Index Then
                GetOtherSheet = i
                Exit For
            End If
        Next i
    End Function

    Public Sub SetMSExcelObject(ByVal ExcelApp As Excel.Application)
        ' eSign reads the workbook only through instexcel, which the constructor leaves unset.
        instexcel = ExcelApp
    End Sub
End Class
