Imports MenuMelleTecBI

''' <summary>Rules of the menu that decide what a user sees and what a setting may hold.</summary>
Public Class RegrasTests

    <Fact>
    Public Sub Modulo_autorizado_ignora_caixa_e_espacos_e_lista_vazia_nada_autoriza()
        Using f As New Form1
            ' Case and the spaces around a list entry are ignored: "Vendas_Demo" matches "
            ' vendas_demo " in the comma list.
            Assert.True(f.autorizado("Vendas_Demo", "financeiro, vendas_demo "))
            ' A module that is only part of a listed entry is not authorized.
            Assert.False(f.autorizado("vendas", "vendas_demo"))
            Assert.False(f.autorizado("vendas_demo", "  "))
        End Using
    End Sub

    <Fact>
    Public Sub Fonte_da_configuracao_aceita_so_fontes()
        Dim fonte = Form1.FontToString(New Font("DejaVu Sans", 12.0!, FontStyle.Bold))
        Assert.Equal(12.0!, Form1.FontFromString(fonte).Size)
        Dim outro As String
        Using m As New MemoryStream
            ' A serialized ArrayList, encoded in base64, is a well-formed payload that is not a
            ' Font. FontFromString must give Nothing for it rather than the object.
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(m, New Collections.ArrayList From {1})
            outro = Convert.ToBase64String(m.ToArray())
        End Using
        Assert.Null(Form1.FontFromString(outro))
    End Sub
End Class
