''' <summary>
''' Shows the column names of the DataTable behind nform.report's data source, sorted, one per line
''' in RichTextBox1.
''' </summary>
Public Class Form_campos

  Private Sub Form_campos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Icon = Global.FenraVel.nform.Icon
    Me.Text = "Lista de Campos Disponiveis"
    Dim dt As DataTable = CType(nform.report.DataSource, DataTable)
    Dim campos = ""
        For i = 0 To dt.Columns.Count - 1
            If Trim(campos) <> "" Then campos = campos & ","
            campos = campos & dt.Columns.Item(i).ColumnName
        Next
    ' The joined names are split back into an array so Array.Sort can order them before display.
    Dim arr As String() = Split(campos, ",")
    Array.Sort(arr)
    For i = 0 To arr.Length - 1
      RichTextBox1.Text &= Trim(arr(i)) & vbCr
    Next
  End Sub

  Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
    Me.Close()
  End Sub
End Class
