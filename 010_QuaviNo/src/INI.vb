' Reads and writes Windows INI settings, with the behaviour picked by substrings of the path.
' Paths containing "layout.ini" or "config_" are parsed in memory from line arrays cached in
' module-level state (lines/slines, and clines/cclines), and any other path goes straight to the
' kernel32 profile functions. Values may pass through decifrar on read and cifrar on write,
' depending on flags, the key name and the path. INIWrite, INIDelete and INIDeleteSec clear or
' refill the matching cache so that later INIRead calls see the change. isok checks numeric-tagged
' form fields, and GetIntegerFromIni wraps INIRead with integer parsing.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Module INI
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    Private Declare Unicode Function [GetPrivateProfileString] Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Reads one value and routes by path: a layout.ini or config_ file is scanned from its cached
    ''' lines, and anything else goes to GetPrivateProfileString with a 2000-character buffer. tp
    ''' sends the found value through decifrar, and utf rereads a config_ file as UTF-8.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, Optional ByVal DefaultValue As String = "", Optional ByVal tp As Boolean = False, Optional ByVal utf As Boolean = False) As String 'reler
        ' Keeps the caller's path so it can be restored if the _conexao.ini detour below finds
        ' nothing.
        Dim k As Object = INIPath
        Dim zInfo As String

        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            ' The cache is reloaded only when the path differs from the one in slines or nothing
            ' is loaded, so repeated reads of one layout file touch the disk once.
            If (((LCase(INIPath) <> LCase(slines)) Or (lines Is Nothing)) And File.Exists(INIPath)) Then
                lines = File.ReadAllLines(INIPath, Encoding.Default)
                slines = INIPath
            ElseIf Not File.Exists(INIPath) Then
                Return (DefaultValue)
            End If
            ' An empty file falls through to the Windows API read below instead of the in-memory
            ' scan.
            If lines.Length > 0 Then
                Dim e As Object
                Dim d As String
                Dim j, i, g As Integer
                Dim h As Object
                Dim f As Boolean = False

                d = ""
                For i = 0 To lines.Length - 1
                    e = lines(i)
                    If Trim(CStr(e)) <> "" Then
                        If Mid(CStr(e), 1, 1) = "[" Then
                            ' Only the first section whose name matches is searched: the next
                            ' header after it ends the search and returns the default.
                            If f Then
                                Return (DefaultValue)
                            End If
                            ' For "[ Net ]", h is 7, so Mid takes the five characters " Net " and
                            ' Trim gives "Net"; section names compare without regard to case.
                            h = InStr(CStr(e), "]")
                            d = Trim(Mid(CStr(e), 2, h - 2))
                            j = InStr(LCase(d), "_")
                            If Trim(LCase(d)) = Trim(LCase(SectionName)) Then
                                f = True
                            End If
                        ElseIf f Then
                            ' For the line "  Port = 8080 ", g is 8, so the key part "  Port "
                            ' trims to "port" and the value part " 8080 " trims to "8080". Only
                            ' the first "=" splits the line, so a value may itself contain "=".
                            g = InStr(LCase(e), "=")
                            If g > 0 Then
                                If Trim(Mid(CStr(LCase(e)), 1, g - 1)) = Trim(LCase(KeyName)) Then
                                    If tp = True Then
                                        Return (decifrar(Trim(Mid(CStr(e), g + 1))))
                                    End If
                                    ' The value keeps its original case because it is cut from e,
                                    ' not from LCase(e); an empty value comes back as an empty
                                    ' string, not the default.
                                    Return (Trim(Mid(CStr(e), g + 1)))
                                End If
                            End If
                        End If
                    End If
                Next
                Return (DefaultValue)
            Else
                Dim z As String = Space(1024)
                ' The returned count excludes the terminating null, so Substring keeps only the
                ' copied text; a value longer than the buffer comes back cut short.
                Dim size As Integer = [GetPrivateProfileString](SectionName, KeyName, DefaultValue, z, z.Length, INIPath)
                If size > 0 Then
                    zInfo = z.Substring(0, size)
                    zInfo = zInfo
                Else
                    zInfo = ""
                End If
            End If
        ElseIf InStr(LCase(INIPath), "config_") > 0 Then
            ' For stringodbc keys, when dconexao is set and the sibling file exists,
            ' "...\config_a.ini" becomes "...\config_a_conexao.ini" by dropping the last four
            ' characters, and that file is tried first.
            If InStr(LCase(KeyName), "stringodbc") > 0 Then
                If dconexao = True And File.Exists(Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini") Then
                    INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                    Dim z As String = Space(1024)
                    ' The empty default makes size 0 mean "absent or empty", which is the case
                    ' that restores the original path and falls through to the main config file.
                    Dim size As Integer = [GetPrivateProfileString](SectionName, KeyName, "", z, z.Length, INIPath)
                    If size > 0 Then
                        zInfo = z.Substring(0, size)
                        zInfo = decifrar(zInfo)
                        Return (zInfo)
                    Else
                        zInfo = DefaultValue
                        INIPath = k
                    End If
                End If
            End If
            ' clines caches config_ files, keyed by cclines. utf forces a fresh UTF-8 read on
            ' every call, even when the path already matches, provided the file exists.
            Dim existe As Boolean = File.Exists(INIPath)
            If (((clines Is Nothing) Or (cclines <> INIPath)) Or utf) And existe Then
                If utf = False Then
                    clines = File.ReadAllLines(INIPath, Encoding.Default)
                    cclines = INIPath
                Else
                    clines = File.ReadAllLines(INIPath, Encoding.UTF8)
                    cclines = Nothing
                End If
            ElseIf Not existe Then
                ' A missing config_ file returns the default without calling the API.
                Return (DefaultValue)
            End If

            If Not clines Is Nothing Then
                If clines.Length > 0 Then
                    Dim e As Object
                    Dim d As String
                    Dim j, i, g As Integer
                    Dim h As Object
                    Dim f As Boolean = False

                    d = ""
                    ' Same scan as the layout branch, with extra handling of utf, stringodbc keys
                    ' and empty values.
                    For i = 0 To clines.Length - 1
                        e = clines(i)
                        If Trim(CStr(e)) <> "" Then
                            If Mid(CStr(e), 1, 1) = "[" Then
                                If f Then
                                    Return (DefaultValue)
                                End If
                                h = InStr(CStr(e), "]")
                                d = Trim(Mid(CStr(e), 2, h - 2))
                                j = InStr(LCase(d), "_")
                                If Trim(LCase(d)) = Trim(LCase(SectionName)) Then
                                    f = True
                                End If
                            ElseIf f Then
                                g = InStr(LCase(e), "=")
                                If g > 0 Then
                                    If Trim(Mid(CStr(LCase(e)), 1, g - 1)) = Trim(LCase(KeyName)) Then
                                        ' A UTF-8 read is not kept as the cache once a key is
                                        ' found, so the next call reads the file again.
                                        If utf Then
                                            clines = Nothing
                                        End If
                                        ' stringodbc keys in config_ files are always passed
                                        ' through decifrar, even when tp is False.
                                        If tp Or InStr(LCase(KeyName), "stringodbc") > 0 Then
                                            Return (decifrar(Trim(Mid(CStr(e), g + 1))))
                                        ElseIf Trim(Mid(CStr(e), g + 1)) = "" Then
                                            Return (DefaultValue)
                                        End If
                                        Return (Trim(Mid(CStr(e), g + 1)))
                                    End If
                                End If
                            End If
                        End If
                    Next
                    Return (DefaultValue)
                Else
                    ' An empty config_ file is read through the API instead, and any value found
                    ' goes through decifrar.
                    Dim z As String = Space(1024)
                    Dim size As Integer = [GetPrivateProfileString](SectionName, KeyName, DefaultValue, z, z.Length, INIPath)
                    If size > 0 Then
                        zInfo = z.Substring(0, size)
                        zInfo = decifrar(zInfo)
                    Else
                        zInfo = DefaultValue
                    End If
                End If
            Else
                Dim z As String = Space(1024)
                Dim size As Integer = [GetPrivateProfileString](SectionName, KeyName, DefaultValue, z, z.Length, INIPath)
                If size > 0 Then
                    zInfo = z.Substring(0, size)
                    zInfo = decifrar(zInfo)
                Else
                    zInfo = DefaultValue
                End If
            End If
        Else
            ' Every value that is found on this path goes through decifrar, whatever tp says.
            Dim z As String = Space(2000)
            Dim size As Integer = [GetPrivateProfileString](SectionName, KeyName, DefaultValue, z, z.Length, INIPath)
            If size > 0 Then
                zInfo = z.Substring(0, size)
                zInfo = decifrar(zInfo)
            Else
                zInfo = DefaultValue
            End If
            Return (zInfo)
        End If
        Return (zInfo)
    End Function

    ''' <summary>
    ''' Shorthand with an empty default and no decoding or UTF-8 options.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    ''' <summary>
    ''' Passes a null key; when the read reaches GetPrivateProfileString, Windows then returns the
    ''' section's key names separated by null characters.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Return INIRead(INIPath, SectionName, vbNullString, "")
    End Function

    ''' <summary>
    ''' Writes one value, using cifrar when cif is set; stringodbc keys in config_ files may be sent
    ''' to the _conexao.ini sibling.
    ''' </summary>
    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String, Optional ByVal cif As Boolean = False)
        Try
            ' This branch is entered when cif is set, or for a stringodbc key in a config_ path,
            ' and never for layout.ini paths.
            If (cif Or (InStr(LCase(KeyName), "stringodbc") > 0 And InStr(LCase(INIPath), "config_") > 0)) And (InStr(LCase(INIPath), "layout.ini") = 0) Then
                If InStr(LCase(KeyName), "stringodbc") > 0 Then
                    If dconexao = True Then
                        INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                    End If
                    ' A stringodbc key is written through cifrar only when cif is set, even though
                    ' INIRead decodes stringodbc values from config_ files unconditionally.
                    If cif Then
                        WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                    Else
                        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
                    End If
                Else
                    ' Reached only when cif is True, since a key without "stringodbc" enters this
                    ' branch only through cif.
                    WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                End If
            Else
                If cif Then
                    WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                Else
                    WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
                End If
            End If
            ' Clears the cache for the written kind of file so the next INIRead reloads it from
            ' disk.
            If InStr(LCase(INIPath), "layout.ini") > 0 Then
                lines = Nothing
                slines = Nothing
            Else
                clines = Nothing
            End If
        Catch ex As Exception
            ' Failures are shown in a message box and not rethrown, so callers cannot tell whether
            ' the write happened.
            MsgBox("Erro INIWrite: " & ex.ToString)
        End Try
    End Sub

    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        ' A null value makes WritePrivateProfileString remove the key; the cache is then reloaded
        ' at once instead of only cleared.
        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)
        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            lines = File.ReadAllLines(INIPath, Encoding.Default)
            slines = INIPath
        Else
            ' clines is refilled from pconfig whatever INIPath is, and tagged with that path.
            clines = File.ReadAllLines(pconfig, Encoding.Default) : cclines = pconfig
        End If
    End Sub

    Public Sub INIDeleteSec(ByVal INIPath As String, ByVal SectionName As String)
        ' A null key name makes WritePrivateProfileString remove the whole section with all its
        ' keys.
        WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)
        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            lines = File.ReadAllLines(INIPath, Encoding.Default)
            slines = INIPath
        Else
            clines = File.ReadAllLines(pconfig, Encoding.Default) : cclines = pconfig
        End If
    End Sub

    ''' <summary>
    ''' Returns the text of the first control tagged "N" whose non-empty text is not numeric, or ""
    ''' if none fails. For example, "12a" is returned, while "12" and "" pass.
    ''' </summary>
    Public Function isok(ByVal obj As Form) As String
        Dim c As String = ""
        ' Looks at the form's own controls, at controls on each TabPage, and at controls inside
        ' GroupBoxes on those pages; deeper nesting is not checked.
        For Each aCtl As Control In obj.Controls
            If (aCtl.Tag = "N" And aCtl.Text <> "" And Not IsNumeric(aCtl.Text)) Then
                c = aCtl.Text
                Exit For
            End If

            ' A control's own tag is checked before it is searched as a TabControl, so a failing
            ' tagged TabControl stops the scan first.
            If TypeOf aCtl Is TabControl Then
                Dim tc As TabControl = DirectCast(aCtl, TabControl)
                For i As Integer = 0 To tc.TabPages.Count - 1
                    Dim tp As TabPage = tc.TabPages(i)
                    For Each aCtlI As Control In tp.Controls
                        If (aCtlI.Tag = "N" And aCtlI.Text <> "" And Not IsNumeric(aCtlI.Text)) Then
                            c = aCtlI.Text
                            Return (c)
                        End If

                        If TypeOf aCtlI Is GroupBox Then
                            Dim tg As GroupBox = DirectCast(aCtlI, GroupBox)
                            For Each aCtlc As Control In tg.Controls
                                If (aCtlc.Tag = "N" And aCtlc.Text <> "" And Not IsNumeric(aCtlc.Text)) Then
                                    c = aCtlc.Text
                                    Return (c)
                                End If
                            Next aCtlc
                        End If
                    Next aCtlI
                Next
            End If
        Next aCtl
        Return (c)
    End Function

    ''' <summary>
    ''' Parses an INI value as an Integer, or returns returnIfError when the value is missing,
    ''' non-numeric or out of Integer range.
    ''' </summary>
    Public Function GetIntegerFromIni(iniPath As String, section As String, key As String, returnIfError As Integer) As Integer

        Dim value As Integer = 0
        ' The fallback is passed as the default text, so a missing key parses back to
        ' returnIfError; on non-layout, non-config_ paths the text first goes through decifrar.
        Dim readint As String = INIRead(iniPath, section, key, returnIfError.ToString)
        If Integer.TryParse(readint, value) Then
            Return value
        Else
            Return returnIfError
        End If
    End Function

End Module
