Imports System.IO
Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns Nothing when the memo file is missing or holds only blank lines, so callers must
    ''' handle Nothing.
    ''' </summary>
    Public Function lee(ByVal str As String) As String
        Dim campo As String
        Dim resultado As String
        Dim str1 As String
        Dim str2 As String
        Dim buffer As System.IO.StreamReader
        str1 = pastaprojeto & "\TXTs\" & projeto
        ' For key "X", reads "<pastaprojeto>\TXTs\<projeto>\<projeto>_X.memo".
        str2 = str1 & "\" & projeto & "_" & str & ".memo"
        If File.Exists(str2) Then
            buffer = New System.IO.StreamReader(str2)
            Do While buffer.Peek <> -1
                campo = buffer.ReadLine()
                ' Whitespace-only lines count as blank and are dropped. For example, "a", "", "b"
                ' becomes "a" CR LF "b".
                If Trim(Replace(Replace(campo, Chr(13), ""), Chr(10), "")) <> "" Then
                    ' The separator is added only after a kept line, so there is no leading or
                    ' trailing line break.
                    If Trim(resultado) <> "" Then
                        resultado = resultado & Chr(13) & Chr(10)
                    End If
                    resultado = resultado & campo
                End If
            Loop
            buffer.Close()
        End If
        Return resultado
    End Function
End Class
