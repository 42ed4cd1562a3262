' Lets the user link the datasource named in Label2 to other datasources and keeps those links in
' the INI file at sPath, in the projeto section, under keys that begin with Label2.Text. Load
' fills ComboBox3 with every datasource name found in that file and restores ListBox5 from saved
' keys. Picking a datasource in ComboBox3 runs its stored query, lists the result's column names
' in ListBox1 and ListBox2, and reselects saved fields. Two menu groups then save or delete
' ListBox5, either as the _linkdashb join entry with optional field keys or as the _vindashb
' entry.
Imports System.IO
Imports System.Text

Public Class Form_dashblinke
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checkbox shows or hides the field lists, and SalvarToolStripMenuItem2 reads its state to
    ''' decide whether the field keys are written at all.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Label7.Visible = True
            Label1.Visible = True
            ListBox1.Visible = True
            ListBox2.Visible = True
        Else
            Label7.Visible = False
            Label1.Visible = False
            ListBox1.Visible = False
            ListBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' There is no duplicate check, so adding the same datasource twice puts it twice into the
    ''' saved comma list.
    ''' </summary>
    Private Sub AdicionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarToolStripMenuItem.Click
        If ComboBox3.SelectedItem IsNot Nothing Then ListBox5.Items.Add(ComboBox3.SelectedItem)
    End Sub

    ''' <summary>
    ''' Deletes all five join keys but leaves _vindashb in place, so Load can refill ListBox5 from
    ''' that key on the next opening.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        ListBox5.Items.Clear()
        INI.INIDelete(sPath, projeto, Label2.Text & "_linkdashb")
        INI.INIDelete(sPath, projeto, Label2.Text & "_link")
        INI.INIDelete(sPath, projeto, Label2.Text & "_linklink")
        INI.INIDelete(sPath, projeto, Label2.Text & "_linkcampos")
        INI.INIDelete(sPath, projeto, Label2.Text & "_iguais")
        MsgBox("União entre datasources removida!")
    End Sub

    ''' <summary>
    ''' Joins ListBox5 items with commas, so items A and B give "A,B". An empty list writes an empty
    ''' value rather than deleting the key.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem2.Click
        Dim ss As String = ""

        For I = 0 To ListBox5.Items.Count - 1
            If Trim(ss) <> "" Then ss = ss & ","
            ss = ss & ListBox5.Items(I)
        Next
        INI.INIWrite(sPath, projeto, Label2.Text & "_linkdashb", ss, False)

        ' When unchecked, none of the four keys below is written, so values saved earlier stay in
        ' the file.
        If CheckBox1.Checked = True Then
            Dim s2 As String = ""

            ' The ListBox2 selections go to _linkcampos and the ListBox1 selections go to
            ' _linklink. ComboBox3_SelectedIndexChanged reads them back in the same pairing.
            For I = 0 To ListBox2.SelectedItems.Count - 1
                If Trim(s2) <> "" Then s2 = s2 & ","
                s2 = s2 & ListBox2.SelectedItems(I)
            Next

            Dim s3 As String = ""

            For I = 0 To ListBox1.SelectedItems.Count - 1
                If Trim(s3) <> "" Then s3 = s3 & ","
                s3 = s3 & ListBox1.SelectedItems(I)
            Next

            INI.INIWrite(sPath, projeto, Label2.Text & "_link", ComboBox3.Text, False)
            INI.INIWrite(sPath, projeto, Label2.Text & "_linklink", s3, False)
            INI.INIWrite(sPath, projeto, Label2.Text & "_linkcampos", s2, False)
            ' The Boolean is written as its string form "True", which Load converts back to a
            ' Boolean.
            INI.INIWrite(sPath, projeto, Label2.Text & "_iguais", CheckBox1.Checked, False)
        End If

        MsgBox("Datasources unidos entre: " & Label2.Text & " e " & ss)
    End Sub

    Private Sub Form_dashblinke_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Unir Datasources"
        ComboBox3.Items.Clear()


        ' Every line that contains "nomedatasource" anywhere is taken as a datasource entry. Its
        ' trimmed text after the first "=" becomes a combo item, so "nomedatasource= Vendas" adds
        ' "Vendas".
        Dim sr As New StreamReader(sPath, Encoding.Default)
        Dim ultimalinha As String = ""

        While sr.Peek <> -1

            Dim line As String
            line = sr.ReadLine
            Dim req As Integer
            If InStr(line, "nomedatasource") > 0 Then
                req = InStr(line, "=")
                If req >= 1 Then
                    Dim nomeds As String = Trim(Mid(line, req + 1))
                    ComboBox3.Items.Add(nomeds)
                End If

            End If
            ultimalinha = line
        End While

        sr.Close()
        ' If the restored text matches an item, WinForms selects that item, which raises
        ' ComboBox3_SelectedIndexChanged and loads the column lists during Load.
        ComboBox3.Text = INI.INIRead(sPath, projeto, Label2.Text & "_link")
        ' A missing key falls back to the string "False", which converts to an unchecked box.
        CheckBox1.Checked = INI.INIRead(sPath, projeto, Label2.Text & "_iguais", "False", False, False)

        Dim s1 As String = INI.INIRead(sPath, projeto, Label2.Text & "_linkdashb")

        ' The list is filled from _linkdashb, or from the _vindashb key when _linkdashb is empty;
        ' blank entries are dropped.
        If Trim(s1) = "" Then
            s1 = INI.INIRead(sPath, projeto, Label2.Text & "_vindashb")
        End If
            Dim sS() As String
            sS = Split(s1, ",")
            Dim cont As Integer
            ListBox5.Items.Clear()

            ' Splitting an empty string yields a single empty element, which the blank check
            ' skips, so ListBox5 stays empty.
            For cont = 0 To UBound(sS)
                If Trim(sS(cont)) <> "" Then
                    ListBox5.Items.Add(Trim(sS(cont)))
                End If
            Next

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Trim(ComboBox3.Text) <> "" Then

            Try

                Dim datasource As String
                datasource = ComboBox3.Text
                ' Drops the last four characters of sPath, the extension, to build the sibling
                ' connection file, so "proj.ini" becomes "proj_conexao.ini".
                Dim sPathConexao As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                Dim stipo As String = ""
                Dim sconexao As String = ""
                Dim ss1 As String
                ss1 = decifrar(INI.INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))
                ' The project-wide connection is read from the stringODBC key. Any other name is
                ' used as an INI section holding its own connection string and type.
                If ss1 = "Conexão do Projeto" Then
                    sconexao = INI.INIRead(sPath, projeto, "stringODBC")
                    stipo = acha_conexao("")
                    ' When dconexao is set, the same values are taken from the _conexao file
                    ' instead of sPath.
                    If dconexao = True Then
                        sconexao = INI.INIRead(sPathConexao, projeto, "stringODBC")
                        stipo = acha_conexao("")
                    End If
                Else
                    sconexao = decifrar(INI.INIRead(sPath, ss1, "nome_stringODBC", String.Empty, False, False))
                    stipo = decifrar(INI.INIRead(sPath, ss1, "tipo_stringODBC", String.Empty, False, False))
                    If dconexao = True Then
                        sconexao = decifrar(INI.INIRead(sPathConexao, ss1, "nome_stringODBC", String.Empty, False, False))
                        stipo = acha_conexao("")
                    End If

                End If

                ' If conexgeral is "True" in the general file spathg, that file overrides both
                ' branches above, using ss1 as the section name.
                If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    sconexao = decifrar(INI.INIRead(spathg, ss1, "nome_stringODBC", String.Empty, False, False))
                    stipo = decifrar(INI.INIRead(spathg, ss1, "tipo_stringODBC", String.Empty, False, False))
                End If

                grava_log("datasource change", ss1, "", "")
                grava_log("conexao change", ss1, stipo, "")

                Dim tipoconex As String = stipo

                Dim tipoc As String
                tipoc = acha_tipoc(tipoconex)


                ' Replaces the "path" placeholder in the connection string with the folder
                ' returned by pparceiro.
                sconexao = Replace(sconexao, "path", pparceiro(pastaprojeto, ""))
                ' The query lives in a .memo file named after the datasource. Its lines are joined
                ' with spaces, and a missing file leaves the query empty.
                Dim arqq = pastaprojeto & "\datasources\" & projeto & "\" & datasource & ".memo"
                Dim squery As String = ""

                If File.Exists(arqq) Then
                    Dim rq As New StreamReader(arqq)

                    While rq.Peek <> -1

                        Dim lineq As String
                        lineq = rq.ReadLine
                        squery = squery & " " & lineq
                    End While
                    rq.Close()
                End If
                ' Line breaks are stripped and the text is trimmed before decifrar. The result
                ' then passes through form1.repq and then form1.repc.
                squery = decifrar(Trim(Replace(Replace(squery, ControlChars.Lf, ""), ControlChars.Cr, "")))
                squery = form1.repc(form1.repq(squery), "", Nothing, Nothing)

                grava_log("unir: ", ss1, stipo & "  query: " & squery, "")
                ' ExecutaSQLDataTable takes its query from a TextBox, so a temporary one carries
                ' the text.
                Dim txtquery As New TextBox
                txtquery.Text = squery
                Dim t As DataTable = New DataTable
                t = form1.ExecutaSQLDataTable(txtquery, sconexao, tipoc, False, "")
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()
                ' Only column names are used, and both lists receive the same names so that either
                ' can be matched against its saved key.
                For I = 0 To t.Columns.Count - 1
                    ListBox1.Items.Add(t.Columns(I).ColumnName)
                    ListBox2.Items.Add(t.Columns(I).ColumnName)
                Next

            Catch ex As Exception
                ' On any failure both lists are emptied, so no stale columns from a previous
                ' datasource remain.
                MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
                ListBox1.Items.Clear()
                ListBox2.Items.Clear()

            End Try

            ' Restoring saved selections runs even when the query failed, so it may find empty
            ' lists.
            Dim s3 As String = INI.INIRead(sPath, projeto, Label2.Text & "_linklink")
            Dim s2 As String = INI.INIRead(sPath, projeto, Label2.Text & "_linkcampos")
            If Trim(s2) <> "" Then
                Dim s() As String
                Dim sCont As Integer
                s = Split(s2, ",")
                ' Each list item is trimmed and compared with each saved name. Exit For stops the
                ' inner loop at the first match, and items with no match stay unselected.
                For sCont = 0 To ListBox2.Items.Count - 1
                    For sCont2 = 0 To UBound(s)
                        If Trim(ListBox2.Items(sCont)) = s(sCont2) Then
                            ListBox2.SetSelected(sCont, True)
                            Exit For
                        End If
                    Next
                Next
            End If

            If Trim(s3) <> "" Then
                Dim s() As String
                Dim s4 As Integer
                s = Split(s3, ",")
                ' Same matching as above, applied to ListBox1 with the _linklink names.
                For s4 = 0 To ListBox1.Items.Count - 1
                    For s5 = 0 To UBound(s)
                        If Trim(ListBox1.Items(s4)) = s(s5) Then
                            ListBox1.SetSelected(s4, True)
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    Private Sub AjudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjudaToolStripMenuItem.Click
        MessageBox.Show(ActiveForm, acha_idioma("Para UNIR dois datasources: " & ControlChars.Cr & "1- selecioneo o 2o datasource que deseja unir;" & ControlChars.Cr & "2- Clique no menu UNIR-adicionar;" & ControlChars.Cr & "3- Clique em Salvar." & ControlChars.Cr & "Obs. Se desejar UNIR dois datasources por algum campo em COMUM, marque o checkbox UNIR somente CONTEÚDO IGUAL e selecione o campo de LIGAÇÃO.", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Same as AdicionarToolStripMenuItem_Click, used for the _vindashb link menu that shares
    ''' ListBox5.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If ComboBox3.SelectedItem IsNot Nothing Then ListBox5.Items.Add(ComboBox3.SelectedItem)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' Removes only _vindashb. The _linkdashb join keys are left untouched.
        ListBox5.Items.Clear()
        INI.INIDelete(sPath, projeto, Label2.Text & "_vindashb")
        MsgBox("Vinculo removido!")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' Uses the same comma join as SalvarToolStripMenuItem2 but writes only the _vindashb key.
        Dim ss As String = ""

        For I = 0 To ListBox5.Items.Count - 1
            If Trim(ss) <> "" Then ss = ss & ","
            ss = ss & ListBox5.Items(I)
        Next

        INI.INIWrite(sPath, projeto, Label2.Text & "_vindashb", ss, False)
        MsgBox("Vinculo salvo!")
    End Sub
End Class
