' Event handlers of the dashboard form that act on the ETL of the datasource named in textbox1.
' The ETL run resolves a connection string and type from INI settings in a fixed order: project or
' named connection, then fallbacks, then the separate connections file when dconexao is set, then
' the global file when conexgeral is "True". It then hands the result to form1.subetl. Other
' handlers write a .bat or prefill the scheduler with the same quavino.exe
' "cliente/<projeto>/etl=<datasource>" arguments. The rest recreate the ETL table or open the join
' dialogs with the current names.
Imports System.IO

Imports ActiveQueryBuilder.Core
Imports ActiveQueryBuilder.View
Imports ActiveQueryBuilder.View.QueryTransformer
Imports ActiveQueryBuilder.View.DatabaseSchemaTreeView
Imports ActiveQueryBuilder.View.WinForms.QueryView
Imports ActiveQueryBuilder.View.WinForms.HelpersForms
Imports ActiveQueryBuilder.View.WinForms.DBStructureTreeView
Imports ActiveQueryBuilder.View.WinForms.FiltersControl
Imports ActiveQueryBuilder.Core.QueryTransformer

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports System.IO.Path

Imports DevExpress.PivotGrid
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraNavBar



Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    Private Sub SimpleButton12_Click_1(sender As Object, e As EventArgs) Handles SimpleButton12.Click

        ' A blank name stops here, before salvar runs or any INI key built from the name is read.
        If Trim(Me.textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            Me.textbox1.Focus()
            Exit Sub
        End If

        salvar()

        ' The connections file name replaces the last four characters of sPath, so "C:\p\proj.ini"
        ' becomes "C:\p\proj_conexao.ini".
        Dim arquivo_conexoes, arquivo_conexoes_final As String

        Dim datasource = Me.textbox1.Text
        Dim _txtetl = Trim(INIRead(sPath, projeto, datasource & "_txtetl"))

        've se é conexao do projeto ou geral 
        arquivo_conexoes = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
        ' This stored connection name picks the branch below and names the INI section the
        ' connection settings are read from.
        Dim nomedaexcecao_configs = decifrar(INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))

        Dim arquivo_exec_etl, nome_conexao, tipo_conexao_etl As String

        ' For the project connection, the string comes from the project section, and dconexao
        ' redirects that read to the connections file.
        If nomedaexcecao_configs = "Conexão do Projeto" Then
            arquivo_exec_etl = INIRead(sPath, projeto, "stringODBC")
            tipo_conexao_etl = acha_conexao(nomedaexcecao_configs)
            If dconexao Then
                arquivo_exec_etl = INIRead(arquivo_conexoes, projeto, "stringODBC")
                tipo_conexao_etl = acha_conexao(nomedaexcecao_configs)
                grava_log("dconexao projeto", arquivo_exec_etl, tipo_conexao_etl, "")
            End If
        Else 'é um relatorio
            ' For a named connection, its section supplies string and type. An empty string falls
            ' back to "<datasource>_conexao" in the project section, then in the Me.Name section
            ' of vpathf(0). These fallbacks replace only the string, not the type.
            arquivo_exec_etl = decifrar(INIRead(sPath, nomedaexcecao_configs, "nome_stringODBC", String.Empty, False, False))
            tipo_conexao_etl = decifrar(INIRead(sPath, nomedaexcecao_configs, "tipo_stringODBC", String.Empty, False, False))

            If Trim(arquivo_exec_etl) = "" Then
                arquivo_exec_etl = decifrar(INIRead(sPath, projeto, datasource & "_conexao", String.Empty, False, False))
                If Trim(arquivo_exec_etl) = "" Then
                    arquivo_exec_etl = decifrar(INIRead(vpathf(0), Me.Name, datasource & "_conexao", String.Empty, False, False))
                End If

            End If
            ' When dconexao is set, the connections file overrides the string read above, whether
            ' or not a fallback supplied it.
            If dconexao Then
                arquivo_exec_etl = decifrar(INIRead(arquivo_conexoes, nomedaexcecao_configs, "nome_stringODBC", String.Empty, False, False))
                tipo_conexao_etl = acha_conexao(nomedaexcecao_configs)
                grava_log("dconexao", arquivo_exec_etl, tipo_conexao_etl, "")
            End If

        End If

        ' "propath" must be replaced before "path", since "path" is a substring of it and the
        ' reverse order would corrupt every "propath" placeholder.
        arquivo_exec_etl = Replace(arquivo_exec_etl, "propath", propath)
        arquivo_exec_etl = Replace(arquivo_exec_etl, "path", pparceiro(pastaprojeto, ""))

        ' The global override comes last, so it wins over every earlier source, and its string
        ' skips the placeholder replacement above.
        If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
            arquivo_exec_etl = decifrar(INIRead(spathg, nomedaexcecao_configs, "nome_stringODBC", String.Empty, False, False))
            tipo_conexao_etl = decifrar(INIRead(spathg, nomedaexcecao_configs, "tipo_stringODBC", String.Empty, False, False))
        End If

        ' The key is built from the connection name, not the datasource name. A missing key yields
        ' "False", which converts to a Boolean.
        Dim manter_etl As Boolean = Trim(INIRead(sPath, projeto, nomedaexcecao_configs & "_manteretl", "False", False, False))

        ' "True" and "agora" are passed to subetl with the resolved connection string and type.
        form1.subetl(Me.textbox5.Text, Me.textbox1.Text, Me.conexao_etl.Text, Me.tabela_etl.Text, arquivo_exec_etl, arquivo_conexoes_final, _txtetl, 0, datasource, "True", manter_etl, "agora")

    End Sub

    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click

        salvar()

        Dim email_para_resultado, titulo_email_resultado As String

        Dim par_email As String = ""

        ' The prompt is prefilled with the stored address. It is saved only when non-blank, so
        ' clearing the box keeps the old value stored but adds no email parameter.
        email_para_resultado = InputBox("Email para enviar LOG ao final (opcional): ", "",
            INIRead(sPath, projeto, Me.nomedatasource & "_emailetl"))

        If Trim(email_para_resultado) <> "" Then
            INIWrite(sPath, projeto, Me.nomedatasource & "_emailetl", email_para_resultado, False)
            par_email = "/emailetl=" & email_para_resultado
        End If

        titulo_email_resultado = InputBox("Titulo email (opcional): ", "",
                                    INIRead(sPath, projeto, Me.nomedatasource & "_subjectemailetl"))

        If Trim(titulo_email_resultado) <> "" Then
            INIWrite(sPath, projeto, Me.nomedatasource & "_subjectemailetl", titulo_email_resultado, False)
            ' The subject is saved on its own but reaches the command line only after an email,
            ' giving "/emailetl=<email>=<subject>".
            If par_email <> "" Then
                par_email = par_email & "=" & titulo_email_resultado
            End If
        End If

        Dim pasta_arquivo_bat, sComandoEnviar As String

        ' The .bat goes into the BATs subfolder of the project folder. StreamWriter throws if that
        ' folder does not exist, and False overwrites an existing script.
        pasta_arquivo_bat = pastaprojeto & "\BATs" & "\ETL_" & Me.textbox1.Text & ".bat"

        Dim sw As StreamWriter = New StreamWriter(pasta_arquivo_bat, False, System.Text.Encoding.Default)

        ' The relative "..\quavino.exe" assumes the program sits one level above BATs.
        sw.WriteLine("..\quavino.exe cliente/" & projeto & "/etl=" & Me.textbox1.Text & par_email)

        sw.Close()
        MessageBox.Show(Form.ActiveForm, "Atenção, criado script ETL em: " & ControlChars.Cr & pasta_arquivo_bat)

    End Sub

    Private Sub AtualizarQueryToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AtualizarQueryToolStripMenuItem.Click
        ' Recreation of the query runs only after a Yes answer.
        Dim resp = MsgBox("Deseja recriar a query?", MsgBoxStyle.YesNo)

        If resp = MsgBoxResult.Yes Then
            recria_query()
        End If

    End Sub

    Private Sub RecriarTabelaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RecriarTabelaToolStripMenuItem.Click


        ' Recreation drops the table and then runs the script held in TextBox6.
        Dim resp = MsgBox("Deseja recriar a Tabela no banco de dados? (os dados serão perdidos)", MsgBoxStyle.YesNo)

        If resp = MsgBoxResult.Yes Then
            Dim arquivo_conexoes, arquivo_conexao_proj, tipo_conexao_etl, datasource As String

            datasource = Me.textbox1.Text

            Dim conexao_etl = Trim(INIRead(sPath, projeto, datasource & "_conexao_etl"))
            Dim nomedaexcecao_etl = decifrar(INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))

            arquivo_conexao_proj = INIRead(sPath, projeto, "stringODBC")

            Dim nome_conexao = ""
            Dim tipo_conex = ""

            ' Here the branch is chosen by "<datasource>_conexao_etl". nome_conexao receives the
            ' connection type and tipo_conex the connection string, matching the argument order of
            ' ExecutaSQLScalar.
            If conexao_etl = "Conexão do Projeto" Then
                nome_conexao = acha_tipoc(acha_conexao(""))
                tipo_conex = arquivo_conexao_proj
            Else
                nome_conexao = acha_tipoc(decifrar(INIRead(sPath, conexao_etl, "tipo_stringODBC", String.Empty, False, False)))
                tipo_conex = decifrar(INIRead(sPath, conexao_etl, "nome_stringODBC", String.Empty, False, False))
            End If

            ' Same replacement order as the ETL run, for the same substring reason.
            tipo_conex = Replace(tipo_conex, "propath", propath)
            tipo_conex = Replace(tipo_conex, "path", pparceiro(pastaprojeto, ""))

            ' ExecutaSQLScalar takes its SQL from a TextBox, so each statement is wrapped in one.
            Dim drop As New TextBox
            drop.Text = "drop table " & Me.tabela_etl.Text
            ' The drop's return value is not checked, so the create script runs whatever the drop
            ' returns.
            form1.ExecutaSQLScalar(drop, tipo_conex, "", nome_conexao, "", "drop")

            Dim insert As New TextBox
            insert.Text = Me.TextBox6.Text
            Dim retorno = form1.ExecutaSQLScalar(insert, tipo_conex, "", nome_conexao, Nothing, "")

            ' Success is reported only when the create did not return "erro".
            If retorno <> "erro" Then
                MsgBox("Tabela ETL criada com sucesso!")
            End If


        End If

    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        ' The scheduler gets the same arguments as the .bat but without the email parameter or the
        ' "..\" prefix.
        Dim formscheduler = New form_scheduler()
        formscheduler.programa.Text = "quavino.exe"
        formscheduler.parametros.Text = "cliente/" & projeto & "/etl=" & Me.textbox1.Text
        formscheduler.ComboBox1.Text = "ETL_" & Me.textbox1.Text

        formscheduler.ShowDialog()

    End Sub

    Private Sub manter_etl_CheckedChanged(sender As Object, e As EventArgs) Handles manter_etl.CheckedChanged

        ' Deletion query editing is enabled only while the keep option is checked.
        If Me.manter_etl.Checked Then
            Me.query_deletar.Enabled = True
        Else
            Me.query_deletar.Enabled = False
        End If

    End Sub

    Private Sub UnirDatasourceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UnirDatasourceToolStripMenuItem1.Click
        ' The dialog learns which datasource to work on through Label2 before being shown modally.
        Form_dashblinke.Label2.Text = Me.textbox1.Text
        Form_dashblinke.ShowDialog()
    End Sub

    Private Sub SepararColunasUnirExternoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SepararColunasUnirExternoToolStripMenuItem1.Click
        form_dashblink.Label2.Text = Me.textbox1.Text
        form_dashblink.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each list gets the connections of its combo box except the one currently selected.
    ''' </summary>
    Private Sub UnirConexõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnirConexõesToolStripMenuItem.Click
        form_dashblinkcon.Label2.Text = Me.textbox1.Text
        form_dashblinkcon.Label6.Text = Me.ComboBox1.Text
        form_dashblinkcon.Label8.Text = Me.ComboBox2.Text
        form_dashblinkcon.ListBox1.Items.Clear()
        form_dashblinkcon.ListBox5.Items.Clear()
        ' "Conexão do Projeto" is added by name unless it is the current selection.
        If Me.ComboBox1.Text <> "Conexão do Projeto" Then
            form_dashblinkcon.ListBox1.Items.Add("Conexão do Projeto")
        End If
        If Me.ComboBox2.Text <> "Conexão do Projeto" Then
            form_dashblinkcon.ListBox5.Items.Add("Conexão do Projeto")
        End If
        ' The loop starts at index 1, so the first item of each combo box is never copied.
        For i = 1 To Me.ComboBox1.Items.Count - 1
            If Me.ComboBox1.Items.Item(i) <> Me.ComboBox1.Text Then
                form_dashblinkcon.ListBox1.Items.Add(Me.ComboBox1.Items.Item(i))
            End If
        Next
        For i = 1 To Me.ComboBox2.Items.Count - 1
            If Me.ComboBox2.Items.Item(i) <> Me.ComboBox2.Text Then
                form_dashblinkcon.ListBox5.Items.Add(Me.ComboBox2.Items.Item(i))
            End If
        Next
        form_dashblinkcon.ShowDialog()
    End Sub

End Class
