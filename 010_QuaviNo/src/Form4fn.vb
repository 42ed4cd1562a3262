' Declares more controls for the form and reads a project memo text file, returning its non-blank
' lines joined by line breaks.
Imports System.IO

Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents ATENÇÃONÃOPodeHaverCamposQueRetornemNULLNaQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Function lee(str As String) As String

        Dim pastatxt As String = pastaprojeto & "\TXTs\" & projeto

        Dim resultado As String
        ' For projeto "P" and str "x", the path ends in "\TXTs\P\P_x.memo".
        Dim arquivo As String = pastatxt & "\" & projeto & "_" & str & ".memo"
        Dim sr As StreamReader
        Dim linha As String
        If File.Exists(arquivo) Then
            sr = New StreamReader(arquivo)
            Do While sr.Peek <> -1
                linha = sr.ReadLine()

                ' Lines that are empty or only whitespace are dropped, but kept lines are appended
                ' untrimmed.
                If Trim(Replace(Replace(linha, vbCr, ""), vbLf, "")) <> "" Then
                    ' A separator is added only after something has been kept, so the result never
                    ' starts with a line break. Trim of the unassigned string gives "".
                    If Trim(resultado) <> "" Then
                        resultado = resultado + vbCrLf
                    End If
                    resultado = resultado + linha

                End If

            Loop
            sr.Close()
        End If
        ' This is still Nothing when the file is missing or holds only blank lines, since
        ' resultado is never assigned then.
        Return resultado


    End Function

End Class
