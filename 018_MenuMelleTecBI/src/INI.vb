''' <summary>
''' Reads, writes and removes INI keys through the Windows profile-string API, linked to the crypto
''' helpers in Module1. Every value read passes through decifrar, but writes are encrypted with
''' cifrar only on request, so plainly written values are also read back through decifrar. Deleting
''' relies on the API rule that a null value removes a key and a null key removes the whole section.
''' </summary>
Module INI
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpString As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer

    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        ' The API fills this 1024-character buffer and cuts off anything longer, so a stored value
        ' must fit within it.
        Dim Buffer As String = Space$(1024)
        Dim i As Integer
        i = GetPrivateProfileString(SectionName, KeyName, DefaultValue, Buffer, Buffer.Length, INIPath)
        ' The return value is the number of characters copied. A missing key with an empty default
        ' gives 0, so the result is an empty string. A default such as "x" gives 1, and that
        ' default is then decrypted like a stored value.
        If i > 0 Then
            INIRead = Buffer.Substring(0, i)
            INIRead = decifrar(INIRead)

        Else
            INIRead = ""
        End If
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String, Optional ByVal cif As Boolean = False)
        ' Only an explicit True encrypts, so a reader that always decrypts must cope with plain
        ' values written by the default call.
        If cif = True Then
            Call WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
        Else
            Call WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
        End If

    End Sub
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        Dim Cad As String
        Cad = Nothing
        WritePrivateProfileString(SectionName, KeyName, Cad, INIPath)
    End Sub
    Public Sub INIDeleteSec(ByVal INIPath As String, ByVal SectionName As String)
        Dim Cad1, Cad2 As String
        Cad1 = Nothing
        Cad2 = Nothing
        WritePrivateProfileString(SectionName, Cad1, Cad2, INIPath)
    End Sub
End Module
