' Loads a project memo file as text for a form that also declares several controls. The file path
' comes from pastaprojeto and projeto, and its blank lines are dropped while the rest are joined
' with newlines.
Imports System.IO

Partial Public Class Form4f
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox19 As ComboBox
    Friend WithEvents Label71 As Label
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents Label72 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents GroupBox29 As GroupBox
    Friend WithEvents CheckBox23 As CheckBox
    Friend WithEvents CheckBox24 As CheckBox
    Friend WithEvents CheckBox25 As CheckBox
    Friend WithEvents Label74 As Label
    Friend WithEvents CheckBox26 As CheckBox
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents CheckBox34 As CheckBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label77 As Label

    ''' <summary>
    ''' For str "notes", this reads pastaprojeto\TXTs\projeto\projeto_notes.memo; when that file
    ''' does not exist, result is never assigned and Nothing is returned.
    ''' </summary>
    Public Function lee(ByVal str As String) As String
        Dim result As String

        Dim pastatxt As String = pastaprojeto & "\TXTs\" & projeto
        Dim arquivo As String = pastatxt & "\" & projeto & "_" & str & ".memo"
        If IO.File.Exists(arquivo) Then
            Dim reader As StreamReader = New StreamReader(arquivo)
            Do While reader.Peek <> -1
                Dim valor As String = reader.ReadLine
                ' A line counts as blank when it is empty or whitespace only after stray CR/LF
                ' characters are removed, and such lines are skipped.
                If Trim(Replace(Replace(valor, ControlChars.Cr, ""), ControlChars.Lf, "")) <> "" Then
                    ' The separator goes in only after text is already held, so the result never
                    ' starts with a newline.
                    If Trim(result) <> "" Then result += vbNewLine
                    result += valor
                End If
            Loop
            reader.Close()
        End If

        Return result
    End Function

End Class
