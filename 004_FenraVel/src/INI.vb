' Reads and writes INI settings through the Win32 profile-string API, with its own line scanner
' for files whose path contains "layout.ini" or "config_". INIRead picks a branch from the path.
' Layout and config files are read once into the shared arrays lines and clines, which are keyed
' by slines and cclines and searched line by line. Any other path goes straight to
' GetPrivateProfileString. INIWrite, INIDelete and INIDeleteSec change the file through
' WritePrivateProfileString and then clear or reload those arrays, so later reads see the change.
' Values go through cifrar on write and decifrar on read, depending on the cif and tp flags, the
' path, and keys containing "stringodbc".
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Module INI

    ' The strings that may be Nothing go as LPTStr pointers (Nothing: a null pointer; UTF-8 under Mono, as the stand-in
    ' library reads them); Mono's default marshalling of a Declare string fails on Nothing.
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Callers fill lpReturnedString with spaces to size it, and use the returned character count
    ''' to cut the value out of it.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" ( _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Section and key names match case-insensitively and ignoring surrounding spaces. The first
    ''' matching key in the section wins. A missing file yields DefaultValue in both scanner
    ''' branches.
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String, Optional ByVal tp As Boolean = False, Optional ByVal utf As Boolean = False) As String
        Dim originalPath As String = INIPath
        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            ' The lines cache is reused while slines names the same path, compared without case.
            ' Only INIWrite, INIDelete and INIDeleteSec reset it, so edits made to the file from
            ' outside are not seen until then.
            If (LCase(INIPath) <> LCase(slines) Or lines Is Nothing) And File.Exists(INIPath) Then
                lines = File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                slines = INIPath
            ElseIf Not File.Exists(INIPath) Then
                Return DefaultValue
            End If

            ' An empty file falls through to the API call below, which returns the value raw,
            ' without decifrar.
            If lines.Length > 0 Then
                Dim rsp As Boolean = False
                For j = 0 To lines.Length - 1
                    Dim k = lines(j)
                    If Trim(k) <> "" Then
                        If Mid(k, 1, 1) = "[" Then
                            ' rsp is set once the wanted header is seen, so the next header ends
                            ' the search with the default. Lines before any header are skipped.
                            If rsp Then
                                Return DefaultValue
                            End If
                            Dim fch = InStr(k, "]")
                            Dim secc = Trim(Mid(k, 2, fch - 2))
                            If Trim(LCase(secc)) = Trim(LCase(SectionName)) Then
                                rsp = True
                            End If
                        Else
                            If rsp Then
                                Dim l = InStr(LCase(k), "=")
                                If l > 0 Then
                                    ' Only the first "=" splits key from value. In a line "Cor =
                                    ' azul =x" under [Tela], key "Cor" returns " azul =x", keeping
                                    ' the leading space.
                                    If Trim(Mid(LCase(k), 1, l - 1)) = Trim(LCase(KeyName)) Then
                                        If tp Then
                                            Return decifrar(Mid(k, l + 1))
                                        Else
                                            Return Mid(k, l + 1)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                Return DefaultValue
            Else
                Dim i1 As Integer
                Dim s As String
                s = Space(1024)
                ' When the key is absent the API copies DefaultValue into s, so i1 is its length.
                ' An empty default gives 0 and returns "".
                i1 = GetPrivateProfileString(SectionName, KeyName, DefaultValue, s, s.Length, INIPath)
                If i1 > 0 Then
                    INIRead = s.Substring(0, i1)
                    Return INIRead
                Else
                    Return ""
                End If
            End If

        ElseIf InStr(LCase(INIPath), "config_") > 0 Then

            If InStr(LCase(KeyName), "stringodbc") > 0 Then
                ' Mid drops the last four characters, assumed to be ".ini". So with dconexao set,
                ' "config_a.ini" becomes "config_a_conexao.ini" if that file exists.
                If dconexao And File.Exists(Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini") Then
                    INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                    Dim i1 As Integer
                    Dim s As String
                    s = Space(1024)
                    i1 = GetPrivateProfileString(SectionName, KeyName, "", s, s.Length, INIPath)
                    If i1 > 0 Then
                        INIRead = s.Substring(0, i1)
                        INIRead = decifrar(INIRead)
                        Return INIRead
                    Else
                        INIRead = DefaultValue
                    End If
                    ' The key was missing from the _conexao file, so the read continues against
                    ' the original config path.
                    INIPath = originalPath
                End If
            End If

            ' utf forces a UTF-8 reread whatever the cache holds, provided the file exists.
            If Not File.Exists(INIPath) Then
                Return DefaultValue
            ElseIf (clines Is Nothing Or cclines <> INIPath) Or utf Then
                If Not utf Then
                    clines = File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                    cclines = INIPath
                Else
                    clines = File.ReadAllLines(INIPath, System.Text.Encoding.UTF8)
                    ' Clearing cclines keeps the UTF-8 lines from being taken as the cached copy
                    ' of this path.
                    cclines = Nothing
                End If

            End If

            If Not clines Is Nothing Then
                If clines.Length > 0 Then
                    Dim rsp As Boolean = False
                    For j = 0 To clines.Length - 1
                        Dim k = clines(j)
                        If Trim(k) <> "" Then
                            If Mid(k, 1, 1) = "[" Then
                                If rsp Then
                                    Return DefaultValue
                                End If
                                Dim fch = InStr(k, "]")
                                Dim secc = Trim(Mid(k, 2, fch - 2))
                                If Trim(LCase(secc)) = Trim(LCase(SectionName)) Then
                                    rsp = True
                                End If
                            Else
                                If rsp Then
                                    Dim l = InStr(LCase(k), "=")
                                    If l > 0 Then
                                        If Trim(Mid(LCase(k), 1, l - 1)) = Trim(LCase(KeyName)) Then
                                            ' Once the key is found, the UTF-8 copy is dropped so
                                            ' it cannot be reused by later calls.
                                            If utf Then clines = Nothing
                                            ' Keys containing "stringodbc" always pass through
                                            ' decifrar here, with the value trimmed, even when tp
                                            ' is False.
                                            If tp Or InStr(LCase(KeyName), "stringodbc") > 0 Then
                                                Return decifrar(Trim(Mid(k, l + 1)))
                                            Else
                                                ' Unlike the layout branch, a blank value here
                                                ' yields DefaultValue rather than an empty or
                                                ' space-only string.
                                                If Trim(Mid(k, l + 1)) = "" Then
                                                    Return DefaultValue
                                                End If
                                                Return Mid(k, l + 1)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    Return DefaultValue
                Else
                    Dim i1 As Integer
                    Dim s As String
                    s = Space(1024)
                    i1 = GetPrivateProfileString(SectionName, KeyName, DefaultValue, s, s.Length, INIPath)
                    If i1 > 0 Then
                        INIRead = s.Substring(0, i1)
                        INIRead = decifrar(INIRead)
                        Return INIRead
                    Else
                        Return DefaultValue
                    End If
                End If
            Else
                Dim i1 As Integer
                Dim s As String
                s = Space(1024)
                i1 = GetPrivateProfileString(SectionName, KeyName, DefaultValue, s, s.Length, INIPath)
                If i1 > 0 Then
                    INIRead = s.Substring(0, i1)
                    INIRead = decifrar(INIRead)
                    Return INIRead
                Else
                    Return DefaultValue
                End If
            End If
        Else
            Dim i1 As Integer
            Dim s As String
            s = Space(2000)
            ' A larger buffer is used here. Because a missing key makes the API copy DefaultValue
            ' into s, a non-empty default also passes through decifrar in this branch.
            i1 = GetPrivateProfileString(SectionName, KeyName, DefaultValue, s, s.Length, INIPath)
            If i1 > 0 Then
                INIRead = s.Substring(0, i1)
                INIRead = decifrar(INIRead)
            Else
                INIRead = DefaultValue
            End If
            INIRead = INIRead
        End If


    End Function

    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        ' Passing Nothing as the key asks the API branches for the section's key names, each ended
        ' by a null character.
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function
    Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String, Optional ByVal cif As Boolean = False)
        Try
            ' Values are encoded when cif is set, or for "stringodbc" keys in config files. Layout
            ' files never take this path, so there they are encoded only through the Else branch
            ' with cif.
            If (cif Or (InStr(LCase(KeyName), "stringodbc") > 0 And InStr(LCase(INIPath), "config_") > 0)) And InStr(LCase(INIPath), "layout.ini") = 0 Then
                If InStr(LCase(KeyName), "stringodbc") > 0 Then
                    If dconexao Then
                        ' Unlike INIRead, the write goes to the _conexao file without checking
                        ' that it exists; the API creates it.
                        INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                    End If
                    If cif Then
                        WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                    Else
                        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
                    End If
                Else
                    WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                End If
            Else
                If cif Then
                    WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                Else
                    WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
                End If
            End If
            ' Dropping the cached array forces the next INIRead on that kind of file to read the
            ' file again. cclines is left alone because a Nothing clines already triggers the
            ' reload.
            If InStr(LCase(INIPath), "layout.ini") > 0 Then
                lines = Nothing
                slines = Nothing
            Else
                clines = Nothing
            End If
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers cannot tell that a write
            ' failed.
            MsgBox("Erro INIWrite: " & ex.ToString)
        End Try
    End Sub

    Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        ' A null value makes the API delete the key.
        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)
        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            lines = File.ReadAllLines(INIPath, System.Text.Encoding.Default)
            slines = INIPath
        Else
            ' The config cache is refilled from pconfig whatever non-layout file was edited.
            If File.Exists(pconfig) Then clines = File.ReadAllLines(pconfig, System.Text.Encoding.Default) : cclines = pconfig
        End If
    End Sub

    Sub INIDeleteSec(ByVal INIPath As String, ByVal SectionName As String)
        ' A null key makes the API delete the whole section. Both caches are cleared, because the
        ' section could belong to either kind of file.
        WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)
        lines = Nothing : slines = "" : clines = Nothing
    End Sub
    ''' <summary>
    ''' Returns the text of the first control tagged "N" whose non-empty text is not numeric, or ""
    ''' if none fails. Only three levels are visited: the form's controls, the pages of top-level
    ''' TabControls, and GroupBoxes on those pages.
    ''' </summary>
    Function isok(obj As Form) As String
        isok = ""
        For Each c As Control In obj.Controls
            If c.Tag = "N" And c.Text <> "" And Not IsNumeric(c.Text) Then
                Return c.Text
            End If
            If TypeOf (c) Is TabControl Then
                Dim myTabControl As TabControl = c
                For x As Integer = 0 To myTabControl.TabPages.Count - 1
                    Dim myPage As TabPage = myTabControl.TabPages(x)
                    For Each c1 As Control In myPage.Controls
                        If c1.Tag = "N" And c1.Text <> "" And Not IsNumeric(c1.Text) Then
                            Return c1.Text
                        End If
                        If TypeOf (c1) Is GroupBox Then
                            Dim myGroupControl As GroupBox = c1
                            For Each c2 As Control In myGroupControl.Controls
                                If c2.Tag = "N" And c2.Text <> "" And Not IsNumeric(c2.Text) Then
                                    Return c2.Text
                                End If
                            Next
                        End If
                    Next
                Next
            End If
        Next

    End Function
    Function GetIntegerFromIni(iniPath As String, section As String, key As String, returnIfError As Integer) As Integer
        ' The fallback goes in as the default string, so a missing key parses back to
        ' returnIfError. A value like "abc" fails TryParse and also returns returnIfError.
        Dim s = INIRead(iniPath, section, key, returnIfError.ToString)
        Dim newReturnValue As Integer = 0
        If Integer.TryParse(s, newReturnValue) Then
            Return newReturnValue
        Else
            Return returnIfError
        End If
    End Function

End Module
