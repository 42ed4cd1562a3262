''' <summary>
''' Loads and saves a data source's procedure parameters and their types in the config INI for
''' modulo. Set nomedatasource and modulo before the form loads, because Load reads both boxes from
''' that file and saving writes them back only after every type checks out.
''' </summary>
Public Class form_procedure

    Public nomedatasource As String
    Public modulo As String

    Private Sub form_procedure_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = form1.Icon
        Me.Text = "Parâmetros para Procedure - modo responsivo web"

        Dim arquivoini As String = pastaprojeto & "\Configs\config_" & modulo & ".ini"

        parametros.Text = INIRead(arquivoini, nomedatasource, "parametros", "", False, False)
        tipo_parametros.Text = INIRead(arquivoini, nomedatasource, "tipo_parametros", "", False, False)

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click


        Dim arquivoini As String = pastaprojeto & "\Configs\config_" & modulo & ".ini"


        'Vamos verificar o tipo de parametro 
        Dim tp_parametro() As String
        ' Types are trimmed and lowercased, so "Int, numeric" passes while "int,date" halts at
        ' "date" unsaved. An empty box splits into one empty entry and is rejected too.
        tp_parametro = Split(tipo_parametros.Text, ",")

        For i = 0 To tp_parametro.Length - 1
            Select Case Trim(LCase(tp_parametro(i)))

                Case "string"
                Case "int"
                Case "numeric"

                Case Else
                    MsgBox("Digite um tipo válido: " & Trim(tp_parametro(i)))
                    Exit Sub
            End Select
        Next

        ' Parameters are saved as typed, and their count is not matched against the types.
        INIWrite(arquivoini, nomedatasource, "parametros", parametros.Text, False)
        INIWrite(arquivoini, nomedatasource, "tipo_parametros", tipo_parametros.Text, False)

        MsgBox("Salvo com sucesso!")

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click

        Me.Close()

    End Sub


End Class
