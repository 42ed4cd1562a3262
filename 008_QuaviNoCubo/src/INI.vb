' Reads and writes INI files and picks the method from the path. Paths containing "layout.ini" or
' "config_" are parsed in managed code from line arrays cached on form1 (lines/slines and
' clines/cclines). Other paths go through the kernel32 profile API. Keys containing "stringodbc"
' in config_ files are passed through decifrar, and can be redirected to a "_conexao.ini" sibling
' when form1.dconexao is set. Writes and deletes call WritePrivateProfileString and then clear or
' reload the matching cache, so later reads see the change. The module also has a numeric-field
' check for forms and an integer reader.
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices
Imports System.Text

Module INI

    ''' <summary>
    ''' A Nothing lpString deletes the key and a Nothing lpKeyName deletes the whole section;
    ''' INIDelete and INIDeleteSec depend on this.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Returns the count of characters copied into lpReturnedString; callers cut their space-filled
    ''' buffer to that length with Substring.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' tp forces decifrar on values from layout files, and utf rereads a config_ file as UTF-8.
    ''' Values come back trimmed, and a missing file yields DefaultValue.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, Optional ByVal DefaultValue As String = "", Optional ByVal tp As Boolean = False, Optional ByVal utf As Boolean = False) As String

        Dim inside As Boolean
        Dim posfim As Object
        Dim pos As Integer
        Dim temp As String = INIPath

        ' The cached lines are reused while the path matches slines case-insensitively. A new path
        ' reloads them only if the file exists.
        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            If (LCase(INIPath) <> LCase(form1.slines) Or form1.lines Is Nothing) And System.IO.File.Exists(INIPath) Then
                form1.lines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                form1.slines = INIPath
            ElseIf Not File.Exists(INIPath) Then
                Return DefaultValue
            End If
            ' Only a "[" in the first column starts a section. After the wanted section has been
            ' entered, the next header ends the search with DefaultValue, so only the first
            ' matching section is read.
            If form1.lines.Length > 0 Then
                inside = False
                For i = 0 To form1.lines.Length - 1
                    Dim line = form1.lines(i)
                    If Trim(line) <> "" Then
                        If Mid(line, 1, 1) = "[" Then
                            If inside = True Then
                                Return DefaultValue
                            End If
                            ' The section name is the trimmed text between the leading "[" and the
                            ' first "]", compared case-insensitively.
                            posfim = InStr(line, "]")
                            Dim secc = Trim(Mid(line, 2, posfim - 2))
                            pos = InStr(LCase(secc), "_")
                            If Trim(LCase(secc)) = Trim(LCase(SectionName)) Then
                                inside = True
                            End If
                        Else
                            If inside = True Then
                                pos = InStr(LCase(line), "=")
                                If pos > 0 Then
                                    ' The key is the text before the first "="; the value is
                                    ' everything after it. For example, "Width = a=b" under the
                                    ' wanted section gives key "width" and value "a=b".
                                    If Trim(Mid(LCase(line), 1, pos - 1)) = Trim(LCase(KeyName)) Then
                                        If tp Then Return decifrar(Trim(Mid(line, pos + 1))) Else Return Trim(Mid(line, pos + 1))
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                Return DefaultValue
            Else
                Dim ret As Integer
                Dim inf As New String(Space(1024))
                ret = GetPrivateProfileString(SectionName, KeyName, DefaultValue, inf, inf.Length, INIPath)
                If ret > 0 Then Return inf.Substring(0, ret) Else Return ""
            End If
        ElseIf InStr(LCase(INIPath), "config_") > 0 Then
            ' With dconexao set, the last four characters (".ini") are replaced. For example,
            ' "config_x.ini" becomes "config_x_conexao.ini". If that file gives no value, INIPath
            ' is restored and the normal config read follows.
            If InStr(LCase(KeyName), "stringodbc") > 0 Then
                If form1.dconexao Then
                    If System.IO.File.Exists(Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini") Then
                        INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                        Dim ret As Integer
                        Dim inf As New String(Space(1024))
                        ret = GetPrivateProfileString(SectionName, KeyName, "", inf, inf.Length, INIPath)
                        If ret > 0 Then
                            inf = inf.Substring(0, ret)
                            inf = decifrar(inf)
                            Return inf
                        Else
                            INIPath = temp
                        End If
                    End If
                End If
            End If
            ' utf True rereads the file as UTF-8 on every call, ignoring the cached path, provided
            ' the file exists.
            Dim existe As Boolean = File.Exists(INIPath)
            ' The cache is reused only when cclines equals INIPath as given, with no lowercasing
            ' as in the layout branch.
            If ((form1.clines Is Nothing Or form1.cclines <> INIPath) Or utf) And existe Then
                If Not utf Then
                    form1.clines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                    form1.cclines = INIPath
                Else
                    form1.clines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.UTF8)
                    form1.cclines = INIPath
                End If
            ElseIf Not existe Then
                Return DefaultValue
            End If
            If Not form1.clines Is Nothing Then
                If form1.clines.Length > 0 Then
                    inside = False
                    For i = 0 To form1.clines.Length - 1
                        Dim line = form1.clines(i)
                        If Trim(line) <> "" Then
                            If Mid(line, 1, 1) = "[" Then
                                If inside = True Then
                                    Return DefaultValue
                                End If
                                posfim = InStr(line, "]")
                                Dim secc = Trim(Mid(line, 2, posfim - 2))
                                pos = InStr(LCase(secc), "_")
                                If Trim(LCase(secc)) = Trim(LCase(SectionName)) Then
                                    inside = True
                                End If
                            Else
                                If inside = True Then
                                    pos = InStr(LCase(line), "=")
                                    If pos > 0 Then
                                        If Trim(Mid(LCase(line), 1, pos - 1)) = Trim(LCase(KeyName)) Then
                                            ' After a hit under utf the cache is dropped, so the
                                            ' next read loads the file again in the default
                                            ' encoding.
                                            If utf Then form1.clines = Nothing
                                            ' stringodbc keys are always passed through decifrar
                                            ' here, even when tp is False. An empty value returns
                                            ' DefaultValue only for other keys.
                                            If tp Or InStr(LCase(KeyName), "stringodbc") > 0 Then Return decifrar(Trim(Mid(line, pos + 1)))
                                            If Trim(Mid(line, pos + 1)) = "" Then Return DefaultValue
                                            Return Trim(Mid(line, pos + 1))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    Return DefaultValue
                Else
                    Dim ret As Integer
                    Dim inf As New String(Space(1024))
                    ret = GetPrivateProfileString(SectionName, KeyName, DefaultValue, inf, inf.Length, INIPath)
                    If ret > 0 Then
                        inf = inf.Substring(0, ret)
                        inf = decifrar(inf)
                        Return inf
                    Else
                        Return ""
                    End If
                End If

            Else
                ' Same fallback used when no cached lines are present.
                Dim ret As Integer
                Dim inf As New String(Space(1024))
                ret = GetPrivateProfileString(SectionName, KeyName, DefaultValue, inf, inf.Length, INIPath)
                If ret > 0 Then
                    inf = inf.Substring(0, ret)
                    inf = decifrar(inf)
                    Return inf
                Else
                    Return ""
                End If
            End If

        Else
            ' Any other file goes through the API, and every non-empty result, including a
            ' returned default, is passed through decifrar.
            Dim ret As Integer
            Dim inf As New String(Space(1024))
            ret = GetPrivateProfileString(SectionName, KeyName, DefaultValue, inf, inf.Length, INIPath)
            If ret > 0 Then
                inf = inf.Substring(0, ret)
                inf = decifrar(inf)
                Return inf
            Else
                Return ""
            End If
        End If
    End Function
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function
    ''' <summary>
    ''' Passes a Nothing key. Through the kernel32 path, the API then lists the section's key names
    ''' instead of one value.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function
    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String, Optional ByVal cif As Boolean = False)
        Try
            ' And binds tighter than Or, so the test reads (cif Or (stringodbc key And config_
            ' path)) And not a layout path. A stringodbc key with cif False is still written as
            ' plain text.
            If (cif Or InStr(LCase(KeyName), "stringodbc") > 0 And InStr(LCase(INIPath), "config_") > 0) And InStr(LCase(INIPath), "layout.ini") = 0 Then
                If InStr(LCase(KeyName), "stringodbc") > 0 Then
                    If form1.dconexao Then
                        ' Redirection here does not check that the file exists; the API creates it
                        ' on write.
                        INIPath = Mid(INIPath, 1, Len(INIPath) - 4) & "_conexao.ini"
                    End If
                    If cif Then
                        Call WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                    Else
                        Call WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
                    End If
                Else
                    Call WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
                End If
            ElseIf cif Then
                Call WritePrivateProfileString(SectionName, KeyName, cifrar(TheValue), INIPath)
            Else
                Call WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
            End If


            ' INIPath may already be the _conexao path at this point. For non-layout files only
            ' clines is cleared, which is enough to force a reload on the next read.
            If InStr(LCase(INIPath), "layout.ini") > 0 Then
                form1.lines = Nothing
                form1.slines = Nothing
            Else
                form1.clines = Nothing
            End If
        Catch ex As Exception
            ' Failures are only shown in a message box and are not rethrown.
            MsgBox("Erro INIWrite: " & ex.ToString)
        End Try
    End Sub
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        Call WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            ' The cache is reloaded at once; for other files it is reread from form1.pconfig
            ' whatever INIPath was, and tagged with that path.
            form1.lines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
            form1.slines = INIPath
        Else
            ' Unlike INIWrite, the cache is refilled immediately.
            form1.clines = System.IO.File.ReadAllLines(form1.pconfig, System.Text.Encoding.Default) : form1.cclines = form1.pconfig
        End If

    End Sub
    Public Sub INIDeleteSec(ByVal INIPath As String, ByVal SectionName As String)

        ' Passing Nothing for both key and value removes the whole section.
        Call WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)

        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            ' The cache is refreshed the same way as in INIDelete.
            form1.lines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
            form1.slines = INIPath
        Else
            form1.clines = System.IO.File.ReadAllLines(form1.pconfig, System.Text.Encoding.Default) : form1.cclines = form1.pconfig
        End If
    End Sub
    ''' <summary>
    ''' Returns the text of the first control tagged "N" whose non-empty text is not numeric. It
    ''' searches top-level controls, the pages of each TabControl, and GroupBoxes inside those
    ''' pages, and no deeper. For example, a tagged TextBox holding "12a" returns "12a", and an
    ''' empty result means every field passed.
    ''' </summary>
    Public Function isok(ByVal obj As Form) As String
        isok = ""
        For Each control As Control In obj.Controls
            ' Empty text is allowed, so blank numeric fields never fail the check.
            If control.Tag = "N" And control.Text <> "" Then
                If Not IsNumeric(control.Text) Then
                    isok = control.Text
                    Exit Function
                End If
            End If
            If TypeOf control Is TabControl Then
                Dim tb As TabControl = control
                For Each tab As TabPage In tb.TabPages
                    For Each control2 As Control In tab.Controls
                        If control2.Tag = "N" And control2.Text <> "" Then
                            If Not IsNumeric(control2.Text) Then
                                isok = control2.Text
                                Exit Function
                            End If
                        End If
                        If TypeOf control2 Is GroupBox Then
                            Dim grupo As GroupBox = control2
                            For Each control3 As Control In grupo.Controls
                                If control3.Tag = "N" And control3.Text <> "" Then
                                    If Not IsNumeric(control3.Text) Then
                                        isok = control3.Text
                                        Exit Function
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            End If

        Next
    End Function

    Public Function GetIntegerFromIni(ByVal iniPath As String, ByVal section As String, ByVal key As String, ByVal returnIfError As Integer) As Integer
        ' The fallback is passed as text so a missing key returns it through INIRead and parses
        ' back. For example, "42" gives 42, while "12.5" or "" gives returnIfError.
        Dim iniString As String = INIRead(iniPath, section, key, returnIfError.ToString, False)

        Dim returnValue As Integer = 0

        If Integer.TryParse(iniString, returnValue) Then
            GetIntegerFromIni = returnValue
        Else
            GetIntegerFromIni = returnIfError
        End If
    End Function

End Module
