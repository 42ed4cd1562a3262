' Builds and drives a report-configuration form: it lays out three grids (field list, totals and
' filters), runs the query and saves the settings. The layout depends on two controls. When
' TextBox7 holds a name the form is in cube mode, and CheckBox20 switches that mode through checa.
' checa fills or clears TextBox7, so monta_grid must run after it to rebuild columns for the new
' mode. Saving checks inputs and grid rows before handing off to salva_chart. Creating the cube
' writes a batch script, an optional sql.txt and setup.ini keys.
Option Explicit On
Imports System.IO

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every column of GridView1, GridView2 and Gridfil from scratch, so it can be called
    ''' again after a mode change. In the non-cube layout (TextBox7 blank) GridView1 gets 19
    ''' columns: 0 nomeinterno, 1 nomevisivel, 2 tipo, 3 decimais, 4 invisivel, 5 width, 6-10 the
    ''' five totalizer checkboxes, 11 formatar, 12 expandir, 13-18 the extras. The cube layout has
    ''' 11: columns 0-5 as before, then 6 posicao, 7 tendencia, 8 operacao, 9 formatar, 10 expandir.
    ''' </summary>
    Public Sub monta_grid()
        ' With auto-generation off, binding a data source cannot add columns beyond the ones
        ' defined here.
        Me.GridView1.AutoGenerateColumns = False
        Me.GridView2.AutoGenerateColumns = False
        Me.Gridfil.AutoGenerateColumns = False
        ' A click opens the cell editor at once, so a cell may still be mid-edit when salvar runs;
        ' that is why salvar calls EndEdit first.
        Me.GridView1.EditMode = DataGridViewEditMode.EditOnEnter
        ' Rows are cleared before columns on each grid, leaving every grid empty before the new
        ' columns are added.
        Gridfil.Rows.Clear()
        Gridfil.Columns.Clear()
        Me.GridView1.Rows.Clear()
        Me.GridView1.Columns.Clear()
        Me.GridView2.Rows.Clear()
        Me.GridView2.Columns.Clear()
        ' Column names are the keys other code reads, such as Cells("tipo") and Cells("vtotais")
        ' in salvar. Headers go through acha_idioma and may differ by language, but names do not.
        GridView1.Columns.Add("nomeinterno", acha_idioma("Nome Interno", Nothing, 0))
        GridView1.Columns.Add("nomevisivel", acha_idioma("Nome Visivel", Nothing, 0))
        GridView2.Columns.Add("formula", acha_idioma("Formula", Nothing, 0))
        GridView2.Columns.Add("nomevisivel", acha_idioma("Nome Visivel", Nothing, 0))

        'Codigo alterado para o grid de filtros
        Gridfil.Columns.Add("campo", acha_idioma("Campo Interno", Nothing, 0))
        Gridfil.Columns.Add("conteudo", acha_idioma("Conteúdo", Nothing, 0))

        Dim chk As New DataGridViewCheckBoxColumn
        chk.HeaderText = acha_idioma("Todos", Nothing, 0)
        chk.Name = "todos"
        Gridfil.Columns.Add(chk)
        'Fim alteração

        'Etapa1 - mostrar grid de totalizadores
        Dim tot_d As New DataGridViewComboBoxColumn
        tot_d.HeaderText = acha_idioma("Decimais", Nothing, 0)
        tot_d.Name = "decimaiss"
        tot_d.MaxDropDownItems = 6
        tot_d.Items.Add("")
        tot_d.Items.Add("0")
        tot_d.Items.Add("2")
        tot_d.Items.Add("3")
        tot_d.Items.Add("4")
        tot_d.Items.Add(acha_idioma("Original", Nothing, 0))
        ' "Monetario" is offered only while CheckBox20 is unchecked. Every item after it moves up
        ' one position when it is left out, e.g. "Horario(seg)" is item 7 with it and item 6
        ' without.
        If CheckBox20.Checked = False Then
            tot_d.Items.Add(acha_idioma("Monetario", Nothing, 0))
        End If
        tot_d.Items.Add(acha_idioma("Horario(seg)", Nothing, 0))
        tot_d.Items.Add(acha_idioma("Percentual", Nothing, 0))
        tot_d.Items.Add(acha_idioma("Percentual s/Sub-Total", Nothing, 0))
        ' The KPI display styles are added only outside cube mode.
        If Trim(TextBox7.Text) = "" Then
            tot_d.Items.Add(acha_idioma("KPI:Cilindro", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Faces", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Gauge", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Sinais", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Figuras", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Termometro", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Luzes", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Cilindro Reverso", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Gauge Reverso", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Termometro Reverso", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Seta Padrão", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Seta Status", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Seta Variante", Nothing, 0))
            tot_d.Items.Add(acha_idioma("KPI:Seta Status Reverso", Nothing, 0))
        End If
        GridView2.Columns.Add(tot_d)
        ' The tab control is sized from the form's current width, so the layout reflects the width
        ' at the moment this runs.
        TabControl1.Width = Me.Width - 50
        If Trim(TextBox7.Text) = "" Then
            GridView2.Columns.Add("tooltip", acha_idioma("Tooltip", Nothing, 0))
            GridView2.Columns.Add("tam", acha_idioma("Tamanho", Nothing, 0))
            GridView2.Columns("tooltip").Width = 400
            GridView2.Width = TabControl1.Width - 50
            GridView2.ScrollBars = ScrollBars.Horizontal

            Dim tot_c As New DataGridViewLinkColumn
            tot_c.HeaderText = acha_idioma("Formatar condicional", Nothing, 0)
            tot_c.Name = "formatar"
            ' Inserting at Columns.Count appends the link column at the end.
            GridView2.Columns.Insert(GridView2.Columns.Count, tot_c)
            ' Set once the column is in its grid: Mono's DataGridViewLinkColumn throws on them before.
            tot_c.Text = "Abrir"
            tot_c.UseColumnTextForLinkValue = True
        Else
            GridView2.Width = 800
        End If
        ' Widths are set by position: 0 formula, 1 nomevisivel, 2 decimaiss. These three columns
        ' exist in both modes.
        GridView2.Columns(0).Width = 550
        GridView2.Columns(1).Width = 100
        GridView2.Columns(2).Width = 150

        'Etapa2 - mostrar grid de linhas/colunas
        Dim combo As New DataGridViewComboBoxColumn
        combo.HeaderText = acha_idioma("Tipo", Nothing, 0)
        combo.Name = "tipo"
        ' The drop-down shows two entries at a time and scrolls to reach the other two.
        combo.MaxDropDownItems = 2
        combo.Items.Add("Texto")
        combo.Items.Add("Valor")
        combo.Items.Add("ValorLinha")
        combo.Items.Add("Data")
        GridView1.Columns.Add(combo)

        ' Same format list as GridView2's decimaiss, with the same Monetario and KPI conditions.
        Dim decimal_tipo As New DataGridViewComboBoxColumn
        decimal_tipo.HeaderText = acha_idioma("Decimais", Nothing, 0)
        decimal_tipo.Name = "decimais"
        decimal_tipo.MaxDropDownItems = 6
        decimal_tipo.Items.Add("")
        decimal_tipo.Items.Add("0")
        decimal_tipo.Items.Add("2")
        decimal_tipo.Items.Add("3")
        decimal_tipo.Items.Add("4")
        decimal_tipo.Items.Add(acha_idioma("Original", Nothing, 0))
        If CheckBox20.Checked = False Then
            decimal_tipo.Items.Add(acha_idioma("Monetario", Nothing, 0))
        End If
        decimal_tipo.Items.Add(acha_idioma("Horario(seg)", Nothing, 0))
        decimal_tipo.Items.Add(acha_idioma("Percentual", Nothing, 0))
        decimal_tipo.Items.Add(acha_idioma("Percentual s/Sub-Total", Nothing, 0))
        If Trim(TextBox7.Text) = "" Then
            decimal_tipo.Items.Add(acha_idioma("KPI:Cilindro", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Faces", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Gauge", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Sinais", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Figuras", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Termometro", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Luzes", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Cilindro Reverso", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Gauge Reverso", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Termometro Reverso", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Seta Padrão", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Seta Status", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Seta Variante", Nothing, 0))
            decimal_tipo.Items.Add(acha_idioma("KPI:Seta Status Reverso", Nothing, 0))
        End If
        GridView1.Columns.Add(decimal_tipo)

        ' From here the two layouts diverge. Index-based widths below are only valid for the
        ' branch that created those columns.
        If Trim(TextBox7.Text) = "" Then
            Dim invisivel As New DataGridViewCheckBoxColumn
            invisivel.HeaderText = acha_idioma("Invisivel", Nothing, 0)
            invisivel.Name = "invisivel"
            GridView1.Columns.Add(invisivel)

            GridView1.Columns.Add("width", acha_idioma("Tamanho Campo(opcional)", Nothing, 0))
            ' Index 5 is the optional width column and index 3 is decimais.
            GridView1.Columns(5).Width = 120
            GridView1.Columns(3).Width = 150

            ' In salvar, the five totalizer checkboxes (vtotais, vmedia, vvmax, vvmin, vvcount)
            ' are limited to one per "Valor" row.
            Dim vtotais As New DataGridViewCheckBoxColumn
            vtotais.HeaderText = acha_idioma("Distinct", Nothing, 0)
            vtotais.Name = "vtotais"
            GridView1.Columns.Add(vtotais)
            Dim vmedia As New DataGridViewCheckBoxColumn
            vmedia.HeaderText = acha_idioma("Media", Nothing, 0)
            vmedia.Name = "vmedia"
            GridView1.Columns.Add(vmedia)
            Dim vvmax As New DataGridViewCheckBoxColumn
            vvmax.HeaderText = acha_idioma("Maximo", Nothing, 0)
            vvmax.Name = "vvmax"
            GridView1.Columns.Add(vvmax)
            Dim vvmin As New DataGridViewCheckBoxColumn
            vvmin.HeaderText = acha_idioma("Minimo", Nothing, 0)
            vvmin.Name = "vvmin"
            GridView1.Columns.Add(vvmin)
            Dim vvcount As New DataGridViewCheckBoxColumn
            vvcount.HeaderText = acha_idioma("Count", Nothing, 0)
            vvcount.Name = "vvcount"
            GridView1.Columns.Add(vvcount)

            ' Indices here are 4 invisivel, 6 vtotais, 7 vmedia, 8 vvmax and 10 vvcount; index 9
            ' (vvmin) is sized after the branch.
            GridView1.Columns(4).Width = 60
            GridView1.Columns(6).Width = 50
            GridView1.Columns(7).Width = 50
            GridView1.Columns(8).Width = 60
            GridView1.Columns(10).Width = 50

        Else
            Dim invisivel As New DataGridViewCheckBoxColumn
            invisivel.HeaderText = acha_idioma("Invisivel", Nothing, 0)
            invisivel.Name = "invisivel"
            GridView1.Columns.Add(invisivel)

            GridView1.Columns.Add("width", acha_idioma("Tamanho Campo(opcional)", Nothing, 0))
            GridView1.Columns(5).Width = 120

            ' Cube-only columns 6-8 set each field's placement, trend flag and aggregation. The
            ' totalizer checkboxes do not exist in this layout.
            Dim opcol As New DataGridViewComboBoxColumn
            opcol.HeaderText = acha_idioma("Posição", Nothing, 0)
            opcol.Name = "posicao"
            opcol.Items.Add(acha_idioma("Linha", Nothing, 0))
            opcol.Items.Add(acha_idioma("Coluna", Nothing, 0))
            opcol.Items.Add(acha_idioma("Fora do cubo", Nothing, 0))
            opcol.Items.Add(acha_idioma("Valor visivel", Nothing, 0))
            GridView1.Columns.Add(opcol)

            Dim trend As New DataGridViewComboBoxColumn
            trend.HeaderText = acha_idioma("Tendência", Nothing, 0)
            trend.Name = "tendencia"
            trend.Items.Add("S")
            trend.Items.Add("N")
            GridView1.Columns.Add(trend)

            Dim op As New DataGridViewComboBoxColumn
            op.HeaderText = acha_idioma("Operação", Nothing, 0)
            op.Name = "operacao"
            op.Items.Add(acha_idioma("Soma", Nothing, 0))
            op.Items.Add(acha_idioma("Último", Nothing, 0))
            GridView1.Columns.Add(op)

            ' The cube layout keeps user resizing and reordering on; the non-cube layout turns
            ' resizing off at the end of the method.
            GridView1.AllowUserToResizeColumns = True
            GridView1.AllowUserToOrderColumns = True
        End If

        'column 11
        Dim tot_f As New DataGridViewLinkColumn
        tot_f.HeaderText = acha_idioma("Formatar condicional", Nothing, 0)
        tot_f.Name = "formatar"
        GridView1.Columns.Insert(GridView1.Columns.Count, tot_f)
        tot_f.Text = acha_idioma("Abrir", Nothing, 0)
        tot_f.UseColumnTextForLinkValue = True

        'column 12
        Dim tot_exp As New DataGridViewLinkColumn
        tot_exp.HeaderText = acha_idioma("Expandir data", Nothing, 0)
        tot_exp.Name = "expandir"
        GridView1.Columns.Insert(GridView1.Columns.Count, tot_exp)
        tot_exp.Text = acha_idioma("Opções Data", Nothing, 0)
        tot_exp.UseColumnTextForLinkValue = True

        ' Extra non-cube columns 13-18. The tooltip column's index is taken from Columns.Count - 1
        ' right after it is added.
        If Trim(TextBox7.Text) = "" Then
            GridView1.Columns.Add("tooltip", acha_idioma("Tooltip", Nothing, 0))
            GridView1.Columns(GridView1.Columns.Count - 1).Width = 400
            Dim gtotal As New DataGridViewCheckBoxColumn
            gtotal.HeaderText = acha_idioma("Não mostrar total Geral", Nothing, 0)
            gtotal.Name = "gtotal"
            GridView1.Columns.Add(gtotal)
            Dim bloq As New DataGridViewCheckBoxColumn
            bloq.HeaderText = acha_idioma("Bloquear campo", Nothing, 0)
            bloq.Name = "bloq"
            GridView1.Columns.Add(bloq)
            GridView1.Columns.Add("wrap", acha_idioma("Quebrar em N linhas", Nothing, 0))
            Dim runn As New DataGridViewCheckBoxColumn
            runn.HeaderText = acha_idioma("Acumular Total", Nothing, 0)
            runn.Name = "runn"
            GridView1.Columns.Add(runn)
            Dim showv As New DataGridViewCheckBoxColumn
            showv.HeaderText = acha_idioma("Esconder coluna", Nothing, 0)
            showv.Name = "showv"
            GridView1.Columns.Add(showv)
        End If
        ' .NET raises a width below MinimumWidth to it; Mono throws, so the minimum is given here.
        GridView1.Columns(9).Width = Math.Max(0, GridView1.Columns(9).MinimumWidth)
        GridView1.Columns(1).Width = 200
        GridView1.Columns(0).Width = 150
        If Trim(TextBox7.Text) = "" Then
            GridView1.AllowUserToResizeColumns = False
        End If
        GridView1.AllowUserToResizeRows = False

    End Sub

    Private Sub SimpleButton1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        rodaq()
    End Sub
    ''' <summary>
    ''' Query text comes from MemoEdit1 when it holds anything besides spaces; otherwise it comes
    ''' from TextBox1. The chosen text passes through form1.repq, then form1.repc with an empty
    ''' second argument, before roda_query runs it.
    ''' </summary>
    Sub rodaq()
        Dim q As String = ""
        If Trim(MemoEdit1.Text) <> "" Then
            q = MemoEdit1.Text
        Else
            q = TextBox1.Text
        End If
        roda_query(form1.repc(form1.repq(q), ""))
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only works in cube mode. A blank TextBox7 ends in the "Disponivel para cubo BI" message.
        If TextBox7.Text <> "" Then
            ' With CheckBox18 checked, TextBox11 supplies the OLEDB connection string written into
            ' the script, so a blank value stops here before any file is written.
            If Trim(TextBox11.Text) = "" And CheckBox18.Checked = True Then
                MessageBox.Show(ActiveForm, "Conexão OLEDB requerida!")
                Exit Sub
            End If

            Dim arq As String
            ' Example: TextBox7 "vendas" gives <startup>\BATs\criacubo_vendas.bat. The BATs folder
            ' must already exist, and an existing script of that name is overwritten because
            ' append is False.
            arq = Application.StartupPath & "\BATs\criacubo_" & TextBox7.Text & ".bat"
            Dim objwriter As New System.IO.StreamWriter(arq, False, System.Text.Encoding.Default)
            Dim cstring As String = TextBox11.Text
            If CheckBox18.Checked = True Then
                ' Arguments are joined with "/" into one slash-separated string: cube name twice,
                ' the trimmed connection string, then the cube folder under form1.caminhocubo.
                objwriter.WriteLine("..\criadata.exe" & " /alj/alj/criadatacubo/" & TextBox7.Text & "/" & TextBox7.Text & "/" & Trim(cstring) & "/" & form1.caminhocubo & "\" & Me.TextBox7.Text & "\//sim")
            Else
                ' The tab page segment is 1-based: a selected index of 0 on form1.TabControl1
                ' produces "criacubo:tabpage1".
                objwriter.WriteLine("..\quavinoCubo.exe" & " cliente/" & Trim(projeto) & "/criacubo:" & Trim("tabpage" & form1.TabControl1.SelectedTabPageIndex + 1) & "/" & Trim(vgauge))
            End If

            objwriter.Close()
            ' The criadata path also needs the SQL itself. TextBox1's query is written to sql.txt
            ' inside the cube's folder, which must already exist for the StreamWriter to open.
            If CheckBox18.Checked = True Then
                Dim q As String = TextBox1.Text

                Dim arq3 As String
                arq3 = form1.caminhocubo & "\" & TextBox7.Text & "\sql.txt"
                Dim objwriter3 As New System.IO.StreamWriter(arq3, False, System.Text.Encoding.Default)
                objwriter3.WriteLine(q)
                objwriter3.Close()

            End If
            ' These setup.ini keys set HTML logging and point both report paths at the startup
            ' folder. "path" keeps a trailing backslash and "path_relat" does not.
            INI.INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "log_tipo", "HTML", False)
            INI.INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "path_relat", Application.StartupPath, False)
            INI.INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "path", Application.StartupPath & "\", False)
            MessageBox.Show(ActiveForm, "Atenção, criado script em: " & vbCr & arq & vbCr & vbCr & " agende no agendador de tarefas do windows!" & vbCr & " e acompanhe em log_cubo.html")
        Else
            MessageBox.Show(ActiveForm, "Disponivel para cubo BI")
        End If
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        rodaq()
    End Sub
    ''' <summary>
    ''' Copies a chosen image into the project folder and records its path under the "imagem" key of
    ''' section vgauge in the INI file vPath.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'M?dulo utilizado para abrir imagens (gif,jpg,bmp) e configurar estas para um KPI Figuras

        Try
            ' Setting FileName to the pattern only pre-fills the dialog's name box; it does not
            ' filter by type.
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            Dim vtmp As String = Open1.SafeFileName
            ' On a name clash, "_1" goes before the first dot: "logo.v2.png" has its dot at 5 and
            ' becomes "logo_1.v2.png". Only one rename is tried, so an existing "logo_1.png" is
            ' replaced because Copy overwrites. A name without a dot keeps its name and replaces
            ' the existing file.
            If File.Exists(pastaprojeto & "\" + Open1.SafeFileName) Then
                Dim pos As Integer
                pos = InStr(Open1.SafeFileName, ".")
                If pos > 0 Then
                    vtmp = Mid(Open1.SafeFileName, 1, pos - 1) + "_1" + "." + Mid(Open1.SafeFileName, pos + 1)
                End If
            End If
            ' A failed copy shows its message and returns before the INI is touched, so the INI
            ' never points at a file that was not copied.
            Try
                File.Copy(Open1.FileName, pastaprojeto & "\" & vtmp, True)
            Catch ex2 As Exception
                MessageBox.Show(ActiveForm, ex2.Message)
                Exit Sub
            End Try

            'Define variavel "Imagem" no arquivo INI
            INI.INIWrite(vPath, vgauge, "imagem", pastaprojeto & "\" & vtmp, False)

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The reminder to rerun the query is skipped while inicial is True.
    ''' </summary>
    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        checa()
        If inicial = False Then
            MessageBox.Show(ActiveForm, "Atenção, você deve clicar em RODAR query")
        End If

    End Sub
    ''' <summary>
    ''' Switches between the plain and cube modes. Checked: hides vcheia, fills TextBox7 if blank
    ''' with projeto_label56_label4, hides tabs 0 and 5 and shows tab 4. Unchecked: reverses this
    ''' and clears TextBox7. Since monta_grid and salvar branch on TextBox7, this decides the layout
    ''' the next rebuild produces.
    ''' </summary>
    Sub checa()
        If CheckBox20.Checked = False Then
            vcheia.Visible = True
            If Trim(TextBox7.Text) <> "" Then
                TextBox7.Text = ""
            End If
            TabControl1.TabPages.Item(4).PageVisible = False
            TabControl1.TabPages.Item(5).PageVisible = True
            TabControl1.TabPages.Item(0).PageVisible = True
        Else
            ' Hiding vcheia leaves its Checked value unchanged, and salvar still reads that value.
            vcheia.Visible = False
            If Trim(TextBox7.Text) = "" Then
                TextBox7.Text = projeto & "_" & label56.Text & "_" & label4.Text
            End If
            TabControl1.TabPages.Item(5).PageVisible = False
            TabControl1.TabPages.Item(0).PageVisible = False
            TabControl1.TabPages.Item(4).PageVisible = True

        End If
    End Sub

    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()

    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click

    End Sub

    ''' <summary>
    ''' Each import entry only sets up Open1's title, start folder and name pattern before showing
    ''' it. The txt and Excel entries also put a hint in status1 saying the first line must hold the
    ''' column names.
    ''' </summary>
    Private Sub ExcelXlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelXlsToolStripMenuItem.Click
        status1.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xls)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = "*.xls"
        Open1.ShowDialog()
    End Sub

    Private Sub ExcelXlsxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelXlsxToolStripMenuItem.Click
        status1.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xlsx)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = "*.xlsx"
        Open1.ShowDialog()
    End Sub

    Private Sub ArquivoTXTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoTXTToolStripMenuItem1.Click
        status1.Text = "Atenção, a primeira linha do seu arquivo deve conter as colunas! (separadas por VIRGULA) ou Selecione um filtro"
        Open1.Title = "Selecione um arquivo (txt)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = "*.txt"
        Open1.ShowDialog()
    End Sub

    Private Sub ArquivoAccessToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoAccessToolStripMenuItem1.Click
        Open1.Title = "Selecione um arquivo access (mdb)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = "*.mdb"
        Open1.ShowDialog()
    End Sub

    Private Sub QueryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        form1.qaparencia()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' The form closes only when salvar reports success; a failed check leaves it open with its
        ' message shown.
        If salvar() = True Then
            Me.Close()
        End If
    End Sub
    ' Rotina principal de salvar
    Public Function salvar() As Boolean
        ' Any "--" in TextBox1 is refused, wherever it appears, even inside a quoted value.
        If TextBox1.Text.Contains("--") = True Then
            MsgBox("Comentários não permitidos!")
            TextBox1.Focus()
            Return False
        End If
        ' TextBox9 and TextBox10 must be numeric unless vcheia is checked. Either failure only
        ' updates status1 and returns False.
        If IsNumeric(TextBox9.Text) = False And vcheia.Checked = False Then
            status1.Text = "Digite um nro valido."
            Return False
        End If
        If IsNumeric(TextBox10.Text) = False And vcheia.Checked = False Then
            status1.Text = "Digite um nro valido."
            Return False
        End If
        ' Commits pending cell edits so the values read below are current rather than stale.
        GridView1.EndEdit()
        Gridfil.EndEdit()
        Dim vArquivo As String = pastaprojeto & "\TXTs\asdata_" & projeto & ".txt"
        ' Opening the writer creates or truncates asdata_<projeto>.txt. Each exit path closes it
        ' so the file handle is released.
        Dim objwriter2 As New System.IO.StreamWriter(vArquivo)

        Dim vtot As Integer
        For i As Integer = 0 To GridView1.Rows.Count - 1

            'Se a tabela for com formato antigo ( AVG em todas as colunas)
            If Trim(TextBox7.Text) = "" Then
                If GridView1.Rows.Item(i).Cells("tipo").Value = "Valor" Then
                    vtot = 0
                    ' Checkbox cells hold a Boolean or Nothing. Compared with the string "True",
                    ' only True matches, so a box that was never touched does not count.
                    If GridView1.Rows.Item(i).Cells("vtotais").Value = "True" Then
                        vtot = vtot + 1
                    End If
                    If GridView1.Rows.Item(i).Cells("vmedia").Value = "True" Then
                        vtot = vtot + 1
                    End If
                    If GridView1.Rows.Item(i).Cells("vvmax").Value = "True" Then
                        vtot = vtot + 1
                    End If
                    If GridView1.Rows.Item(i).Cells("vvmin").Value = "True" Then
                        vtot = vtot + 1
                    End If
                    If GridView1.Rows.Item(i).Cells("vvcount").Value = "True" Then
                        vtot = vtot + 1
                    End If
                    ' Example: a "Valor" row with vmedia and vvmax both ticked gives vtot 2 and is
                    ' refused. Rows of other types may tick several boxes.
                    If vtot > 1 Then
                        MessageBox.Show(ActiveForm, acha_idioma("Atenção, na linha: ", Nothing, 0) & GridView1.Rows.Item(i).Cells(0).Value & acha_idioma(", selecione apenas um tipo de totalizador. Em campos de CONTEUDO, pode ser selecionado mais de um!", Nothing, 0), projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                        objwriter2.Close()
                        Return False
                    End If
                End If
            End If
        Next i
        objwriter2.Close()

        ' Once every row passes, the overall result is whatever salva_chart returns, so
        ' SalvarESair closes only if that step also succeeds.
        Return salva_chart()
    End Function

    Private Sub CorFundoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' qfonte runs only when form1's color routine returns True. The same applies to the text
        ' color entry below.
        If form1.qaparenciaf() = True Then
            qfonte()
        End If
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If form1.qaparencial() = True Then
            qfonte()
        End If
    End Sub
End Class
