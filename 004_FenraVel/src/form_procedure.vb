''' <summary>
''' Edits the parameter names and parameter types for one data source, stored as the "parametros"
''' and "tipo_parametros" keys in the module's INI file under the section named by nomedatasource.
''' Both public fields must be set before the form loads, because load and save build the path from
''' modulo and use nomedatasource as the section.
''' </summary>
Public Class form_procedure
    Public nomedatasource As String
    Public modulo As String

    Private Sub form_procedure_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        Text = "Parâmetros para Procedure - modo responsivo web"

        Dim strconfig = pastaprojeto & "\Configs\config_" & modulo & ".ini"


        parametros.Text = INIRead(strconfig, nomedatasource, "parametros", "", False, False)
        tipo_parametros.Text = INIRead(strconfig, nomedatasource, "tipo_parametros", "", False, False)

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim strconfig = pastaprojeto & "\Configs\config_" & modulo & ".ini"

        ' Types are comma-separated, and each trimmed, lowercased entry must be string, bigint,
        ' int or numeric. For example, "Int, numeric" passes, while "text" or an empty field
        ' (which splits into one empty entry) stops the save.
        Dim arrtipos As String() = Split(tipo_parametros.Text, ",")
        For i As Integer = 0 To arrtipos.Length - 1
            Dim t As String = Trim(LCase(arrtipos(i)))
            If t <> "string" AndAlso t <> "bigint" AndAlso t <> "int" AndAlso t <> "numeric" Then
                MsgBox("Digite um tipo válido: " & Trim(arrtipos(i)))
                Exit Sub
            End If

        Next


        ' These writes run only after every type entry passes the check, so one bad entry leaves
        ' the file unchanged.
        INIWrite(strconfig, nomedatasource, "parametros", parametros.Text, False)
        INIWrite(strconfig, nomedatasource, "tipo_parametros", tipo_parametros.Text, False)
        MsgBox("Salvo com sucesso!")


    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
