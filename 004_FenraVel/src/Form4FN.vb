' Reads a project's memo file chosen by the key and returns its non-blank lines joined by CRLF, or
' Nothing if the file is missing or blank.
Imports System.IO
Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    Public Function lee(ByVal str As String) As String
        Dim linha As String
        Dim resultado As String
        Dim pastatxt As String
        Dim arquivo As String
        Dim buffer As System.IO.StreamReader
        pastatxt = pastaprojeto & "\TXTs\" & projeto
        ' For str "notas" this opens <projeto>_notas.memo inside the project's TXTs subfolder.
        arquivo = pastatxt & "\" & projeto & "_" & str & ".memo"
        If File.Exists(arquivo) Then
            buffer = New System.IO.StreamReader(arquivo)
            Do While buffer.Peek <> -1
                linha = buffer.ReadLine()
                ' Whitespace-only lines are dropped, but kept lines are appended untrimmed.
                If Trim(Replace(Replace(linha, ControlChars.Cr, ""), ControlChars.Lf, "")) <> "" Then
                    If Trim(resultado) <> "" Then
                        ' The separator only goes between kept lines.
                        resultado = resultado & ControlChars.Cr & ControlChars.Lf
                    End If
                    resultado = resultado & linha
                End If
            Loop
            buffer.Close()
        End If
        Return resultado
    End Function
End Class
