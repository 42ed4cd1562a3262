Imports System.Reflection
Imports System.Windows.Forms
Imports CriaCuboSSAS

''' <summary>
''' The step buttons of the window (shown by a double click on the progress list) that work without
''' the staging SQL Server; the Analysis Services server is the AMO stand-in of stubs/.
''' </summary>
Public Class ButtonTests

    Private Shared Function Ctl(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Click(form As Form, name As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl(Of Button)(form, name), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Conecta_BancoDeDados_Exibe_ProcessaCubo()
        Using form As New FrmPrincipal()
            Ctl(Of TextBox)(form, "txbServidorOLAP").Text = "localhost"
            Ctl(Of TextBox)(form, "txbProviderOLAP").Text = "MSOLAP"
            Ctl(Of TextBox)(form, "txbBancoDadosOLAP").Text = "vendas_botoes"

            Click(form, "btnConecta")
            Click(form, "btnCriaBD")
            Click(form, "btnExibe")
            Click(form, "btnProcessaCubo")

            Assert.Equal({"Conectando ao Servidor", "Servidor Conectado", "Criando o Banco de Dados", "Banco de Dados Criado",
                          "Processando o Cubo", "Cubo Processado"}, Ctl(Of ListBox)(form, "lbxProgresso").Items.Cast(Of String)().ToArray())
            Dim raiz = Ctl(Of TreeView)(form, "tvBancoDados").Nodes(0)
            Assert.Equal("Bancos de Dados", raiz.Text)
            Assert.Equal("vendas_botoes", raiz.Nodes(0).Text)
            Assert.Equal("Cubos", raiz.Nodes(0).Nodes(0).Text)
        End Using
    End Sub
End Class
