' Declares the designer-generated part of a Windows Forms form: standard and DevExpress controls,
' menu items, two form-level fields, a constructor and a Dispose override. The constructor runs
' InitializeComponent, and Dispose releases the components container before the base form cleans
' up.
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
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

    Dim isedit As Boolean = False
    Dim nomedatasource As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if releasing the container throws.
        Try
            ' Components are released only on explicit disposal and only when the container
            ' exists. A finalizer call, with disposing set to False, skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
