' Lets the user point the form at a spreadsheet, Access file or text file and get an OLE DB
' connection string in TextBox3 and a starter query in TextBox1. It also builds the two
' field-configuration grids, runs the query and saves or deletes the BI definition named by
' vgauge. The menu items only prepare and show the shared Open1 dialog; choosing a file raises
' Open1_FileOk, which fills both text boxes. monta_grid has to run before the grid click handler
' and salvar, because both look cells up by the column names and positions it creates. Saving goes
' through salvar, which validates the grid and then returns the result of salva_chart.
Imports System.IO
Imports System.Xml

Imports System.Data.OleDb

Imports Microsoft.Win32
Imports DevExpress.DashboardCommon
Imports DevExpress.XtraPivotGrid

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the provider from the extension found anywhere in the lower-cased full path, and the
    ''' order of tests matters. "xlsx" contains "xls", so the first test excludes it: "C:\a\v.xlsx"
    ''' skips the Jet branch and takes the ACE one. A path matching none of the four extensions
    ''' leaves both text boxes unchanged.
    ''' </summary>
    Private Sub Open1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Open1.FileOk
        Dim arquivo As String
        arquivo = Open1.FileName.ToString
        If InStr(LCase(arquivo), "xls") > 0 AndAlso InStr(LCase(arquivo), "xlsx") = 0 Then
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & arquivo & ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)")
        ElseIf InStr(LCase(arquivo), "xlsx") > 0 Then
            TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & arquivo & ";Extended Properties='Excel 12.0;HDR=YES'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)")
        ElseIf InStr(LCase(arquivo), "mdb") > 0 Then
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & arquivo
            ' Jet is the default here. Any versao other than "32" replaces it with the ACE
            ' provider for the same file.
            If nform.versao <> "32" Then
                TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & arquivo
            End If
            ' Form_tabela gets the connection string before it is shown modally. Its Tag is read
            ' back as the chosen table; an empty Tag keeps a placeholder query that the user must
            ' edit.
            Form_tabela.conexaot = TextBox3.Text
            Form_tabela.ShowDialog()
            If Form_tabela.Tag <> "" Then
                TextBox1.Text = "Select * from " & Form_tabela.Tag
            Else
                TextBox1.Text = "Select * from sua(s) tabela(s) <--- " & acha_idioma("substitua o nome da tabela por sua QUERY (retire essa obs.)")
            End If
        ElseIf InStr(LCase(arquivo), "txt") > 0 Then
            Dim nomearq As String = ""
            ' Scans backwards for the last backslash so nomearq is the bare file name. For
            ' "C:\dados\vendas.txt" this gives nomearq "vendas.txt" and leaves arquivo as
            ' "C:\dados\".
            For i As Integer = Len(arquivo) To 1 Step -1
                If Mid(arquivo, i, 1) = "\" Then
                    nomearq = Mid(arquivo, i + 1)
                    Exit For
                End If
            Next
            If Trim(nomearq) <> "" Then
                arquivo = Replace(arquivo, nomearq, "")
            End If
            ' The text driver takes the folder as Data Source and the file name as the table,
            ' which is why the path was split above.
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & arquivo & ";Extended Properties='text;HDR=Yes;FMT=Delimited'"
            TextBox1.Text = "Select * from " & nomearq
        End If
    End Sub


    Private Sub GridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        Dim y As Integer
        y = e.RowIndex
        ' RowIndex is -1 for a header click, so only real rows react.
        If y >= 0 Then
            ' Index 11 is the "formatar" link column, counted from the order in which monta_grid
            ' adds GridView1's columns.
            If e.ColumnIndex = 11 Then 'formatar condicional
                ' Needs both a "Valor" row and a loaded pivot1. Either missing, including a Valor
                ' row while pivot1 is Nothing, shows the "value fields only" message.
                If DirectCast(GridView1.Rows(y).Cells("tipo"), DataGridViewComboBoxCell).Value = "Valor" And pivot1 IsNot Nothing Then
                    ' Cell 0 holds the internal field name, which is used as the key into
                    ' pivot1.Fields.
                    Dim cvalor As String = DirectCast(GridView1.Rows(y).Cells(0), DataGridViewTextBoxCell).Value

                    Dim campov As New PivotGridField()
                    campov = pivot1.Fields(cvalor)
                    Try
                        ' The dialog gets the pivot field name and GridView1 itself. Any exception
                        ' from building or showing it is swallowed, so nothing reaches the user.
                        Dim conversor As New frmStyle(campov.FieldName, "", GridView1)

                        conversor.ShowDialog()
                    Catch ex As Exception
                    End Try
                Else
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Formatação condicional apenas em campos de valores!"), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' Index 12 is the "expandir" link column, which comes right after "formatar" in
            ' monta_grid's order.
            If e.ColumnIndex = 12 Then 'expandir data
                If DirectCast(GridView1.Rows(y).Cells("tipo"), DataGridViewComboBoxCell).Value = "Data" Then
                    Try
                        ' frmData is set up before it is shown: an empty nbi, nfi from this form's
                        ' Label1, its checkbox off, and its label set to the row's internal field
                        ' name.
                        Dim conversor As New frmData()
                        With conversor
                            .nbi = ""
                            .nfi = Label1.Text
                            .CheckBox1.Checked = False
                            .Label1.Text = GridView1.Rows(y).Cells(0).Value
                            .ShowDialog()
                        End With


                    Catch ex As Exception
                    End Try
                Else
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Formatação de Data apenas em campos de Data!"), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub SairToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub QueryBuilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        ' Tag carries the current query into the builder and the edited query back out. An empty
        ' Tag leaves TextBox1 as it was.
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.ShowDialog()

        If Form16_qbuilder.Tag <> "" Then TextBox1.Text = Form16_qbuilder.Tag
    End Sub


    Public Sub monta_grid()
        GridView1.AutoGenerateColumns = False
        GridView2.AutoGenerateColumns = False

        ' EditOnEnter opens a combo or checkbox for editing on the first click instead of needing
        ' a second one.
        GridView1.EditMode = DataGridViewEditMode.EditOnEnter

        ' Rows are always cleared, but columns are only built on the first call. Later calls stop
        ' here, with the column set intact and GridView2's rows left as they were.
        GridView1.Rows.Clear()
        If GridView1.Columns.Count > 0 Then Exit Sub

        GridView1.Columns.Clear()

        GridView2.Rows.Clear()
        GridView2.Columns.Clear()

        GridView1.Columns.Add("nomeinterno", acha_idioma("Nome Interno"))
        GridView1.Columns.Add("nomevisivel", acha_idioma("Nome Visivel"))
        GridView2.Columns.Add("formula", acha_idioma("Formula"))
        GridView2.Columns.Add("nomevisivel", acha_idioma("Nome Visivel"))



        Dim chk As New DataGridViewCheckBoxColumn()
        With chk
            .HeaderText = acha_idioma("Todos")
            .Name = "todos"
        End With

        ' GridView2's format list matches GridView1's "decimais" list below, except it has no
        ' "Customizado" entry.
        Dim ch As New DataGridViewComboBoxColumn()
        With ch
            .HeaderText = acha_idioma("Decimais")
            .Name = "decimaiss"
            ' MaxDropDownItems only limits how many entries show at once. The remaining entries of
            ' the 24 scroll.
            .MaxDropDownItems = 6
            .Items.Add("")
            .Items.Add("0")
            .Items.Add("2")
            .Items.Add("3")
            .Items.Add("4")
            .Items.Add(acha_idioma("Original"))
            .Items.Add(acha_idioma("Monetario"))
            .Items.Add(acha_idioma("Horario(seg)"))
            .Items.Add(acha_idioma("Percentual"))
            .Items.Add(acha_idioma("Percentual s/Sub-Total"))
            .Items.Add(acha_idioma("KPI:Cilindro"))
            .Items.Add(acha_idioma("KPI:Faces"))
            .Items.Add(acha_idioma("KPI:Gauge"))
            .Items.Add(acha_idioma("KPI:Sinais"))
            .Items.Add(acha_idioma("KPI:Figuras"))
            .Items.Add(acha_idioma("KPI:Termometro"))
            .Items.Add(acha_idioma("KPI:Luzes"))
            .Items.Add(acha_idioma("KPI:Cilindro Reverso"))
            .Items.Add(acha_idioma("KPI:Gauge Reverso"))
            .Items.Add(acha_idioma("KPI:Termometro Reverso"))
            .Items.Add(acha_idioma("KPI:Seta Padrão"))
            .Items.Add(acha_idioma("KPI:Seta Status"))
            .Items.Add(acha_idioma("KPI:Seta Variante"))
            .Items.Add(acha_idioma("KPI:Seta Status Reverso"))
        End With
        GridView2.Columns.Add(ch)
        ' Widths follow the form's current width, so they are fixed at whatever size the form has
        ' when this runs.
        TabControl1.Width = Me.Width - 50
        GridView2.Columns.Add("tooltip", acha_idioma("Tooltip"))
        GridView2.Columns.Add("tam", acha_idioma("Tamanho"))
        GridView2.Columns("tooltip").Width = 400
        GridView2.Width = TabControl1.Width - 50
        GridView2.ScrollBars = ScrollBars.Horizontal

        Dim chk2 As New DataGridViewCheckBoxColumn()
        With chk2
            .HeaderText = acha_idioma("Não mostrar total Geral")
            .Name = "gtotal"
        End With
        GridView2.Columns.Add(chk2)

        Dim chk7 As New DataGridViewLinkColumn()
        With chk7
            .HeaderText = acha_idioma("Formatar condicional")
            .Name = "formatar"
        End With
        GridView2.Columns.Insert(GridView2.Columns.Count, chk7)
        ' Set once the column is in its grid: Mono's DataGridViewLinkColumn throws on them before.
        chk7.Text = "Abrir"
        chk7.UseColumnTextForLinkValue = True

        ' Position 0 is "formula", 1 "nomevisivel" and 2 the "decimaiss" combo, in the order they
        ' were added to GridView2.
        GridView2.Columns(0).Width = 550
        GridView2.Columns(1).Width = 100
        GridView2.Columns(2).Width = 150

        Dim c As New DataGridViewComboBoxColumn()
        With c
            .HeaderText = acha_idioma("Tipo")
            .Name = "tipo"
            ' Shows two of the four types at a time. Other handlers compare against these literal
            ' strings ("Valor", "Data"), so renaming an item changes their behaviour.
            .MaxDropDownItems = 2
            .Items.Add("Texto")
            .Items.Add("Valor")
            .Items.Add("ValorLinha")
            .Items.Add("Data")
        End With


        GridView1.Columns.Add(c)

        Dim d As New DataGridViewComboBoxColumn()
        With d
            .HeaderText = acha_idioma("Decimais")
            .Name = "decimais"
            .MaxDropDownItems = 6
            .Items.Add("")
            .Items.Add("0")
            .Items.Add("2")
            .Items.Add("3")
            .Items.Add("4")
            .Items.Add(acha_idioma("Original"))
            .Items.Add(acha_idioma("Monetario"))
            .Items.Add(acha_idioma("Horario(seg)"))
            .Items.Add(acha_idioma("Percentual"))
            .Items.Add(acha_idioma("Percentual s/Sub-Total"))
            .Items.Add(acha_idioma("Customizado"))
            .Items.Add(acha_idioma("KPI:Cilindro"))
            .Items.Add(acha_idioma("KPI:Faces"))
            .Items.Add(acha_idioma("KPI:Gauge"))
            .Items.Add(acha_idioma("KPI:Sinais"))
            .Items.Add(acha_idioma("KPI:Figuras"))
            .Items.Add(acha_idioma("KPI:Termometro"))
            .Items.Add(acha_idioma("KPI:Luzes"))
            .Items.Add(acha_idioma("KPI:Cilindro Reverso"))
            .Items.Add(acha_idioma("KPI:Gauge Reverso"))
            .Items.Add(acha_idioma("KPI:Termometro Reverso"))
            .Items.Add(acha_idioma("KPI:Seta Padrão"))
            .Items.Add(acha_idioma("KPI:Seta Status"))
            .Items.Add(acha_idioma("KPI:Seta Variante"))
            .Items.Add(acha_idioma("KPI:Seta Status Reverso"))
        End With
        GridView1.Columns.Add(d)

        Dim b As New DataGridViewCheckBoxColumn()
        With b
            .HeaderText = acha_idioma("Invisivel")
            .Name = "invisivel"
        End With
        GridView1.Columns.Add(b)


        GridView1.Columns.Add("width", acha_idioma("Tamanho Campo(opcional)"))
        ' At this point position 5 is "width" and position 3 is the "decimais" combo.
        GridView1.Columns(5).Width = 120
        GridView1.Columns(3).Width = 150


        Dim chkvt As New DataGridViewCheckBoxColumn()
        With chkvt
            .HeaderText = acha_idioma("Distinct")
            .Name = "vtotais"
        End With
        GridView1.Columns.Add(chkvt)

        Dim chkvm As New DataGridViewCheckBoxColumn()
        With chkvm
            .HeaderText = acha_idioma("Media")
            .Name = "vmedia"
        End With
        GridView1.Columns.Add(chkvm)

        Dim chkvmx As New DataGridViewCheckBoxColumn()
        With chkvmx
            .HeaderText = acha_idioma("Maximo")
            .Name = "vvmax"
        End With
        GridView1.Columns.Add(chkvmx)

        Dim chkvmn As New DataGridViewCheckBoxColumn()
        With chkvmn
            .HeaderText = acha_idioma("Minimo")
            .Name = "vvmin"
        End With
        GridView1.Columns.Add(chkvmn)

        Dim chkvc As New DataGridViewCheckBoxColumn()
        With chkvc
            .HeaderText = acha_idioma("Count")
            .Name = "vvcount"
        End With
        GridView1.Columns.Add(chkvc)

        ' Positions follow the add order: 4 "invisivel", 6 "vtotais", 7 "vmedia", 8 "vvmax", 10
        ' "vvcount".
        GridView1.Columns(4).Width = 60
        GridView1.Columns(6).Width = 50
        GridView1.Columns(7).Width = 50
        GridView1.Columns(8).Width = 60
        GridView1.Columns(10).Width = 50

        Dim chk6 As New DataGridViewLinkColumn()
        With chk6
            .HeaderText = acha_idioma("Formatar condicional")
            .Name = "formatar"
        End With
        ' Inserting at Count appends, putting "formatar" at position 11 and "expandir" at 12.
        ' GridView1_CellContentClick relies on exactly these two positions.
        GridView1.Columns.Insert(GridView1.Columns.Count, chk6)
        chk6.Text = acha_idioma("Abrir")
        chk6.UseColumnTextForLinkValue = True

        Dim chk8 As New DataGridViewLinkColumn()
        With chk8
            .HeaderText = acha_idioma("Expandir data")
            .Name = "expandir"
        End With
        GridView1.Columns.Insert(GridView1.Columns.Count, chk8)
        chk8.Text = acha_idioma("Opções Data")
        chk8.UseColumnTextForLinkValue = True


        GridView1.Columns.Add("tooltip", acha_idioma("Tooltip"))
        ' Count - 1 is the "tooltip" column just added, at position 13.
        GridView1.Columns(GridView1.Columns.Count() - 1).Width = 400

        Dim chk3 As New DataGridViewCheckBoxColumn()
        With chk3
            .HeaderText = acha_idioma("Não mostrar total Geral")
            .Name = "gtotal"
        End With
        GridView1.Columns.Add(chk3)

        Dim chkb As New DataGridViewCheckBoxColumn()
        With chkb
            .HeaderText = acha_idioma("Bloquear campo")
            .Name = "bloq"
        End With
        GridView1.Columns.Add(chkb)

        GridView1.Columns.Add("wrap", acha_idioma("Quebrar em N linhas"))

        Dim chk17 As New DataGridViewCheckBoxColumn()
        With chk17
            .HeaderText = acha_idioma("Acumular Total")
            .Name = "runn"
        End With
        GridView1.Columns.Add(chk17)

        Dim chk18 As New DataGridViewCheckBoxColumn()
        With chk18
            .HeaderText = acha_idioma("Esconder coluna")
            .Name = "showv"
        End With
        GridView1.Columns.Add(chk18)

        ' .NET raises a width below MinimumWidth to it; Mono throws, so the minimum is given here.
        GridView1.Columns(9).Width = Math.Max(0, GridView1.Columns(9).MinimumWidth)

        ' Set last, after every column exists. AllowUserToResizeColumns being False keeps these
        ' widths fixed for the user.
        GridView1.Columns(1).Width = 200
        GridView1.Columns(0).Width = 150
        GridView1.AllowUserToResizeColumns = False
        GridView1.AllowUserToResizeRows = False
    End Sub


    Private Sub SimpleButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        rodaq()
    End Sub
    ''' <summary>
    ''' MemoEdit1 takes precedence whenever it holds any non-blank text; otherwise the query in
    ''' TextBox1 is used.
    ''' </summary>
    Public Sub rodaq()
        Dim sql As String = ""
        If Trim(MemoEdit1.Text) <> "" Then
            sql = MemoEdit1.Text
        Else
            sql = TextBox1.Text
        End If
        ' The text passes through nform.repq and then nform.repc before roda_query runs it with
        ' False.
        roda_query(nform.repc(nform.repq(sql), "", Nothing, Nothing), False)

    End Sub
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        rodaq()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The pattern put in FileName acts as the initial filter for the image choice.
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim filen As String = Open1.SafeFileName

            ' On a name clash inside pastaprojeto, "_1" is inserted before the first dot.
            ' "logo.png" becomes "logo_1.png", and "a.b.png" becomes "a_1.b.png".
            If File.Exists(pastaprojeto & "\" & Open1.SafeFileName) Then

                Dim i As Integer = InStr(Open1.SafeFileName, ".")
                If i > 0 Then
                    filen = Mid(Open1.SafeFileName, 1, i - 1) & "_1." & Mid(Open1.SafeFileName, i + 1)
                End If

            End If
            Try
                ' A failed copy is reported, and the INI entry below is not written.
                File.Copy(Open1.FileName, pastaprojeto & "\" & filen, True)
            Catch ex As Exception
                Throw
            End Try
            ' Records the copied image's full path under the "imagem" key of the vgauge section.
            INI.INIWrite(vPath, vgauge, "imagem", pastaprojeto & "\" & filen, False)

        Catch ex As Exception
            ' Shows the message of any failure, including a rethrown copy error.
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub
    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub
    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' Only on Yes are the template XML, the audit entry and the layout section touched, in
        ' that order.
        If MessageBox.Show(Form.ActiveForm, "Tem certeza que deseja excluir o BI " & vgauge & " ?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            File.Delete(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")
            grava_auditoria(projeto, vgauge, nform.login, "BI excluido")
            ' Removes only this BI's section (vgauge) from the layout.ini of the current tabpag.
            INI.INIDeleteSec(pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\layout.ini", vgauge)
            status.Text = "BI excluido."
            ' Sets nform.indelete and then hides the form rather than closing it.
            nform.indelete = True
            Me.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Only prepares and shows Open1. Its result is ignored because the actual work happens in
    ''' Open1_FileOk, which fires only when a file is confirmed.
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

    ''' <summary>
    ''' The status line tells the user the first line must hold comma-separated column names, which
    ''' matches the HDR=Yes;FMT=Delimited settings built in Open1_FileOk.
    ''' </summary>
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

        nform.qaparencia()

    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' The form closes only when salvar reports success; a failed validation keeps it open.
        If salvar() Then
            Me.Close()
        End If
    End Sub
    Public Function salvar() As Boolean
        salvar = True
        ' Only TextBox1 is checked for "--", so text in MemoEdit1 is not.
        If TextBox1.Text.Contains("--") Then
            MsgBox("Comentários não permitidos!")
            TextBox1.Focus()
            salvar = False
            Exit Function
        End If
        ' EndEdit commits a checkbox or combo still being edited, so the loop below reads the
        ' user's latest choice.
        GridView1.EndEdit()
        Dim arquivotxt As String = pastaprojeto & "\TXTs\asdata_" & projeto & ".txt"
        ' Each "Valor" row may have at most one totalizer ticked. Ticking Media and Maximo gives c
        ' = 2 and blocks the save; rows of other types are not counted.
        For i As Integer = 0 To GridView1.Rows.Count - 1
            If GridView1.Rows(i).Cells("tipo").Value = "Valor" Then
                Dim c As Integer = 0
                If GridView1.Rows(i).Cells("vtotais").Value = "True" Then c += 1
                If GridView1.Rows(i).Cells("vmedia").Value = "True" Then c += 1
                If GridView1.Rows(i).Cells("vvmax").Value = "True" Then c += 1
                If GridView1.Rows(i).Cells("vvmin").Value = "True" Then c += 1
                If GridView1.Rows(i).Cells("vvcount").Value = "True" Then c += 1
                If c > 1 Then
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Atenção, na linha: ") & GridView1.Rows(i).Cells(0).Value & acha_idioma(", selecione apenas um tipo de totalizador. Em campos de CONTEUDO, pode ser selecionado mais de um!"), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    salvar = False
                    Exit Function
                End If
            End If
        Next i

        ' Reached only when every row passed. The final result is whatever salva_chart returns.
        salvar = salva_chart()

    End Function

    Private Sub CorFundoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' qfonte runs only when nform.qaparenciaf returns True.
        If nform.qaparenciaf() Then
            qfonte()
        End If
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' As with the background colour, qfonte runs only when nform.qaparencial returns True.
        If nform.qaparencial() Then qfonte()
    End Sub

End Class
