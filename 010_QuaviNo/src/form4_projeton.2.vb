' Prepares the project configuration form when it loads: it localizes the form, then calls either
' carrega or novo depending on the command line, and may stop early if salvar fails. It then
' rebuilds a one-column grid from the comma-separated names stored under the project's
' "camposdados" INI key, and hides file-management options when free is set.
Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub project_Loadn(sender As Object, e As EventArgs)

        Dim existe As Boolean

        Icon = form1.Icon
        Text = "Configuração do Projeto"
        MenuStrip1.Visible = True
        Panel5.Dock = DockStyle.Fill
        clines = Nothing
        gtela = "projeto"

        manual_translate(Me, "projeto")

        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")

        ' carrega runs if the command line lacks "novoprojeto" (in any case) or free is set, so
        ' novo runs only for a command line such as "NovoProjeto" with free False.
        If InStr(LCase(Command()), "novoprojeto") = 0 Or free Then carrega() Else novo()
        ' A False result from salvar ends the load here, before the grid is built and before the
        ' free-mode items are hidden.
        If vmenu Then If Not salvar() Then Exit Sub

        GridView2.AutoGenerateColumns = False
        GridView2.AllowUserToAddRows = True
        GridView2.AllowUserToDeleteRows = True
        GridView2.Rows.Clear()
        GridView2.Columns.Clear()
        GridView2.Columns.Add("campo", acha_idioma("Nome variavel", Nothing, 0))

        Dim variaveis = INI.INIRead(sPath, projeto, "camposdados")
        If Trim(variaveis) <> "" Then
            Dim va = Split(variaveis, ",")
            For i = 0 To UBound(va)
                existe = False
                ' Each name is compared, after Trim, with the rows added so far, so "a, b,a" adds
                ' only "a" and "b".
                For Each row As DataGridViewRow In GridView2.Rows
                    If Trim(row.Cells(0).Value) = Trim(va(i)) Then
                        existe = True
                        Exit For
                    End If
                Next
                If Not existe Then GridView2.Rows.Add({va(i), "False", Trim(i + 1)})
            Next
        End If

        If free Then
            NovoToolStripMenuItem1.Visible = False
            SalvarComoToolStripMenuItem1.Visible = False
            ExcluirToolStripMenuItem.Visible = False
            CheckBox20.Visible = False
        End If

    End Sub

End Class
