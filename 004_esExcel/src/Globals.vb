''' <summary>
''' What the sign-now dialog and the hasher share: the language block of the resource strings, the
''' sheets chosen (their numbers, "1,3"; Nothing for the whole workbook), whether the dialog was
''' cancelled or shown, and the hashers already at work, keyed by workbook FullName.
''' </summary>
Module Globals
    Public lngLangIndex As Integer
    Public StrSheets As String
    Public Cancelled As Boolean
    Public frmSheetsShown As Boolean
    Public HasherCollection As New Collection
End Module
