Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports eSign


<ProgId("esExcel.eSignExcel")> _
Public Class eSignExcel
    Implements IDocInfo

    Private ExcelApp As Microsoft.Office.Interop.Excel.Application

    Private Found As Object
    Private Declare Function MD5_Create Lib "ESutil.dll" () As Int32

    Private Declare Sub MD5_Update Lib "ESutil.dll" (ByVal context As Int32, ByVal Data As Byte(), ByVal DataLen As Int32)

    Private Declare Sub MD5_Final Lib "ESutil.dll" (ByVal MD5Digest As Byte(), ByVal context As Int32)

    Private Declare Sub MD5_Reset Lib "ESutil.dll" (ByVal context As Int32)

    Private Declare Sub MD5_Destroy Lib "ESutil.dll" (ByVal context As Int32)

    Private hWnds() As Integer
    Private HCon As Integer
    Private First_Hash(15) As Byte

    Private IsFirstHash As Boolean


    Private instexcel As Microsoft.Office.Interop.Excel.Application
    Dim tt As Short
    Private CurrentSheetIndex As Short
    Private PrevProtectedSheetsFound As Boolean

    Dim ArrProsheets() As Object
    Dim StrXlName As String
    Private addInInstance As Object

    Private Sub eSign()

        On Error GoTo l0

        Dim CmdSive As Excel.OLEObject
        Dim SheetIndex As Short
        Dim blnErrorChk As Boolean
        Dim frmSections1 As frmSections
        Dim StrPrompt As String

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
        CmdSive = instexcel.ActiveWorkbook.ActiveSheet.OLEObjects.Add(ClassType:="eSign.eSignControl")

        CmdSive.Object.AppID = Appid
        CmdSive.Object.TagData = StrSheets
        CmdSive.Select()


        If instexcel.ActiveWorkbook.Sheets.Count > 1 Then
            Dim ActIndex As Short
            ActIndex = instexcel.ActiveWorkbook.ActiveSheet.Index
            'going to another sheet and back again
            instexcel.ActiveWorkbook.Sheets(GetOtherSheet(ActIndex)).Activate()
            instexcel.ActiveWorkbook.Sheets(ActIndex).Activate()
        ElseIf instexcel.ActiveWorkbook.Sheets.Count = 1 Then
            Dim disp As Boolean
            Dim cnt As Short

            If instexcel.ActiveWorkbook.ProtectStructure = False Then
                'a temporary sheet is added
                disp = instexcel.Application.DisplayAlerts
                instexcel.ActiveWorkbook.Worksheets.Add(After:=instexcel.ActiveWorkbook.Worksheets( _
                instexcel.ActiveWorkbook.Worksheets.Count))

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
        eSign()
    End Sub


    Private Sub Class_Initialize_Renamed()
        IsFirstHash = True
        lngLangIndex = 500
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        instexcel = Nothing
    End Sub

    Private Function DocID(ByRef SignObj As IGrabber) As String Implements IDocInfo.DocID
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
        Dim PrevhasherNew As eSignExcel
        Dim StrPrompt As String

        If Found > 1 Then
            StrPrompt = My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 13)))

            MsgBox(StrPrompt, MsgBoxStyle.Critical, My.Resources.ResourceManager.GetString("str" & CStr((lngLangIndex + 12))))
            Exit Sub
        End If

        TheDocName = SignObj.OrgDocName

        instexcel = GetObject( , "Excel.Application")

        instexcel.StatusBar = "Photographing the information..."

        On Error GoTo l0
        If StrXlName = "" Then StrXlName = SignObj.GetParent.FullName
        PrevhasherNew = HasherCollection(StrXlName)

