' Lists stored formulas by category and lets the user add a selected one as a calculated field to
' the dashboard's currently selected data source. On load, each category folder under
' TXTs\formulas yields "category : name : expression" entries. The add handler splits that text on
' its first two colons and rejects names already used.
Imports System.IO
Imports System.Drawing
Imports DevExpress.XtraCharts
Imports DevExpress.DataAccess.DataFederation
Imports DevExpress.Map.Native
Imports DevExpress.XtraNavBar
Public Class form_calculatedn
    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub
    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click
        ' Both a selected data source and a selected list entry are required.
        If nform.dash.SelectedDataSource Is Nothing Or ListBox1.SelectedItem Is Nothing Then Exit Sub
        Try
            Dim s As String = ListBox1.SelectedItem
            Dim useless As String = Trim(Mid(s, 1, InStr(s, ":") - 1))
            ' st2 is one past the second colon: in "fin : lucro : [a]-[b]" the colons are at 5 and
            ' 13, so st2 is 14, exp is "[a]-[b]", and nm is Mid(s, 6, 7) trimmed to "lucro".
            Dim st2 As Integer = InStr(InStr(s, ":") + 1, s, ":") + 1
            ' Colons inside the expression survive because only the first two are split on.
            Dim exp As String = Trim(Mid(s, st2))
            Dim nm As String = Trim(Mid(s, InStr(s, ":") + 1, st2 - InStr(s, ":") - 2))
            ' Trimmed names are compared so that padding cannot sneak in a duplicate.
            For zz = 0 To nform.dash.SelectedDataSource.CalculatedFields.Count - 1
                If Trim(nform.dash.SelectedDataSource.CalculatedFields(zz).Name) = Trim(nm) Then
                    MsgBox("Campo Calculado já existente com este nome no datasource corrente!")
                    Exit Sub
                End If
            Next zz
            nform.dash.SelectedDataSource.CalculatedFields.Add(exp, nm)
            MsgBox("Cálculo adicionado ao datasource corrente!")
        Catch ex As Exception
            MsgBox("Erro ao adicionar: " & ex.Message)
        End Try
    End Sub
    Private Sub form_calculatedn_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = nform.Icon
        Me.Text = "Campos Calculados"
        ' The formulas of Fórmulas padrão (form_formula): TXTs\formulas\<category>\<name>.ini holds the expression.
        Directory.CreateDirectory(pastaprojeto & "\TXTs\formulas")
        For Each pasta_tipo As String In Directory.GetDirectories(pastaprojeto & "\TXTs\formulas")
            For Each nome_arq As String In Directory.GetFiles(pasta_tipo)
                ' LCase makes the "_descritivo" test case-insensitive, so descriptive files are
                ' never listed.
                If InStr(LCase(Path.GetFileName(nome_arq)), "_descritivo", CompareMethod.Binary) = 0 Then
                    Dim reader As StreamReader
                    reader = New StreamReader(nome_arq, False)
                    ' Only the file's first line is taken as the expression.
                    ListBox1.Items.Add(Path.GetFileName(pasta_tipo) & " : " & Path.GetFileNameWithoutExtension(nome_arq) & " : " & reader.ReadLine)
                    reader.Close()
                End If
            Next
        Next
    End Sub
End Class
