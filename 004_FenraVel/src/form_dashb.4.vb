' These form handlers drive ETL work for the datasource named in textbox1. They can run an ETL
' immediately through nform.subetl, write a .bat script, start agendador.exe with an /etl
' argument, or drop and recreate the ETL target table. Other handlers open linking dialogs
' preloaded with the current datasource and connection lists, or toggle controls. Settings come
' from the INI at sPath under the projeto section, with sPath2 and spathg able to override the
' connection. Two handlers call salvar before reading those settings.
Imports System.Data.Odbc
Imports Devart.Data.Universal
Imports ActiveQueryBuilder.Core
Imports DevExpress.PivotGrid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.ViewInfo
Imports DevExpress.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports System.Security
Imports System.Text
Imports System.IO

Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    Private Sub SimpleButton12_Click_1(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        ' A blank or whitespace-only name stops the handler before salvar runs, so nothing is
        ' stored.
        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If

        salvar()
        Dim nomeconexao As String
        Dim tipoconexao As String
        Dim nomeconexaoE As String
        Dim nomedatasource As String = textbox1.Text
        Dim query As String = Trim(INI.INIRead(sPath, projeto, nomedatasource & "_txtetl"))

        ' The last four characters of sPath (its extension) are swapped for a suffix, e.g.
        ' C:\p\proj.ini becomes C:\p\proj_conexao.ini.
        Dim sPath2 = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
        nomeconexaoE = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", "", False, False))

        ' The literal "Conexão do Projeto" selects the project-wide stringODBC key instead of a
        ' named connection section.
        If nomeconexaoE = "Conexão do Projeto" Then
            nomeconexao = INI.INIRead(sPath, projeto, "stringODBC")
            tipoconexao = acha_conexao(nomeconexaoE)
            ' When dconexao is set, the same key is read from sPath2 and replaces the value just
            ' read.
            If dconexao Then
                nomeconexao = INI.INIRead(sPath2, projeto, "stringODBC")
                tipoconexao = acha_conexao(nomeconexaoE)
                grava_log("dconexao projeto", nomeconexao, tipoconexao, "")
            End If
        Else

            ' A named connection's own section supplies the string and type. If the string is
            ' blank, it falls back to the datasource key in the project section, then to vpathf(0)
            ' under this form's name. The type is not refilled by these fallbacks.
            nomeconexao = decifrar(INI.INIRead(sPath, nomeconexaoE, "nome_stringODBC", "", False, False))
            tipoconexao = decifrar(INI.INIRead(sPath, nomeconexaoE, "tipo_stringODBC", "", False, False))
            If Trim(nomeconexao) = "" Then
                nomeconexao = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_conexao", "", False, False))
                If Trim(nomeconexao) = "" Then
                    nomeconexao = decifrar(INI.INIRead(vpathf(0), Me.Name, nomedatasource & "_conexao", "", False, False))
                End If
            End If

            If dconexao Then
                nomeconexao = decifrar(INI.INIRead(sPath2, nomeconexaoE, "nome_stringODBC", "", False, False))
                tipoconexao = acha_conexao(nomeconexaoE)
                grava_log("dconexao", nomeconexao, tipoconexao, "")
            End If
        End If
        ' The order matters: "propath" is replaced first, because replacing "path" first would
        ' also alter the "path" inside "propath".
        nomeconexao = Replace(nomeconexao, "propath", propath)
        nomeconexao = Replace(nomeconexao, "path", pparceiro(pastaprojeto, ""))
        ' The global switch must read exactly "True" after trimming. It then replaces both name
        ' and type after the placeholder step, so those values get no substitution.
        If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
            nomeconexao = decifrar(INI.INIRead(spathg, nomeconexaoE, "nome_stringODBC", "", False, False))
            tipoconexao = decifrar(INI.INIRead(spathg, nomeconexaoE, "tipo_stringODBC", "", False, False))
        End If
        ' The key is built from the connection name, not the datasource. The default "False"
        ' converts cleanly; text that is not a Boolean or number makes CType throw.
        Dim manteretl = CType(Trim(INI.INIRead(sPath, projeto, nomeconexaoE & "_manteretl", "False", False, False)), Boolean)

        nform.subetl(textbox5.Text, textbox1.Text, conexao_etl.Text, tabela_etl.Text, nomeconexao,
                tipoconexao, query, 0, nomedatasource, True, manteretl, "agora")
    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        salvar()
        Dim sp As String = ""
        ' The stored email and subject keys use the form-level nomedatasource, while the script
        ' name uses textbox1. A blank entry, which is also what Cancel returns, keeps the stored
        ' value and adds no switch.
        Dim email = InputBox("Email para enviar LOG ao final (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource & "_emailetl"))
        If Trim(email) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource & "_emailetl", email, False)
            sp = "/emailetl=" & email
        End If
        Dim subject = InputBox("Titulo email (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource & "_subjectemailetl"))
        If Trim(subject) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource & "_subjectemailetl", subject, False)
            ' The subject follows the email with "=", e.g. email a@b and subject X give
            ' "/emailetl=a@b=X"; a subject alone adds nothing.
            If sp <> "" Then sp = sp & "=" & subject
        End If

        ' The BATs folder must already exist or the StreamWriter throws. Any existing script of
        ' that name is overwritten.
        Dim arquivo = pastaprojeto & "\BATs\ETL_" & textbox1.Text & ".bat"
        Dim arq As New StreamWriter(arquivo, False, Encoding.Default)

        ' The command is relative to the parent of the current directory, e.g. ..\<fenravel>
        ' cliente/proj/etl=vendas/emailetl=a@b=X
        arq.WriteLine("..\" & fenravel & " " & "cliente/" & projeto & "/etl=" & textbox1.Text & sp)
        ' Closing flushes the single line to disk; without it the script could stay empty.
        arq.Close()
        MessageBox.Show(ActiveForm, "Atenção, criado script ETL em: " & vbCr & arquivo)
    End Sub

    Private Sub AtualizarQueryToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AtualizarQueryToolStripMenuItem.Click
        If MsgBox("Deseja recriar a query?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            recria_query()
        End If
    End Sub

    Private Sub RecriarTabelaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RecriarTabelaToolStripMenuItem.Click
        If MsgBox("Deseja recriar a Tabela no banco de dados? (os dados serão perdidos)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim tipoconexao As String = ""
            Dim nomedatasource As String = textbox1.Text
            ' Unlike the run handler, this connection name comes from the "_conexao_etl" key and
            ' is read without decifrar.
            Dim nomeconexaoE = Trim(INI.INIRead(sPath, projeto, nomedatasource & "_conexao_etl"))
            Dim nomeconexaoT = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", "", False, False))
            Dim nomeconexao_SC = INI.INIRead(sPath, projeto, "stringODBC")

            Dim connectionString As String = ""
            If nomeconexaoE = "Conexão do Projeto" Then
                ' The project connection takes its type via acha_conexao with an empty name, then
                ' acha_tipoc; a named connection passes its stored type through acha_tipoc.
                tipoconexao = acha_tipoc(acha_conexao(""))
                connectionString = nomeconexao_SC
            Else
                tipoconexao = acha_tipoc(decifrar(INI.INIRead(sPath, nomeconexaoE, "tipo_stringODBC", "", False, False)))
                connectionString = decifrar(INI.INIRead(sPath, nomeconexaoE, "nome_stringODBC", "", False, False))
            End If
            ' Same substitution order as the run handler, so "propath" is handled before "path".
            connectionString = Replace(connectionString, "propath", propath)
            connectionString = Replace(connectionString, "path", pparceiro(pastaprojeto, ""))
            Dim textb As New TextBox
            textb.Text = "drop table " & tabela_etl.Text
            ' The drop's return value is ignored, so a missing table does not stop the create that
            ' follows.
            nform.ExecutaSQLScalar(textb, connectionString, "", tipoconexao, "", "drop")

            Dim textcria As New TextBox
            textcria.Text = TextBox6.Text
            ' The create statement is whatever TextBox6 holds; the success message appears only
            ' when the result is not "erro".
            If nform.ExecutaSQLScalar(textcria, connectionString, "", tipoconexao, Nothing, "") <> "erro" Then
                MsgBox("Tabela ETL criada com sucesso!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' These are the same prompts as the script handler, but salvar is not called, and the
    ''' arguments omit the "cliente/" prefix.
    ''' </summary>
    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        Dim sp As String = ""
        Dim email = InputBox("Email para enviar LOG ao final (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource & "_emailetl"))
        If Trim(email) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource & "_emailetl", email, False)
            sp = "/emailetl=" & email
        End If
        Dim subject = InputBox("Titulo email (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource & "_subjectemailetl"))
        If Trim(subject) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource & "_subjectemailetl", subject, False)
            If sp <> "" Then sp = sp & "=" & subject
        End If
        Dim proc = New Process()
        proc.StartInfo.WorkingDirectory = pastaprojeto
        proc.StartInfo.FileName = "agendador.exe"
        proc.StartInfo.Arguments = projeto & "/etl=" & textbox1.Text & sp
        ' The process is started without waiting, so the form stays usable while the ETL runs.
        proc.Start()
    End Sub

    Private Sub manter_etl_CheckedChanged(sender As Object, e As EventArgs) Handles manter_etl.CheckedChanged
        ' query_deletar can be edited only while manter_etl is checked.
        If manter_etl.Checked = True Then
            query_deletar.Enabled = True
        Else
            query_deletar.Enabled = False
        End If
    End Sub

    Private Sub UnirDatasourceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UnirDatasourceToolStripMenuItem1.Click
        Form_dashblinke.Label2.Text = textbox1.Text
        Form_dashblinke.ShowDialog()
    End Sub

    Private Sub SepararColunasUnirExternoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SepararColunasUnirExternoToolStripMenuItem1.Click
        form_dashblink.Label2.Text = textbox1.Text
        form_dashblink.ShowDialog()
    End Sub


    Private Sub UnirConexõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnirConexõesToolStripMenuItem.Click
        form_dashblinkcon.Label2.Text = textbox1.Text
        form_dashblinkcon.Label6.Text = ComboBox1.Text
        form_dashblinkcon.Label8.Text = ComboBox2.Text
        form_dashblinkcon.ListBox1.Items.Clear()
        form_dashblinkcon.ListBox5.Items.Clear()

        ' "Conexão do Projeto" is offered only when it is not already the selection on that side.
        If ComboBox1.Text <> "Conexão do Projeto" Then
            form_dashblinkcon.ListBox1.Items.Add("Conexão do Projeto")
        End If
        If ComboBox2.Text <> "Conexão do Projeto" Then
            form_dashblinkcon.ListBox5.Items.Add("Conexão do Projeto")
        End If
        ' The loops start at index 1, skipping item 0 and the current selection. For example,
        ' items [x, A, B] with A selected give ListBox1 "Conexão do Projeto" and B.
        For i As Integer = 1 To ComboBox1.Items.Count - 1
            If ComboBox1.Items.Item(i) <> ComboBox1.Text Then
                form_dashblinkcon.ListBox1.Items.Add(ComboBox1.Items.Item(i))
            End If
        Next i
        For i As Integer = 1 To ComboBox2.Items.Count - 1
            If ComboBox2.Items.Item(i) <> ComboBox2.Text Then
                form_dashblinkcon.ListBox5.Items.Add(ComboBox2.Items.Item(i))
            End If
        Next i
        form_dashblinkcon.ShowDialog()
    End Sub

    Private Sub XtraTabControl1_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles XtraTabControl1.SelectedPageChanging
        ' textbox5 is copied only while textbox5t is blank, so a value typed into textbox5t
        ' survives tab changes.
        If Trim(textbox5t.Text) = "" Then
            textbox5t.Text = textbox5.Text
        End If
    End Sub

    Private Sub etlunico_CheckedChanged(sender As Object, e As EventArgs) Handles etlunico.CheckedChanged
        ' Checking etlunico disables XtraTabPage4, and unchecking enables it again.
        If etlunico.Checked = True Then
            XtraTabPage4.Enabled = False
        Else
            XtraTabPage4.Enabled = True
        End If
    End Sub

End Class