l0:
        If Err.Number = 5 Then 'The element is not present in the collection!!, we're adding for the first time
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

            MD5_Final(First_Hash, HCon)
            MD5_Destroy(HCon)

            SignObj.GrabBytes(First_Hash)

            For i = 0 To 15
                DocHash = DocHash & Hex(First_Hash(i))
            Next
        Else
            SignObj.GrabBytes(PrevhasherNew.TheWholeHash)
            Dim StrTest As Byte()
            StrTest = VB6.CopyArray(PrevhasherNew.TheWholeHash)

            For i = 0 To 15
                DocHash = DocHash & Hex(StrTest(i))
            Next

            HasherCollection.Remove(SignObj.GetParent.FullName)
        End If

        instexcel.StatusBar = Nothing
        SignObj.FinishGrab()
    End Sub

    'Determine the Version of eSignEngine
    Private ReadOnly Property Version() As Byte Implements IDocInfo.Version
        Get
            Version = CByte(1)
        End Get
    End Property

    Friend ReadOnly Property TheWholeHash() As Byte()
        Get
            TheWholeHash = VB6.CopyArray(First_Hash)
        End Get
    End Property

    'The actual hashing takes place here for data
    Private Sub DoUpdate(ByRef MyValue As Object)
        Dim WizTest As String
        Dim ByTest() As Byte

        WizTest = MyValue

        If WizTest <> vbNullString Then
            ByTest = System.Text.Encoding.Unicode.GetBytes(WizTest)
            MD5_Update(HCon, ByTest, UBound(ByTest) + 1)
        End If
    End Sub

    'Hashes the contents, formatting, charts and shapes of the selected sheets
    Private Sub InitialHash()
        Dim cht As Excel.Chart
        Dim ChtObj As Object
        Dim wks As Excel.Worksheet
        Dim Orgi As Object
        Dim StrWksName As String
        Dim SheetNos() As Object
        Dim NoOfSheets As Short
        Dim SheetIndex As Short
        Dim ShapeIndex As Short
        Dim ShapeNo As Object
        Dim i, j As Object
        Dim k As Short
        Dim Desc As String
        Dim s As Object
        Dim m As String
        Dim ChartIndex As Object
        Dim ChartSeries As Short
        Dim SerCollCount As Object
        Dim ChartCollValue As Object
        Dim ChartTitleValue As Object
        Dim Sers As Microsoft.Office.Interop.Excel.Series

        Dim ChartTypeValue As Object
        Dim ChartTypeA As String
        Dim ObjType As Short

        Dim TempShowShapeValueText As String
        Dim ConnectorTest As Boolean

        Dim tempStr As Object
        Dim ShapeCount As Short
        Dim ttemp As Excel.Workbook

        SheetNos = GetSheets(StrSheets)
        tempStr = ""
        instexcel = GetObject(, "excel.application")
        For NoOfSheets = 1 To UBound(SheetNos)
            SheetIndex = SheetNos(NoOfSheets)
            wks = instexcel.ActiveWorkbook.Sheets.Item(1)
            wks = instexcel.ActiveWorkbook.Sheets.Item(SheetIndex)

            DoUpdate(wks.Name & "SN")
            DoUpdate(wks.Visible & "SV")

            instexcel.StatusBar = "Searching the entire document..."

            'USED RANGE CODE STARTS HERE.
            On Error Resume Next
            Dim UsedRangeR As Short
            Dim UsedRangeC As Short
            UsedRangeR = wks.UsedRange.Rows.Count
            UsedRangeC = wks.UsedRange.Columns.Count

            For i = wks.UsedRange.Row To wks.UsedRange.Row + UsedRangeR - 1
                For k = wks.UsedRange.Column To wks.UsedRange.Column + UsedRangeC - 1
                    DoUpdate(wks.Cells(i, k).Formula & "F")
                    DoUpdate(wks.Cells(i, k).Text & "DP")
                Next
            Next

            'This below code will find us out whether there are any hidden rows or not

            For i = 1 To wks.UsedRange.Rows.Count
                For k = 1 To wks.UsedRange.Columns.Count
                    Dim RowObj As Object
                    RowObj = wks.UsedRange(i, k)
                    instexcel.StatusBar = "Searching the document for hidden rows..."
                    If RowObj.Text <> "" And (RowObj.Columns.Hidden Or RowObj.Rows.Hidden) Then
                        DoUpdate(RowObj.Text & "V")
                    ElseIf RowObj.Text <> "" Then
                        DoUpdate(RowObj.Text & "O")
                    End If

                    'code for interior color check
                    instexcel.StatusBar = "Searching for Font Color..."
                    If Not IsDBNull(RowObj.Interior.Color) Then
                        DoUpdate(RowObj.Interior.Color)
                    End If

                    'code for font color check
                    If Not IsDBNull(RowObj.Font.Color) Then
                        DoUpdate(RowObj.Font.Color)
                    End If
                Next
            Next

            On Error GoTo l0
            instexcel.StatusBar = "Searching for Shapes..."

            Dim ShapeCounts As Short
            ShapeCounts = 0                                 'Initialize the no of shapes
            ShapeCounts = wks.Shapes.Count                  'Count no of shapes in that sheet

            For ShapeNo = 1 To wks.Shapes.Count
                If (wks.Shapes.Item(ShapeNo).Type = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject) Then
                    If CStr(VB.Left(wks.Shapes.Item(ShapeNo).Name, 12)) = "eSignControl" Then
                        ShapeCounts = ShapeCounts - 1
                    Else
                        tempStr = tempStr & wks.Shapes.Item(ShapeNo).Name & " "
                    End If
                Else
                    tempStr = tempStr & wks.Shapes.Item(ShapeNo).Name & " "
                End If
            Next ShapeNo
            If ShapeCounts > 0 Then
                DoUpdate(ShapeCounts)
            End If
            DoUpdate(tempStr)
        Next NoOfSheets

        instexcel.StatusBar = "Searching for Chart Data..."

        ObjType = 0
        ChartSeries = 0
        ChartCollValue = instexcel.Charts
        For Each cht In instexcel.Charts
            ChartTypeA = ""
            ObjType = ObjType + 1
            ChartTypeA = ChartTypeA & cht.ChartType
            ChartTypeA = ChartTypeA & cht.Name
            ChartTypeA = ChartTypeA & ChartCollValue(cht.Name).SubType

            If ChartCollValue(cht.Name).HasTitle = True Then
                ChartTypeA = ChartTypeA & ChartCollValue(cht.Name).ChartTitle.Text
            End If
            DoUpdate(ChartTypeA)

        Next
        If ObjType > 0 Then DoUpdate(ObjType)

        For i = 1 To ObjType

            ChartSeries = CShort(ChartCollValue(i).ChartType)       'get chart type of the current chart
            DoUpdate(ChartSeries)                                   'hash chart type

            If ChartSeries = -4102 Or ChartSeries = 70 Or ChartSeries = 68 Or ChartSeries = 71 _
            Or ChartSeries = 69 Or ChartSeries = 5 Then
                Sers = ChartCollValue(i).SeriesCollection.Item(1)   'get the first series
                ChartIndex = Sers.Values                            'get the values of the series
                For j = 1 To UBound(ChartIndex)                     'get values one by one
                    s = s & ChartIndex(j)
                Next
            Else
                For SerCollCount = 1 To ChartCollValue(i).SeriesCollection.Count
                    Sers = ChartCollValue(i).SeriesCollection.Item(SerCollCount)
                    ChartIndex = Sers.Values
                    For j = 1 To UBound(ChartIndex)
                        m = m & ChartIndex(j)
                    Next
                Next
            End If

            DoUpdate(s)
            DoUpdate(m)
        Next i

        instexcel.StatusBar = "Searching for embedded charts..."
        ChartSeries = 0
        For NoOfSheets = 1 To UBound(SheetNos)
            SheetIndex = SheetNos(NoOfSheets)
            wks = instexcel.ActiveWorkbook.Sheets.Item(1)
            wks = instexcel.ActiveWorkbook.Sheets.Item(SheetIndex)

            ObjType = 0
            For i = 1 To wks.Shapes.Count
                Desc = wks.Shapes.Item(i).Name
                Desc = VB.Mid(Desc, 1, 5)
                If Desc = "Chart" Then
                    DoUpdate(Desc)
                    ObjType = ObjType + 1
                End If
            Next
            DoUpdate(ObjType)

            'Hash the embedded charts of the sheet
            For i = 1 To ObjType
                ChtObj = wks.ChartObjects(i)
                ChartSeries = CShort(wks.ChartObjects(i).Chart.ChartType)
                DoUpdate(ChartSeries)
                If wks.ChartObjects(i).Chart.HasTitle Then
                    ChartTitleValue = wks.ChartObjects(i).Chart.ChartTitle.Text
                    DoUpdate(ChartTitleValue)
                End If
                ChartTypeValue = wks.ChartObjects(i).Chart.SubType

                DoUpdate(ChartTypeValue)

                If ChartSeries = -4102 Or ChartSeries = 70 Or ChartSeries = 68 Or ChartSeries = 71 _
               Or ChartSeries = 69 Or ChartSeries = 5 Then
                    Sers = ChtObj.Chart.SeriesCollection.Item(1)
                    ChartIndex = Sers.Values
                    For j = 1 To UBound(ChartIndex)
                        Orgi = Orgi & ChartIndex(j)
                    Next
                Else
                    For SerCollCount = 1 To ChtObj.Chart.SeriesCollection.Count
                        Sers = ChtObj.Chart.SeriesCollection.Item(SerCollCount)
                        ChartIndex = Sers.Values
                        For j = 1 To UBound(ChartIndex)
                            StrWksName = StrWksName & ChartIndex(j)
                        Next
                    Next
                End If
                DoUpdate(Orgi)
                DoUpdate(StrWksName)

            Next
        Next NoOfSheets

        instexcel.StatusBar = "Searching for OLE Objects..."
        ConnectorTest = False

        'This part of the code is to write the data for special object controls like buttons available on the sheet.
        'check up the conditions for auto shapes like arrows etc ,
        ShapeCount = 0
        For NoOfSheets = 1 To UBound(SheetNos)
            Dim ShapeNm As Object
            Dim FirstTemp As Object
            Dim TempShapeDetails As Object
            Dim ThirdTemp As Object
            Dim FourthTemp As String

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
                    FirstTemp = Trim(VB.Mid(ShapeNm, 1, 4))
                    TempShapeDetails = Trim(VB.Mid(ShapeNm, 1, 8))
                    ThirdTemp = Trim(VB.Mid(ShapeNm, 1, 5))
                    FourthTemp = Trim(VB.Mid(ShapeNm, 1, 7))
                    ConnectorTest = wks.Shapes.Item(ShapeIndex).Connector
                    If wks.Shapes.Item(ShapeIndex).Type <> Microsoft.Office.Core.MsoShapeType.msoOLEControlObject Then
                        If FourthTemp = "WordArt" Then
                            DoUpdate(wks.Shapes.Item(ShapeIndex).TextEffect.Text)
                        ElseIf FirstTemp <> "Line" Then
                            If TempShapeDetails <> "Freeform" Then
                                If ThirdTemp <> "Chart" Then
                                    If ConnectorTest = False Then
                                        On Error Resume Next
                                        TempShowShapeValueText = TempShowShapeValueText & " " & wks.Shapes.Item(ShapeIndex).TextFrame.Characters.Text
                                        DoUpdate(TempShowShapeValueText)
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
        ttemp = Nothing
        wks = Nothing
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & " : " & Err.Description)
        End If
        Err.Clear()

    End Sub


    Private Function GetSheets(ByRef StrSecVals As String) As Object
        Dim strtSht() As Object
        Dim NoOfSheets As Short
        Dim Start As Short
        Dim Tempstr As String

        If StrSecVals = vbNullString Then
            For NoOfSheets = 1 To instexcel.ActiveWorkbook.Sheets.Count
                ReDim Preserve strtSht(NoOfSheets)
                strtSht(NoOfSheets) = NoOfSheets
            Next NoOfSheets
            GetSheets = VB6.CopyArray(strtSht)
            Exit Function
        End If

        If InStr(StrSecVals, ",") = 0 Then
            ReDim Preserve strtSht(1)
            strtSht(1) = Val(StrSecVals)
            GetSheets = VB6.CopyArray(strtSht)
            Exit Function
        End If

        Tempstr = StrSecVals
        For Start = 1 To Len(Tempstr) - 1
            ReDim Preserve strtSht(Start)
            strtSht(Start) = CStr(Mid(Tempstr, 1, InStr(Tempstr, ",") - 1))
            Tempstr = CStr(Mid(Tempstr, InStr(Tempstr, ",") + 1))
            If InStr(Tempstr, ",") = 0 Then
                ReDim Preserve strtSht(Start + 1)
                strtSht(Start + 1) = Tempstr
                Exit For
            End If
        Next Start
        GetSheets = VB6.CopyArray(strtSht)

    End Function

    Private Function GetOtherSheet(ByRef Index As Short) As Short
        Dim i As Short
        'Returns index of a sheet other than the index passed

        For i = 1 To instexcel.ActiveWorkbook.Sheets.Count
            If i <> Index Then
                GetOtherSheet = i
                Exit For
            End If
        Next i
    End Function

    Public Sub SetMSExcelObject(ByVal ExcelApp As Excel.Application)
        instexcel = ExcelApp
    End Sub
End Class
