''' <summary>
''' Holds shared state (a Word application reference, a cancel flag, a name) and a helper that reads
''' string values from the current user's registry.
''' </summary>
Module basUtil

    Public SignName As String
    Public Cancelled As Boolean
    Public MSWordObject As Microsoft.Office.Interop.Word.Application

    Public Const RegPathPlugin As String = "Software\VeldaTix\Desktop\8.0\Plug-in Settings\Word"
    Public Const RegLangPath As String = "Software\VeldaTix\Desktop\8.0"

    Public Function GetKeyValue(ByVal KeyName As String, ByVal ValueName As String, ByRef KeyVal As String) As Boolean
        Dim UserKey As Microsoft.Win32.RegistryKey
        UserKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyName, False)
        If Not UserKey Is Nothing Then
            KeyVal = CType(UserKey.GetValue(ValueName), String)
            UserKey.Close()
        Else
            ' A missing key gives KeyVal the text "False"; the function returns True in both
            ' cases.
            KeyVal = "False"
        End If
        GetKeyValue = True
    End Function

End Module
