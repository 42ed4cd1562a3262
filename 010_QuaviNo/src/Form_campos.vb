' Lists the column names of the DataTable behind form1.report's data source, sorted, one per line
' in RichTextBox1 when the form loads. The menu item only closes the form.
Imports System.Data.OleDb
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPivotGrid

Public Class Form_campos

    Private Sub Form_campos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Lista de Campos Disponiveis"
        Dim tabela As DataTable
        tabela = form1.report.DataSource

        'Pegar todas as colunas disponiveis
        Dim sn As String = ""
        ' The names are joined with commas here and split again below, so each column becomes one
        ' array entry.
        For i = 0 To tabela.Columns.Count - 1
            If Not Trim(sn) = "" Then
                sn = sn + ","
            End If
            sn = sn + tabela.Columns.Item(i).ColumnName
        Next

        'Ordenar o sn e ler um a um

        Dim pcampos() As String
        pcampos = Split(sn, ",")

        ' Array.Sort on strings compares by the current culture, not ordinally.
        System.Array.Sort(pcampos)


        For i = 0 To pcampos.Length - 1
            ' Chr(13) is a carriage return, used as the line break between names.
            RichTextBox1.Text = RichTextBox1.Text & Trim(pcampos(i)) & Chr(13)
        Next i

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
