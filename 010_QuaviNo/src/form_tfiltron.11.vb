' Drives a filter dialog. It restores saved filter choices from the INI file at sPath and keeps a
' snapshot so a cancel can put the controls back. It stacks the visible filter rows and sizes the
' form to fit, and it builds free filters from a data source's columns. salva_original has to run
' before ToolStripMenuItem1_Click, because the cancel restores whatever the listbox1s to
' listbox3js fields hold. Choosing a source in ComboBox2 resolves its connection through
' conexao_fonte and fills ComboBox3 with the allowed columns. Button1 writes each free filter into
' ListBox4 as one pipe-separated line, and ListBox4_SelectedIndexChanged parses that line back
' into the editors.
Imports DevExpress.Utils
Imports Newtonsoft.Json
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills each visible filter control from section projeto, then copies the listbox3 editors'
    ''' values into the vtfiltro globals and calls monta_status. Each key is the control name, an
    ''' underscore and a suffix. When identidade is sim the suffix is form1.xlogin, so every login
    ''' keeps its own choices (listbox3a_ followed by the login); otherwise the key ends at the
    ''' underscore.
    ''' </summary>
    Sub le_filtros()
        Dim vlong As String
        Dim vari1 As String
        Dim vari2 As String
        vlong = ""
        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            vlong = form1.xlogin
        End If
        If listbox3.Visible Then
            listbox3.EditValue = INIRead(sPath, projeto, "listbox3_" & vlong)
            listbox3.Text = listbox3.EditValue
        End If
        If listbox3a.Visible Then
            listbox3a.EditValue = INIRead(sPath, projeto, "listbox3a_" & vlong)
            listbox3a.Text = listbox3a.EditValue
        End If
        If listbox3b.Visible Then
            listbox3b.EditValue = INIRead(sPath, projeto, "listbox3b_" & vlong)
            listbox3b.Text = listbox3b.EditValue
        End If
        If listbox3c.Visible Then
            listbox3c.EditValue = INIRead(sPath, projeto, "listbox3c_" & vlong)
            listbox3c.Text = listbox3c.EditValue
        End If
        If listbox3d.Visible Then
            listbox3d.EditValue = INIRead(sPath, projeto, "listbox3d_" & vlong)
            listbox3d.Text = listbox3d.EditValue
        End If

        If listbox3e.Visible Then
            listbox3e.EditValue = INIRead(sPath, projeto, "listbox3e_" & vlong)
            listbox3e.Text = listbox3e.EditValue
        End If
        If listbox3f.Visible Then
            listbox3f.EditValue = INIRead(sPath, projeto, "listbox3f_" & vlong)
            listbox3f.Text = listbox3f.EditValue
        End If

        If listbox3i.Visible Then listbox3i.EditValue = INIRead(sPath, projeto, "listbox3i_" & vlong) : listbox3i.Text = listbox3i.EditValue
        If listbox3j.Visible Then listbox3j.EditValue = INIRead(sPath, projeto, "listbox3j_" & vlong) : listbox3j.Text = listbox3j.EditValue

        If ListBox1.Visible Then ListBox1.Text = INIRead(sPath, projeto, "listbox1_" & vlong)
        If ListBox2.Visible Then ListBox2.Text = INIRead(sPath, projeto, "listbox2_" & vlong)

        If pick1.Visible Then
            vari1 = INIRead(sPath, projeto, "pick1_" & vlong)
            ' A stored value that is not a valid date is skipped, so the picker keeps its current
            ' date.
            If IsDate(vari1) Then pick1.Value = vari1
        End If
        If pick2.Visible Then
            vari2 = INIRead(sPath, projeto, "pick2_" & vlong)
            If IsDate(vari2) Then pick2.Value = vari2
        End If
        ' These copies read every editor, visible or not, so a hidden filter passes on whatever
        ' value it already holds.
        vtfiltro = listbox3.EditValue
        vtfiltroa = listbox3a.EditValue
        vtfiltrob = listbox3b.EditValue
        vtfiltroc = listbox3c.EditValue
        vtfiltrod = listbox3d.EditValue

        vtfiltroe = listbox3e.EditValue
        vtfiltrof = listbox3f.EditValue

        vtfiltroi = listbox3i.EditValue
        vtfiltroj = listbox3j.EditValue

        Dim text1 As String = INIRead(sPath, projeto, "textbox1_" & vlong)
        ' An empty stored text leaves the box as it is instead of clearing it.
        If text1 <> "" Then
            TextBox1.Text = text1
        End If
        Dim text2 As String = INIRead(sPath, projeto, "textbox2_" & vlong)
        If text2 <> "" Then
            TextBox2.Text = text2
        End If

        monta_status()
    End Sub

    ''' <summary>
    ''' Cancel: puts back the values salva_original captured. emcancela stays True for the whole
    ''' restore and is cleared before the form closes.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        emcancela = True
        ListBox1.Text = listbox1s
        ListBox2.Text = listbox2s
        pick1.Text = pick1s
        pick2.Text = pick2s

        listbox3.EditValue = listbox3s
        listbox3a.EditValue = listbox3as
        listbox3b.EditValue = listbox3bs
        listbox3c.EditValue = listbox3cs

        listbox3d.EditValue = listbox3ds
        listbox3e.EditValue = listbox3es
        listbox3f.EditValue = listbox3fs

        listbox3i.EditValue = listbox3is
        listbox3j.EditValue = listbox3js

        emcancela = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Snapshot of every filter control, taken so ToolStripMenuItem1_Click can undo edits; the date
    ''' pickers are kept as their text.
    ''' </summary>
    Sub salva_original()
        listbox1s = ListBox1.Text
        listbox2s = ListBox2.Text
        pick1s = pick1.Text
        pick2s = pick2.Text
        listbox3s = listbox3.EditValue
        listbox3as = listbox3a.EditValue
        listbox3bs = listbox3b.EditValue
        listbox3cs = listbox3c.EditValue

        listbox3ds = listbox3d.EditValue
        listbox3es = listbox3e.EditValue
        listbox3fs = listbox3f.EditValue

        listbox3is = listbox3i.EditValue
        listbox3js = listbox3j.EditValue
    End Sub

    ''' <summary>
    ''' Stacks the visible filter rows from the top in a fixed order and sizes Panel1 and the form,
    ''' keeping the results in wult and wpult. wltf collects the indices of the visible rows, and
    ''' locais gives the editor top (column 0) and label top (column 1) for each slot. onde counts
    ''' the slots taken. Example: with only tfiltro and tfiltrob visible, wltf is 0,2. listbox3 goes
    ''' to slot 0 (top 18, label 0) and listbox3b to slot 1 (top 58, label 43), and ultf ends at 1.
    ''' </summary>
    Sub acerta_local()
        Dim locais(,) As String = New String(9, 2) {}
        locais(0, 0) = "18" : locais(0, 1) = "0" 'tfiltro
        locais(1, 0) = "58" : locais(1, 1) = "43" 'tfiltroa
        locais(2, 0) = "93" : locais(2, 1) = "80" 'tfiltrob
        locais(3, 0) = "130" : locais(3, 1) = "117" 'tfiltroc
        locais(4, 0) = "167" : locais(4, 1) = "154" 'tfiltrod
        locais(5, 0) = "204" : locais(5, 1) = "191" 'tfiltroe
        locais(6, 0) = "241" : locais(6, 1) = "228" 'tfiltrof
        locais(7, 0) = "278" : locais(7, 1) = "265" 'tfiltroi
        locais(8, 0) = "315" : locais(8, 1) = "302" 'tfiltroj
        Dim onde As Integer
        Dim j As Integer
        Dim wltf As String = ""
        ' i ends non-zero only if some row is visible, and that decides below between the computed
        ' height and the fixed 200.
        Dim i As Integer = 0
        ' ultf is provisional here: the loop overwrites it with the last slot it fills, and the
        ' Else branch sets 9 when all rows show.
        ultf = 1
        If tfiltro.Visible Then
            wltf = "0"
            i = 1
        End If
        If tfiltroa.Visible Then
            wltf = wltf & ",1"
            i = 2
        Else
            ultf = 2
        End If
        If tfiltrob.Visible Then wltf = wltf & ",2" : i = 3 Else ultf = 3
        If tfiltroc.Visible Then wltf = wltf & ",3" : i = 4 Else ultf = 4

        If tfiltrod.Visible Then wltf = wltf & ",4" : i = 5 Else ultf = 5
        If tfiltroe.Visible Then wltf = wltf & ",5" : i = 6 Else ultf = 6

        If tfiltrof.Visible Then wltf = wltf & ",6" : i = 7 Else ultf = 7
        ' Rows 7 and 8 count as visible when either their label or their list editor shows,
        ' because the text box and the list editor share one slot.
        If Label3.Visible Or listbox3i.Visible Then wltf = wltf & ",7" : i = 8 Else ultf = 8
        If Label4.Visible Or listbox3j.Visible Then wltf = wltf & ",8" : i = 9 Else ultf = 9

        onde = 0
        ' With no row visible, Split of the empty wltf gives a single empty entry; the loop skips
        ' it and i = 0 handles the height.
        Dim campos() As String = Split(wltf.TrimStart(","c), ",")

        ' With all nine rows visible, no row is moved and ultf becomes 9.
        If campos.Length < 9 Then

            For j = 0 To campos.Length - 1
                ' When tfiltro is hidden, wltf starts with a comma, which is trimmed before Split,
                ' so no empty entry takes a display row.
                If Trim(campos(j)) <> "" Then
                    Select Case Trim(campos(j))
                        Case 0
                            ' Rows 0 to 5 move only when their top differs, while rows 6 to 8 are
                            ' assigned every time; the string table values convert to integers
                            ' here.
                            If listbox3.Top <> locais(onde, 0) Then
                                listbox3.Top = locais(onde, 0)
                                tfiltro.Top = locais(onde, 1)
                            End If
                        Case 1
                            If listbox3a.Top <> locais(onde, 0) Then
                                listbox3a.Top = locais(onde, 0)
                                tfiltroa.Top = locais(onde, 1)
                            End If
                        Case 2
                            If listbox3b.Top <> locais(onde, 0) Then
                                listbox3b.Top = locais(onde, 0)
                                tfiltrob.Top = locais(onde, 1)
                            End If
                        Case 3
                            If listbox3c.Top <> locais(onde, 0) Then
                                listbox3c.Top = locais(onde, 0)
                                tfiltroc.Top = locais(onde, 1)
                            End If
                        Case 4
                            If listbox3d.Top <> locais(onde, 0) Then
                                listbox3d.Top = locais(onde, 0)
                                tfiltrod.Top = locais(onde, 1)
                            End If
                        Case 5
                            If listbox3e.Top <> locais(onde, 0) Then
                                listbox3e.Top = locais(onde, 0)
                                tfiltroe.Top = locais(onde, 1)
                            End If
                        Case 6
                            listbox3f.Top = locais(onde, 0)
                            tfiltrof.Top = locais(onde, 1)
                        Case 7
                            ' The free-text box with Label3 and listbox3i with tfiltroi take the
                            ' same slot.
                            TextBox1.Top = locais(onde, 0)
                            Label3.Top = locais(onde, 1)
                            listbox3i.Top = locais(onde, 0)
                            tfiltroi.Top = locais(onde, 1)

                        Case 8
                            TextBox2.Top = locais(onde, 0)
                            Label4.Top = locais(onde, 1)
                            listbox3j.Top = locais(onde, 0)
                            tfiltroj.Top = locais(onde, 1)

                    End Select
                    ' ultf keeps the index of the slot just filled, so after the loop it is the
                    ' last slot used.
                    ultf = onde : onde = onde + 1
                End If
            Next j
        Else
            ultf = 9
        End If
        Dim xw As Integer = 0
        ' The height grows by 40 per row from 140 for one row, so 2 rows give 180 and 9 give 460.
        ' Panel1 gets 20 more and is never under 200.
        Select Case campos.Length
            Case 9
                xw = 460
            Case 8
                xw = 420
            Case 7
                xw = 380
            Case 6
                xw = 340
            Case 5
                xw = 300
            Case 4
                xw = 260
            Case 3
                xw = 220
            Case 2
                xw = 180
            Case 1
                xw = 140
        End Select
        If i > 0 Then
            Panel1.Height = xw + 20
        Else
            Panel1.Height = 200
        End If
        If Panel1.Height < 200 Then Panel1.Height = 200

        Me.Height = Panel1.Height + 10
        ' The form stays at least 400 tall while Panel2 shows.
        If Me.Height < 400 And Panel2.Visible Then Me.Height = 400

        ' Without temfiltro the computed sizes are dropped in favour of the fixed 200 and 250.
        If Not temfiltro Then
            Panel1.Height = 200
            Me.Height = 250
        End If
        wult = Me.Height
        wpult = Panel1.Height
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Nothing happens when no line is selected.
        If ListBox4.SelectedIndex >= 0 Then ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Adds a free filter line to ListBox4 in the form source | field | 'values' | ComboBox4 |
    ''' CheckBox1 state. In edit mode the selected line is removed first and the new one is
    ''' appended, so an edited filter moves to the bottom.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If Trim(ComboBox2.Text) = "" Or Trim(ComboBox3.Text) = "" Or Trim(Checked1.EditValue) = "" Then
            MsgBox("Selecione os 3 campos para criar o filtro livre..")
            Exit Sub
        End If

        If Button1.Text = "Alterar Filtro" AndAlso ListBox4.SelectedIndex >= 0 Then
            ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
            Button1.Text = "Adicionar Filtro"
            ListBox4.SelectedIndex = -1
        End If

        Dim naspas As String = ""

        Dim xtodas As Object()

        ' Checked1.EditValue is a comma-separated list of the checked items; a null value becomes
        ' an empty string.
        xtodas = Split(snull(Checked1.EditValue, ""), ",")

        Dim qtitens = Checked1.Properties.Items.Count

        If qtitens = xtodas.Count And qtitens > 0 Then

            naspas = "Todos"

        Else

            For i As Integer = 0 To UBound(xtodas)
                ' The Else binds to the inner If. After the first value, items are joined with
                ' quote-comma-quote, or with a plain comma when CheckBox1 is checked. Example: A
                ' and B checked with CheckBox1 off gives A','B, which the outer quotes below turn
                ' into 'A','B'.
                If Trim(naspas) <> "" Then If Not CheckBox1.Checked Then naspas = naspas & "','" Else naspas = naspas & ","
                naspas = naspas & Trim(xtodas(i))
            Next

        End If

        ListBox4.Items.Add(ComboBox2.Text & " | " & ComboBox3.Text & " | '" & naspas & "' | " & ComboBox4.Text & " | " & CheckBox1.Checked)

    End Sub

    ''' <summary>
    ''' The connection string and type of source cc, as the field lists read them. Precedence
    ''' runs from the project or per-source entry, then the _conexao file when dconexao is set,
    ''' then the general file when conexgeral is "True".
    ''' </summary>
    Private Sub conexao_fonte(cc As String, ByRef tstringODBC As String, ByRef wtipo As String)
        ' The last four characters of sPath are dropped before _conexao.ini is appended, so
        ' C:\p\proj.ini becomes C:\p\proj_conexao.ini.
        Dim spath2 As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
        Dim xconexao As String = INIRead(sPath, projeto, cc & "_nomeconexao")

        ' The project connection is read in plain text under projeto, while a named source has its
        ' own section cc with values passed through decifrar.
        If xconexao = "Conexão do Projeto" Then
            tstringODBC = INIRead(sPath, projeto, "stringODBC")
            wtipo = acha_conexao(xconexao)
            If dconexao Then
                tstringODBC = INIRead(spath2, projeto, "stringODBC")
                wtipo = acha_conexao(xconexao)
            End If
        Else
            tstringODBC = decifrar(INIRead(sPath, cc, "nome_stringODBC", String.Empty, False, False))
            wtipo = decifrar(INIRead(sPath, cc, "tipo_stringODBC", String.Empty, False, False))
            If dconexao Then
                tstringODBC = decifrar(INIRead(spath2, cc, "nome_stringODBC", String.Empty, False, False))
                ' In the _conexao override for a named source, only the string comes from that
                ' file; the type comes from acha_conexao of the connection name.
                wtipo = acha_conexao(xconexao)
            End If
        End If

        ' The general file at spathg overrides both branches when conexgeral is True.
        If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
            tstringODBC = decifrar(INIRead(spathg, cc, "nome_stringODBC", String.Empty, False, False))
            wtipo = decifrar(INIRead(spathg, cc, "tipo_stringODBC", String.Empty, False, False))
        End If
    End Sub

    ''' <summary>
    ''' Loads the column names of the source chosen in ComboBox2 into ComboBox3, behind a wait
    ''' dialog that the Finally block always closes.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Trim(ComboBox2.Text) = "" Then Exit Sub
        Dim xw As DevExpress.Utils.WaitDialogForm = New DevExpress.Utils.WaitDialogForm("", "Aguarde, processando campos....")
        xw.Show()
        Try
            Dim xc, cc, xtipoconex As String

            cc = ComboBox2.Text

            Dim tstringODBC, wtipo As String
            ' An empty result falls back to connstring().
            conexao_fonte(cc, tstringODBC, wtipo)

            If Trim(tstringODBC) = "" Then
                tstringODBC = connstring()
            End If
            xtipoconex = wtipo

            Dim x_tipo_conex As String = acha_tipoc(xtipoconex)

            ' Every occurrence of path in the connection string is replaced by the result of
            ' pparceiro for pastaprojeto.
            tstringODBC = Replace(tstringODBC, "path", pparceiro(pastaprojeto, ""))

            Dim sarquivo As String = pastaprojeto & "\datasources\" & projeto & "\" & cc & ".memo"

            Dim sql_opcional As String = ""
            ' The optional query lives in datasources\projeto\source.memo under pastaprojeto. Its
            ' lines are joined with spaces so it runs as one line, and a missing file leaves the
            ' query empty.
            If System.IO.File.Exists(sarquivo) Then

                Dim objReader As New System.IO.StreamReader(sarquivo)
                Do While objReader.Peek() <> -1
                    sql_opcional = sql_opcional & " " & objReader.ReadLine()
                Loop
                objReader.Close()

            End If
            sql_opcional = Trim(Replace(Replace(sql_opcional, vbLf, ""), vbCr, ""))


            ' The query passes through form1.repq and then form1.repc before it runs.
            sql_opcional = form1.repc(form1.repq(sql_opcional), "", Nothing, Nothing)

            ' A throwaway TextBox carries the query because ExecutaSQLDataTable takes one. Being
            ' local, it hides the form's TextBox1 inside this handler, so the filter text box is
            ' not touched.
            Dim TextBox1 As New TextBox

            TextBox1.Text = sql_opcional
            Dim tb2 As DataTable = form1.ExecutaSQLDataTable(TextBox1, tstringODBC, x_tipo_conex, False, "")

            ComboBox3.Items.Clear()

            xc = INIRead(sPath, cc, "camposautorizados")

            Dim campos() As String = Split(xc, ",")

            ' In desenv mode every column is listed. Otherwise, if camposautorizados is set, only
            ' the trimmed names it lists are shown; if it is empty, every column is.
            For i As Integer = 0 To tb2.Columns.Count - 1
                Dim podeinserir As Boolean = True
                If Trim(xc) <> "" And modo <> "desenv" Then podeinserir = False
                If modo <> "desenv" Then
                    For ii As Integer = 0 To UBound(campos)
                        If Trim(campos(ii)) = Trim(tb2.Columns(i).ColumnName) Then
                            podeinserir = True
                            Exit For
                        End If
                    Next
                End If
                If podeinserir Then ComboBox3.Items.Add(tb2.Columns(i).ColumnName)
            Next
        Catch ex As Exception
            ' Any failure, such as a bad connection or query, shows the message and leaves
            ' ComboBox3 empty.
            MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) + ex.Message)
            ComboBox3.Items.Clear()
        Finally
            xw.Close()
        End Try
    End Sub

    Private Sub Checked1_EditValueChanged(sender As Object, e As EventArgs) Handles Checked1.EditValueChanged
        ' Any change to the checked values enables adding a filter.
        Button1.Enabled = True
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        Button2.Enabled = True
        If ListBox4.SelectedItem IsNot Nothing Then
            Dim selectedItemText As String = CStr(ListBox4.SelectedItem)
            Dim linha As String() = Split(selectedItemText, "|")
            ComboBox2.Text = Trim(linha(0))
            ComboBox3.Text = Trim(linha(1))
            Checked1.Text = Replace(Mid(Trim(linha(2)), 2, Len(Trim(linha(2))) - 2), "','", ",")
            ComboBox4.Text = Trim(linha(3))
            Button1.Text = "Alterar Filtro"
        End If
    End Sub

End Class
