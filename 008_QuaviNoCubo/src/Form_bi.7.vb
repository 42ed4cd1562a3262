Partial Class Form_bi
    ''' <summary>
    ''' With no connection type chosen, shows the project's connection type (acha_conexao) in
    ''' ComboBox17, so the next run of the query takes it.
    ''' </summary>
    Sub le_conex(conexao As String)
        ComboBox17.Text = acha_conexao(conexao)
    End Sub
End Class
