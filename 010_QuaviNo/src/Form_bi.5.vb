' Builds a data-source connection string and a starting query from a chosen spreadsheet, Access or
' text file, then runs, checks and saves the BI definition that the form edits. The menu items set
' up Open1 and show it. Open1_FileOk then writes the connection string into TextBox3 and a query
' into TextBox1. rodaq takes the query from MemoEdit1 or TextBox1, passes it through form1.repq
' and form1.repc, and hands it to roda_query. monta_grid must build GridView1's columns before the
' click handlers and salvar run, because they read cells by the column names and positions it
' creates. salvar, the delete handler and the image copy all share vgauge, pastaprojeto and pasta
' to find the files they touch.
Imports System.IO
Imports DevExpress.XtraPivotGrid

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the OLE DB provider with a substring test on the lower-cased full path. "xlsx" is
    ''' tested before "xls" because every path containing "xlsx" also contains "xls". The test looks
    ''' anywhere in the path, so a folder name holding one of these strings also selects that
    ''' branch.
    ''' </summary>
    Private Sub Open1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Open1.FileOk
        Dim stPath As String
        stPath = Open1.FileName.ToString


        If InStr(LCase(stPath), "xlsx") > 0 Then
            ' HDR=YES makes the first sheet row the column names. The [pasta$] query is a
            ' placeholder the user must edit to name a real sheet, which takes the trailing $.
            TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + stPath + ";Extended Properties='Excel 12.0;HDR=YES'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)", Nothing, 0)
        ElseIf InStr(LCase(stPath), "xls") > 0 Then
            ' Older .xls files use the Jet 4.0 Excel 8.0 driver. IMEX=1 makes that driver read
            ' mixed-type columns as text.
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + stPath + ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)", Nothing, 0)

        ElseIf InStr(LCase(stPath), "mdb") > 0 Then
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + stPath

            ' The Jet 4.0 provider exists only for 32-bit processes, so any other form1.versao
            ' value switches the .mdb connection to ACE.
            If form1.versao <> "32" Then
                TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + stPath
            End If

            ' Form_tabela receives the connection through conexaot and returns the picked table in
            ' its Tag. An empty Tag leaves a placeholder query for the user to replace.
            Form_tabela.conexaot = TextBox3.Text
            Form_tabela.ShowDialog()

            If Form_tabela.Tag <> "" Then
                TextBox1.Text = "Select * from " & Form_tabela.Tag
            Else
                TextBox1.Text = "Select * from sua(s) tabela(s) <--- " & acha_idioma("substitua o nome da tabela por sua QUERY (retire essa obs.)", Nothing, 0)
            End If
        ElseIf InStr(LCase(stPath), "txt") > 0 Then

            ' The Jet text driver wants a folder as Data Source and the file name as the table.
            ' The loop walks back to the last backslash, so "C:\dados\vendas.txt" gives
            ' vnomearquivo "vendas.txt" and stPath "C:\dados\". With no backslash, vnomearquivo
            ' stays empty and the path is kept whole.
            Dim vnomearquivo As String = ""

            For vi As Integer = Len(stPath) To 1 Step -1
                If Mid(stPath, vi, 1) = "\" Then
                    vnomearquivo = Mid(stPath, vi + 1)
                    Exit For
                End If

            Next

            If Trim(vnomearquivo) <> "" Then
                stPath = Replace(stPath, vnomearquivo, "")
            End If


            ' FMT=Delimited with HDR=Yes reads the first line as column names, matching the
            ' comma-separated layout the TXT menu item asks for.
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + stPath + ";Extended Properties='text;HDR=Yes;FMT=Delimited'"
            TextBox1.Text = "Select * from " + vnomearquivo

        End If


    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored. Columns 11 and 12 are the "formatar" and
    ''' "expandir" link columns, by the order monta_grid adds them to GridView1. Other columns do
    ''' nothing here.
    ''' </summary>
    Private Sub GridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        If e.RowIndex >= 0 Then

            If e.ColumnIndex = 11 Then

                ' Conditional formatting opens only for rows typed "Valor" and only once pivot1
                ' exists; otherwise the notice is shown. Column 0 holds the internal field name
                ' used to look up the pivot field. Any exception from the lookup or the dialog is
                ' swallowed.
                If CType(GridView1.Rows(e.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value = "Valor" And pivot1 IsNot Nothing Then

                    Dim nomecampo As String
                    Dim cell As DataGridViewTextBoxCell = GridView1.Rows(e.RowIndex).Cells(0)
                    nomecampo = cell.Value

                    Dim field As New PivotGridField
                    field = pivot1.Fields(nomecampo)


                    Try
                        Dim frm As frmStyle = New frmStyle(field.FieldName, "", GridView1)
                        frm.ShowDialog()
                    Catch ex As Exception
                    End Try
                Else
                    MessageBox.Show(ActiveForm, acha_idioma("Formatação condicional apenas em campos de valores!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

            If e.ColumnIndex = 12 Then
                ' Only "Data" rows open frmData, with the field name from column 0 shown in its
                ' Label1 and Label1.Text of this form passed as nfi.
                If CType(GridView1.Rows(e.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value = "Data" Then
                    Try
                        Dim fd As New frmData()
                        fd.nbi = ""
                        fd.nfi = Label1.Text
                        fd.CheckBox1.Checked = False
                        fd.Label1.Text = GridView1.Rows(e.RowIndex).Cells(0).Value
                        fd.ShowDialog()
                    Catch ex As Exception

                    End Try
                Else
                    MessageBox.Show(ActiveForm, acha_idioma("Formatação de Data apenas em campos de Data!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If
    End Sub

    Private Sub GridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellDoubleClick
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub SairToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The current query goes to the builder through its Tag. A non-empty Tag afterwards replaces
    ''' TextBox1, and an empty one keeps the old query.
    ''' </summary>
    Private Sub QueryBuilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then
            TextBox1.Text = Form16_qbuilder.Tag
        End If
    End Sub


    ''' <summary>
    ''' Rows are cleared on every call, but columns are built only on the first call: once GridView1
    ''' has columns the method returns. On later calls GridView2 therefore keeps its rows. The add
    ''' order fixes GridView1's positions: 0 nomeinterno, 1 nomevisivel, 2 tipo, 3 decimais, 4
    ''' invisivel, 5 width, 6–10 the five totalizer boxes, 11 formatar, 12 expandir, 13 tooltip,
    ''' then gtotal, bloq, wrap, runn, showv.
    ''' </summary>
    Sub monta_grid()

        GridView1.AutoGenerateColumns = False
        GridView2.AutoGenerateColumns = False
        GridView1.EditMode = DataGridViewEditMode.EditOnEnter


        GridView1.Rows.Clear()


        If GridView1.Columns.Count > 0 Then Exit Sub


        GridView1.Columns.Clear()
        GridView2.Rows.Clear()
        GridView2.Columns.Clear()


        GridView1.Columns.Add("nomeinterno", acha_idioma("Nome Interno", Nothing, 0))
        GridView1.Columns.Add("nomevisivel", acha_idioma("Nome Visivel", Nothing, 0))
        GridView2.Columns.Add("formula", acha_idioma("Formula", Nothing, 0))
        GridView2.Columns.Add("nomevisivel", acha_idioma("Nome Visivel", Nothing, 0))



        Dim atodos As New DataGridViewCheckBoxColumn
        atodos.HeaderText = acha_idioma("Todos", Nothing, 0)
        atodos.Name = "todos"


        ' GridView2's decimals list has no "Customizado" entry, unlike GridView1's, so the two
        ' lists' item positions differ after "Percentual s/Sub-Total".
        Dim cd1 As New DataGridViewComboBoxColumn
        cd1.HeaderText = acha_idioma("Decimais", Nothing, 0)
        cd1.Name = "decimaiss"
        cd1.MaxDropDownItems = 6
        cd1.Items.Add("")
        cd1.Items.Add("0")
        cd1.Items.Add("2")
        cd1.Items.Add("3")
        cd1.Items.Add("4")
        cd1.Items.Add(acha_idioma("Original", Nothing, 0))
        cd1.Items.Add(acha_idioma("Monetario", Nothing, 0))
        cd1.Items.Add(acha_idioma("Horario(seg)", Nothing, 0))
        cd1.Items.Add(acha_idioma("Percentual", Nothing, 0))
        cd1.Items.Add(acha_idioma("Percentual s/Sub-Total", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Cilindro", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Faces", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Gauge", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Sinais", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Figuras", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Termometro", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Luzes", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Cilindro Reverso", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Gauge Reverso", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Termometro Reverso", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Seta Padrão", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Seta Status", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Seta Variante", Nothing, 0))
        cd1.Items.Add(acha_idioma("KPI:Seta Status Reverso", Nothing, 0))


        GridView2.Columns.Add(cd1)

        ' Widths follow the form. For example, a form 1200 wide gives a TabControl of 1150 and a
        ' GridView2 of 1100.
        TabControl1.Width = Me.Width - 50
        GridView2.Columns.Add("tooltip", acha_idioma("Tooltip", Nothing, 0))


        GridView2.Columns.Add("tam", acha_idioma("Tamanho", Nothing, 0))

        GridView2.Columns("tooltip").Width = 400
        GridView2.Width = TabControl1.Width - 50

        GridView2.ScrollBars = ScrollBars.Horizontal


        Dim agtotal As New DataGridViewCheckBoxColumn
        agtotal.HeaderText = acha_idioma("Não mostrar total Geral", Nothing, 0)
        agtotal.Name = "gtotal"
        GridView2.Columns.Add(agtotal)


        Dim colformatar As New DataGridViewLinkColumn
        With colformatar
            .HeaderText = acha_idioma("Formatar condicional", Nothing, 0)
            .Name = "formatar"
        End With

        GridView2.Columns.Insert(GridView2.Columns.Count, colformatar)
        ' Set once the column is in its grid: Mono's DataGridViewLinkColumn throws on them before.
        colformatar.Text = "Abrir"
        colformatar.UseColumnTextForLinkValue = True



        ' GridView2's positions are 0 formula, 1 nomevisivel, 2 decimaiss, then tooltip, tam,
        ' gtotal and formatar.
        GridView2.Columns(0).Width = 550
        GridView2.Columns(1).Width = 100
        GridView2.Columns(2).Width = 150

        ' The tipo values are added as literal strings, without acha_idioma. The click handlers
        ' and salvar compare against these exact texts ("Valor", "Data"). With MaxDropDownItems at
        ' 2, the four items need scrolling.
        Dim acbo As New DataGridViewComboBoxColumn
        acbo.HeaderText = acha_idioma("Tipo", Nothing, 0)
        acbo.Name = "tipo"
        acbo.MaxDropDownItems = 2

        acbo.Items.Add("Texto")
        acbo.Items.Add("Valor")
        acbo.Items.Add("ValorLinha")
        acbo.Items.Add("Data")

        GridView1.Columns.Add(acbo)


        Dim cd As New DataGridViewComboBoxColumn
        cd.HeaderText = acha_idioma("Decimais", Nothing, 0)
        cd.Name = "decimais"
        cd.MaxDropDownItems = 6

        cd.Items.Add("")
        cd.Items.Add("0")
        cd.Items.Add("2")
        cd.Items.Add("3")
        cd.Items.Add("4")
        cd.Items.Add(acha_idioma("Original", Nothing, 0))
        cd.Items.Add(acha_idioma("Monetario", Nothing, 0))
        cd.Items.Add(acha_idioma("Horario(seg)", Nothing, 0))
        cd.Items.Add(acha_idioma("Percentual", Nothing, 0))
        cd.Items.Add(acha_idioma("Percentual s/Sub-Total", Nothing, 0))
        cd.Items.Add(acha_idioma("Customizado", Nothing, 0))

        cd.Items.Add(acha_idioma("KPI:Cilindro", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Faces", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Gauge", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Sinais", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Figuras", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Termometro", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Luzes", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Cilindro Reverso", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Gauge Reverso", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Termometro Reverso", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Seta Padrão", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Seta Status", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Seta Variante", Nothing, 0))
        cd.Items.Add(acha_idioma("KPI:Seta Status Reverso", Nothing, 0))

        GridView1.Columns.Add(cd)


        Dim avazio As New DataGridViewCheckBoxColumn
        avazio.HeaderText = acha_idioma("Invisivel", Nothing, 0)
        avazio.Name = "invisivel"
        GridView1.Columns.Add(avazio)

        GridView1.Columns.Add("width", acha_idioma("Tamanho Campo(opcional)", Nothing, 0))
        ' Index 5 is the "width" column and index 3 is "decimais", by the add order above.
        GridView1.Columns(5).Width = 120

        GridView1.Columns(3).Width = 150


        Dim avtotais As New DataGridViewCheckBoxColumn
        avtotais.HeaderText = acha_idioma("Distinct", Nothing, 0)
        avtotais.Name = "vtotais"
        GridView1.Columns.Add(avtotais)

        Dim avmedia As New DataGridViewCheckBoxColumn
        avmedia.HeaderText = acha_idioma("Media", Nothing, 0)
        avmedia.Name = "vmedia"
        GridView1.Columns.Add(avmedia)

        Dim avaxmax As New DataGridViewCheckBoxColumn
        avaxmax.HeaderText = acha_idioma("Maximo", Nothing, 0)
        avaxmax.Name = "vvmax"
        GridView1.Columns.Add(avaxmax)


        Dim avaxmin As New DataGridViewCheckBoxColumn
        avaxmin.HeaderText = acha_idioma("Minimo", Nothing, 0)
        avaxmin.Name = "vvmin"
        GridView1.Columns.Add(avaxmin)

        Dim avcount1 As New DataGridViewCheckBoxColumn
        avcount1.HeaderText = acha_idioma("Count", Nothing, 0)
        avcount1.Name = "vvcount"
        GridView1.Columns.Add(avcount1)

        ' These indices are invisivel (4), vtotais (6), vmedia (7), vvmax (8) and vvcount (10);
        ' vvmin at index 9 gets its width further down.
        GridView1.Columns(4).Width = 60
        GridView1.Columns(6).Width = 50
        GridView1.Columns(7).Width = 50
        GridView1.Columns(8).Width = 60
        GridView1.Columns(10).Width = 50


        Dim colformatar1 As New DataGridViewLinkColumn
        With colformatar1
            .HeaderText = acha_idioma("Formatar condicional", Nothing, 0)
            .Name = "formatar"
        End With

        ' Inserting at Columns.Count appends, so this link column lands at index 11, the index
        ' CellContentClick tests for conditional formatting.
        GridView1.Columns.Insert(GridView1.Columns.Count, colformatar1)
        ' Set once the column is in its grid: Mono's DataGridViewLinkColumn throws on them before.
        colformatar1.Text = acha_idioma("Abrir", Nothing, 0)
        colformatar1.UseColumnTextForLinkValue = True


        Dim expandir As New DataGridViewLinkColumn
        With expandir
            .HeaderText = acha_idioma("Expandir data", Nothing, 0)
            .Name = "expandir"
        End With

        ' "expandir" becomes index 12, the date-options index tested in CellContentClick.
        GridView1.Columns.Insert(GridView1.Columns.Count, expandir)
        expandir.Text = acha_idioma("Opções Data", Nothing, 0)
        expandir.UseColumnTextForLinkValue = True


        ' Columns.Count - 1 addresses the tooltip column just added, at index 13.
        GridView1.Columns.Add("tooltip", acha_idioma("Tooltip", Nothing, 0))
        GridView1.Columns(GridView1.Columns.Count - 1).Width = 400

        Dim agtotal1 As New DataGridViewCheckBoxColumn
        agtotal1.HeaderText = acha_idioma("Não mostrar total Geral", Nothing, 0)
        agtotal1.Name = "gtotal"
        GridView1.Columns.Add(agtotal1)


        Dim ab As New DataGridViewCheckBoxColumn
        ab.HeaderText = acha_idioma("Bloquear campo", Nothing, 0)
        ab.Name = "bloq"
        GridView1.Columns.Add(ab)

        GridView1.Columns.Add("wrap", acha_idioma("Quebrar em N linhas", Nothing, 0))

        Dim arun As New DataGridViewCheckBoxColumn
        arun.HeaderText = acha_idioma("Acumular Total", Nothing, 0)
        arun.Name = "runn"
        GridView1.Columns.Add(arun)

        Dim shown As New DataGridViewCheckBoxColumn
        shown.HeaderText = acha_idioma("Esconder coluna", Nothing, 0)
        shown.Name = "showv"
        GridView1.Columns.Add(shown)

        ' .NET raises a width below MinimumWidth to it; Mono throws, so the minimum is given here.
        GridView1.Columns(9).Width = Math.Max(0, GridView1.Columns(9).MinimumWidth)


        GridView1.Columns(1).Width = 200
        GridView1.Columns(0).Width = 150

        ' Turning off resizing keeps the widths set above.
        GridView1.AllowUserToResizeColumns = False
        GridView1.AllowUserToResizeRows = False
    End Sub

    ''' <summary>
    ''' Both run buttons share rodaq, so they run the query the same way.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        rodaq()
    End Sub

    ''' <summary>
    ''' A non-blank MemoEdit1 takes precedence over TextBox1. The text passes through form1.repq,
    ''' then form1.repc with an empty string and two Nothing arguments, before roda_query runs it
    ''' with False.
    ''' </summary>
    Sub rodaq()
        Dim squery As String = ""

        If Trim(MemoEdit1.Text) <> "" Then
            squery = MemoEdit1.Text
        Else
            squery = TextBox1.Text
        End If


        Dim squery1 As String = form1.repq(squery)


        roda_query(form1.repc(squery1, "", Nothing, Nothing), False)

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        rodaq()
    End Sub


    ''' <summary>
    ''' Copies a chosen image into pastaprojeto and stores its path under the "imagem" key of
    ''' section vgauge in vPath.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Open1.FileName = "*.bmp; *.jpg; *.png"
            Dim vnome As String
            Open1.ShowDialog()
            vnome = Open1.SafeFileName

            ' On a name clash, "_1" goes before the first dot: "logo.png" becomes "logo_1.png" and
            ' "a.b.png" becomes "a_1.b.png". Copy uses overwrite, so a later clash replaces the
            ' existing "_1" file.
            If System.IO.File.Exists(pastaprojeto & "\" & Open1.SafeFileName) Then
                Dim vbarra As Integer = InStr(Open1.SafeFileName, ".")

                If vbarra > 0 Then
                    vnome = Mid(Open1.SafeFileName, 1, vbarra - 1) & "_1" & "." & Mid(Open1.SafeFileName, vbarra + 1)
                End If
            End If

            ' A failed copy is ignored, and the INI entry is still written with the new path.
            Try
                File.Copy(Open1.FileName, pastaprojeto & "\" & vnome, True)

            Catch ex As Exception

            End Try


            INIWrite(vPath, vgauge, "imagem", pastaprojeto & "\" & vnome, False)

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            Exit Sub

        End Try
    End Sub

    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' After confirmation, the BI's template XML is deleted, an audit entry is recorded, and
        ' section vgauge is removed from the layout.ini of its tab page.
        If MessageBox.Show(ActiveForm, "Tem certeza que deseja excluir o BI " & vgauge & " ?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            System.IO.File.Delete(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")


            Dim vpage As String


            ' The page defaults to form1's selected tab index plus one, so index 2 gives
            ' "Tabpage3". A positive number from acha_tabn(tabp.Text) overrides it, and a value
            ' that fails conversion keeps the default.
            vpage = "Tabpage" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))

            Dim vnro As Integer
            Try
                vnro = CInt(Trim(acha_tabn(tabp.Text)))
                If vnro > 0 Then
                    vpage = "Tabpage" & Trim(CStr(vnro))
                End If
            Catch ex As Exception

            End Try


            grava_auditoria(projeto, vgauge, form1.login, "BI excluido")


            Dim arq As String = pastaprojeto & "\" & pasta & "\ini\" & vpage & "\layout.ini"

            INIDeleteSec(arq, vgauge)
            status.Text = "BI excluido."
            form1.indelete = True


            ' The form is hidden, not closed, after form1.indelete is set.
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' These menu items only set the dialog's title, start folder and file pattern. Open1_FileOk
    ''' does the work once a file is accepted.
    ''' </summary>
    Private Sub ExcelXlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelXlsToolStripMenuItem.Click
        status.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xls)"
        Open1.InitialDirectory = pastaprojeto & "\"
        Open1.FileName = "*.xls"
        Open1.ShowDialog()
    End Sub

    Private Sub ExcelXlsxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelXlsxToolStripMenuItem.Click
        status.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xlsx)"
        Open1.InitialDirectory = pastaprojeto & "\"
        Open1.FileName = "*.xlsx"
        Open1.ShowDialog()
    End Sub

    Private Sub ArquivoTXTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoTXTToolStripMenuItem1.Click
        status.Text = "Atenção, a primeira linha do seu arquivo deve conter as colunas! (separadas por VIRGULA) ou Selecione um filtro"
        Open1.Title = "Selecione um arquivo (txt)"
        Open1.InitialDirectory = pastaprojeto & "\"
        Open1.FileName = "*.txt"
        Open1.ShowDialog()
    End Sub

    Private Sub ArquivoAccessToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoAccessToolStripMenuItem1.Click
        Open1.Title = "Selecione um arquivo access (mdb)"
        Open1.InitialDirectory = pastaprojeto & "\"
        Open1.FileName = "*.mdb"
        Open1.ShowDialog()
    End Sub

    Private Sub QueryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        form1.qaparencia()
    End Sub

    ''' <summary>
    ''' The form closes only when salvar returns True, so a failed check keeps the user's edits on
    ''' screen.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        If salvar() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Every failed check leaves through Exit Function with the initial False. Only salva_chart
    ''' decides the result once all checks pass.
    ''' </summary>
    Function salvar() As Boolean
        salvar = False

        ' Any "--" anywhere in the query text is rejected, whether or not it is meant as a
        ' comment.
        If TextBox1.Text.Contains("--") Then
            MsgBox("Comentários não permitidos!")
            TextBox1.Focus()
            Exit Function
        End If


        ' TextBox9 and TextBox10 must be numeric unless vcheia is checked, which skips both
        ' checks.
        If Not IsNumeric(TextBox9.Text) And Not vcheia.Checked Then
            status.Text = "Digite um nro valido."
            Exit Function
        End If

        If Not IsNumeric(TextBox10.Text) And Not vcheia.Checked Then
            status.Text = "Digite um nro valido."
            Exit Function
        End If

        ' EndEdit commits the cell being edited, so a checkbox the user just ticked is counted
        ' below.
        GridView1.EndEdit()

        Dim vhtop As Integer = 0

        ' For each "Valor" row, the checked totalizer boxes are counted. A checkbox holding
        ' Boolean True equals "True" under VB's string comparison, while an unset cell does not.
        ' For example, with vmedia and vvmax both ticked, vhtop is 2 and the save stops. Rows of
        ' other types may tick several.
        For copd As Integer = 0 To GridView1.Rows.Count - 1
            If GridView1.Rows(copd).Cells("tipo").Value = "Valor" Then

                vhtop = 0

                If GridView1.Rows(copd).Cells("vtotais").Value = "True" Then vhtop += 1
                If GridView1.Rows(copd).Cells("vmedia").Value = "True" Then vhtop += 1
                If GridView1.Rows(copd).Cells("vvmax").Value = "True" Then vhtop += 1
                If GridView1.Rows(copd).Cells("vvmin").Value = "True" Then vhtop += 1
                If GridView1.Rows(copd).Cells("vvcount").Value = "True" Then vhtop += 1

                If vhtop > 1 Then

                    MessageBox.Show(ActiveForm, acha_idioma("Atenção, na linha: ", Nothing, 0) & GridView1.Rows(copd).Cells(0).Value & acha_idioma(", selecione apenas um tipo de totalizador. Em campos de CONTEUDO, pode ser selecionado mais de um!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                End If

            End If

        Next


        salvar = salva_chart()

    End Function

    Private Sub CorFundoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If form1.qaparenciaf = True Then
            qfonte()
        End If

    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If form1.qaparencial = True Then


            qfonte()
        End If

    End Sub

End Class
