<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_dashb
    Inherits System.Windows.Forms.Form

    Private isedit As Boolean = False
    Private nomedatasource As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NovoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CancelarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AparênciaQuerysToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FonteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorFundoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CorLetrasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents DefinirAlertaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DicionárioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditorDeQuerysToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestarQueryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditarConexõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnirDatasourceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParâmetrosProcedureToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GerarScriptETLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AgendarTarefasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TablePanel2 As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents bi As Label
    Friend WithEvents textbox3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents textbox2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents textbox1 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents combobox3 As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents SimpleButton15 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label7 As Label
    Friend WithEvents wav As TextBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents enviarnotificacao As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents textbox5 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cemacem As CheckBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ComboBox4 As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label10 As Label
    Friend WithEvents tabela_etl As TextBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents manter_etl As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents AtualizarQueryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RecriarTabelaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents conexao_etl As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents MemoEdit2 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents query_deletar As TextBox
    Friend WithEvents UnirDatasourceToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UnirConexõesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SepararColunasUnirExternoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents xx As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents textbox5t As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents offline As CheckBox
    Friend WithEvents etl As CheckBox
    Friend WithEvents etlunico As CheckBox
End Class
