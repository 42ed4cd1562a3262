Partial Class Form_criaNET

    'INIRead calls it; the Windows function (kernel32), served here by stubs/win32 (App.config dllmap)
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

End Class
