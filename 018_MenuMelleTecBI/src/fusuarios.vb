''' <summary>
''' Maintains a project's users, their module access and their group, plus named groups that each
''' carry a module list. On load it fills the module lists from panel1..panel100 in the project
''' config INI, the user combo from the user table and the group combos from
''' &lt;projeto&gt;_grupos.ini; with master set, it fills at most the logged-in name instead.
''' Picking a user reads their row into the password, group, checkboxes and radio buttons, and marks
''' their modules from the projetos table. Saving or deleting a user writes projetos through menuu
''' and the user row through conexaou, in that order. Group names live in one file, and each group's
''' modules in its own &lt;projeto&gt;_&lt;group&gt;_grupos.ini file. The global flags xadm, xger
''' and perfildesenv decide which rights may be granted or removed, and alvoadm carries the selected
''' user's stored rights into deletion.
''' </summary>
Public Class fusuarios
    ' The selected user's stored rights (ADM or developer), read when the user is selected.
    Private alvoadm As Boolean

    Private Sub fusuarios_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim configuracao As String
        ' The config path is the project folder plus configs and the project name; for example,
        ' pastaprojeto "C:\p" with projeto "vendas" gives "C:\p\configs\vendas_config.ini".
        configuracao = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"
        Me.Icon = MenuMelleTecBI.Form1.Icon
        ' Only a manager profile (xger "S") loses the delete-user menu here; a developer profile
        ' alone leaves it enabled.
        If xger = "S" Or perfildesenv = "S" Then
            If xger = "S" Then
                ExcluirToolStripMenuItem.Enabled = False
            End If
        End If

        ' Clearing first keeps a reload of the form from duplicating entries.
        Me.List6.Items.Clear()
        Me.ListBox1.Items.Clear()
        Me.text2.Items.Clear()

        Dim i As Integer
        Dim mm As String
        Dim dr As Object
        Dim sql As String
        Dim arquivo As String
        If master = False Then
            ' Sections panel1 to panel100 are probed; a missing or blank modulo key is skipped, so
            ' gaps are allowed. Each name fills both List6 (a user's modules) and ListBox1 (a
            ' group's modules).
            For i = 1 To 100
                mm = Trim(INI.INIRead(configuracao, "panel" & Trim(i), "modulo", ""))
                If Trim(mm) <> "" Then
                    List6.Items.Add(mm)
                    ListBox1.Items.Add(mm)
                End If
            Next

            ' Every row of the user table is read, and its usuario column fills the user combo.
            sql = "Select * from " & sqlu
            dr = Form1.odatareader1(sql, conexaou, 0)
            While dr.Read
                text2.Items.Add(dr.Item("usuario"))
            End While

            ComboBox2.Items.Clear()
            ComboBox1.Items.Clear()
            Dim arquivos() As String
            ' Each line of this file is one group name; both group combos get the same list, and a
            ' missing file leaves them empty.
            arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_grupos.ini"
            If IO.File.Exists(arquivo) Then
                arquivos = IO.File.ReadAllLines(arquivo, System.Text.Encoding.Default)
                For i = 0 To arquivos.Length - 1
                    ComboBox2.Items.Add(arquivos(i))
                    ComboBox1.Items.Add(arquivos(i))
                Next
            End If

        Else

            ' The default is "True", so unless the key is set to something else the combo stays
            ' empty and all rights controls stay visible.
            If Trim(INI.INIRead(configuracao, projeto, "nologin", "True")) <> "True" Then
                text2.Items.Add(splash.TextBox1.Text)
                text2.SelectedIndex = 0
                ComboBox1.Visible = False
                GroupBox2.Visible = False
                Label5.Visible = False
                CheckBox3.Visible = False
                CheckBox1.Visible = False
                RadioButton1.Visible = False
                RadioButton2.Visible = False
            End If
            End If
            Me.text2.Focus()

    End Sub

    ''' <summary>
    ''' Doubles single quotes so that O'Neil becomes O''Neil inside a quoted SQL literal; the user
    ''' and group texts quoted in this form's SQL pass through it.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Clears only the password, the group text and the module selection; the checkboxes and radio
    ''' buttons keep their state.
    ''' </summary>
    Public Sub limpa()
        Me.Text1.Text = ""
        Me.ComboBox1.Text = ""
        Dim i As Integer
        For i = 0 To List6.Items.Count - 1
            List6.SetSelected(i, False)
        Next
    End Sub

    Private Sub List6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List6.SelectedIndexChanged
        carrega_list()
    End Sub
    Public Sub carrega_list()
        If List6.SelectedItems.Count = 1 Then
            Dim nome As String
            Dim arquivoini As String
            nome = List6.SelectedItem
            arquivoini = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Steps run in this order: validate the input and rights, rewrite the user's projetos rows,
    ''' update or insert the user row, then write the first-run marker.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim aprov As String
        Dim dr As Object
        Dim SQL As String
        Dim sqlm As String
        Dim nomeport As String = ""
        Dim telager As String = ""
        Dim teladash As String = ""
        Dim cadusuarios As String
        Dim cadgrupos As String = ""
        Dim telaorca As String = ""
        Dim modpr As String = ""
        Dim permissao, desenvolvedor As String

        ' A password of only spaces counts as blank and stops the save.
        If Trim(Text1.Text) = "" Then
            MsgBox("Senha obrigatória!", MsgBoxStyle.Critical)
            Text1.Focus()
            Exit Sub
        End If


        ' Ticking CheckBox4 (stored as cadusuarios 'S') needs some other user with potimizacao 'S'
        ' and cadusuarios not 'S'; when no such row exists, nothing is written.
        If CheckBox4.Checked Then
            SQL = "Select * from " & sqlu & " where cadusuarios<>'S' and potimizacao='S' and usuario<>'" & SqlTexto(text2.Text) & "'"
            dr = Form1.odatareader1(SQL, conexaou, 0)
            If dr.Read = False Then
                MsgBox("Ao menos um usuário Administrador não deve ter perfil GERENTE !")
                Exit Sub
            End If
        End If

        ' RadioButton1 stores "d" and RadioButton2 stores "b" in extrairdados; with neither
        ' checked the value is empty, which selection maps back to RadioButton3.
        Dim perftela As String = ""
        If RadioButton1.Checked Then
            perftela = "d"
        End If
        If RadioButton2.Checked Then
            perftela = "b"
        End If

        ' A developer who is also ADM cannot grant CheckBox3 (potimizacao) or CheckBox1
        ' (somenteorca).
        If perfildesenv = "S" And xadm = "S" Then

            If CheckBox3.Checked Or CheckBox1.Checked Then
                MsgBox("Usuario desenvolvedor não pode criar usuário ADM nem Desenvolvedor !")
                Exit Sub
            End If

        End If

        ' A manager is held to the same limit on CheckBox3 and CheckBox1.
        If xger = "S" Then

            If CheckBox3.Checked Or CheckBox1.Checked Then
                MsgBox("Usuario Gerente somente pode criar outro usuario gerente ou cliente!")
                Exit Sub
            End If

        End If

        ' Module access is replaced wholesale: every projetos row of the user is deleted, then one
        ' row is inserted per selected List6 item. For example, with items 0 and 2 of three
        ' selected, two rows are inserted.
        SQL = "delete from projetos where usuario='" & SqlTexto(Me.text2.Text) & "'"
        Form1.ExecutaSQLScalar(SQL, menuu)

        Dim i As Integer
        For i = 0 To List6.Items.Count - 1
            If List6.GetSelected(i) = True Then
                sqlm = ("Insert into projetos (usuario, nomeprojeto) values ('" & SqlTexto(text2.Text) & "','" & SqlTexto(List6.Items(i)) & "')")
                Form1.ExecutaSQLScalar(sqlm, menuu)
            End If
        Next



        ' Whether a row with this exact name exists decides between update and insert.
        SQL = "Select * from " & sqlu & " where usuario='" & SqlTexto(text2.Text) & "'"
        dr = Form1.odatareader1(SQL, conexaou, 0)
        If dr.Read = True Then
            permissao = "N"
            ' Granting CheckBox1 forces CheckBox4 off before the statement is built, so a user
            ' saved with somenteorca 'S' is saved with cadusuarios 'N'.
            If Me.CheckBox1.Checked Then
                permissao = "S"
                CheckBox4.Checked = False
            End If
            ' The password is trimmed before storing, and variavel1 takes the group name exactly
            ' as it appears in ComboBox1.
            sqlm = ("Update " & sqlu & " set senha='" & SqlTexto(Trim(Text1.Text)) & "', potimizacao='" & IIf(CheckBox3.Checked, "S", "N") & "', cadusuarios='" & IIf(CheckBox4.Checked, "S", "N") & "', variavel1='" & SqlTexto(ComboBox1.Text) & "', somenteorca='" & permissao & "', extrairdados='" & perftela & "'")


            sqlm = sqlm & " where usuario='" & SqlTexto(text2.Text) & "'"
            Form1.ExecutaSQLScalar(sqlm, conexaou)

        Else
            desenvolvedor = "N"
            If Me.CheckBox1.Checked Then
                desenvolvedor = "S"
                CheckBox4.Checked = False
            End If


            sqlm = ("Insert into " & sqlu & " (usuario, senha, potimizacao, cadusuarios, variavel1, somenteorca, extrairdados) values ('" & SqlTexto(Trim(text2.Text)) & "','" & SqlTexto(Trim(Text1.Text)) & "','" & IIf(CheckBox3.Checked, "S", "N") & ("','" & IIf(CheckBox4.Checked, "S", "N")) & ("','" & SqlTexto(ComboBox1.Text) & "','" & desenvolvedor & "','" & perftela & "')"))
            Form1.ExecutaSQLScalar(sqlm, conexaou)
            ' The new name goes into the combo so it can be picked again without reloading the
            ' form.
            Me.text2.Items.Add(text2.Text)
        End If
        ' With Tag "primeiro" the timestamp goes under key dprim_<user>, with "primm" under dprim,
        ' both in section "section" of sPath1.
        If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
            If Me.Tag = "primeiro" Then
                INI.INIWrite(sPath1, "section", "dprim_" & text2.Text, Now, False)
            Else
                INI.INIWrite(sPath1, "section", "dprim", Now, False)
            End If

        End If
        MsgBox("Usuario gravado.")
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem.Click
        ' The name must be picked from the list; a name only typed in is refused.
        If Me.text2.SelectedIndex < 0 Then
            MsgBox("Selecione um usuário para excluir!")
            Exit Sub
        End If

        ' nao pode excluir usu. ADM nem Desenvolvedor
        If perfildesenv = "S" And (CheckBox3.Checked Or CheckBox1.Checked Or alvoadm) Then
            MsgBox("Usuario desenvolvedor não pode excluir usuário ADM nem Desenvolvedor !")
            Exit Sub
        End If

        ' Like the developer check above, this tests both the on-screen boxes and alvoadm, the
        ' flags read from the database at selection. Unticking the boxes before deleting therefore
        ' does not let an ADM or developer through.
        If xger = "S" Then
            If CheckBox3.Checked Or CheckBox1.Checked Or alvoadm Then
                MsgBox("Usuario Gerente somente pode excluir outro usuario gerente ou cliente!")
                Exit Sub
            End If
        End If

        If MsgBox("Confirma exclusão?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim SQL As String
            Dim sqlm As String
            ' The projetos rows go first through menuu, then the user row through conexaou.
            SQL = "Delete from projetos where usuario='" & SqlTexto(text2.Text) & "'"
            Form1.ExecutaSQLScalar(SQL, menuu)

            sqlm = "delete from " & sqlu & " where usuario='" & SqlTexto(text2.Text) & "'"
            Form1.ExecutaSQLScalar(sqlm, conexaou)

            ' The entry is removed by position, and the fields are then reset so no data of the
            ' deleted user stays on screen.
            text2.Items.RemoveAt(text2.SelectedIndex)
            Call limpa()
            text2.Text = ""
            text2.Focus()
            MsgBox("Excluído com sucesso!")
        End If

    End Sub
    ''' <summary>
    ''' Each line of the group's own file is a module name, and ListBox1 items equal to it are
    ''' selected. For example, lines "Vendas" and "Estoque" with only Estoque in the list at index 3
    ''' select index 3 alone. A missing file leaves nothing selected.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        Dim itens() As String
        Dim arquivo As String
        arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_" & ComboBox2.Text & "_grupos.ini"
        If IO.File.Exists(arquivo) Then
            itens = IO.File.ReadAllLines(arquivo, System.Text.Encoding.Default)
            ListBox1.SelectedItems.Clear()
            Dim i, j As Integer
            For i = 0 To itens.Length() - 1
                For j = 0 To ListBox1.Items.Count - 1
                    If itens(i) = ListBox1.Items.Item(j) Then
                        ListBox1.SetSelected(j, True)
                    End If
                Next
            Next

        Else
            ListBox1.SelectedItems.Clear()
        End If

    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click

        Dim arquivo As String
        Dim sair As System.IO.StreamWriter
        Dim i, j As Integer
        Dim arquivos() As String

        arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_grupos.ini"
        ' The group list file is overwritten from ComboBox2, so groups added through
        ' NovoToolStripMenuItem are persisted here.
        sair = New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)

        For i = 0 To ComboBox2.Items.Count - 1
            sair.WriteLine(ComboBox2.Items.Item(i))
        Next
        sair.Close()
        ' ComboBox1 is reloaded from the file just written, so the user-group choices match the
        ' saved list.
        ComboBox1.Items.Clear()
        arquivos = IO.File.ReadAllLines(arquivo, System.Text.Encoding.Default)
        For i = 0 To arquivos.Length - 1
            ComboBox1.Items.Add(arquivos(i))
        Next

        ' Only the group currently shown in ComboBox2 gets its module file rewritten, with the
        ' selected ListBox1 items.
        arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_" & ComboBox2.Text & "_grupos.ini"
        sair = New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)
        For j = 0 To ListBox1.SelectedItems.Count - 1
            sair.WriteLine(ListBox1.SelectedItems.Item(j))
        Next
        sair.Close()

        MsgBox("Grupos e permissões salvos!")
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        If Me.ComboBox2.SelectedIndex < 0 Then
            MsgBox("Selecione um grupo para excluir!")
            Exit Sub
        End If
        Dim arquivo As String
        Dim sair As System.IO.StreamWriter
        Dim i As Integer

        Dim SQL As String
        Dim x As Object
        ' Any user whose variavel1 equals the group name blocks the deletion.
        SQL = "Select * from " & sqlu & " where variavel1='" & SqlTexto(ComboBox2.Text) & "'"
        x = Form1.odatareader1(SQL, conexaou, 0)
        If x.Read = True Then
            MsgBox("Atenção, existen usuários vinculados a este grupo. Retire-os do grupo antes de excluir!")
            Exit Sub

        End If

        If MsgBox("Confirma exclusão do grupo: " & Me.ComboBox2.Text, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_" & ComboBox2.Text & "_grupos.ini"
            If IO.File.Exists(arquivo) Then
                IO.File.Delete(arquivo)
            End If

            ' The text is used while the item is still selected, because RemoveAt on the next line
            ' changes ComboBox2's selection.
            ComboBox1.Items.Remove(ComboBox2.Text)
            ComboBox2.Items.RemoveAt(ComboBox2.SelectedIndex)

            ' After the per-group file is deleted, the list file is rewritten from the remaining
            ' ComboBox2 items.
            arquivo = Form1.pastaprojeto & "\configs\" & projeto & "_grupos.ini"
            sair = New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)
            For i = 0 To ComboBox2.Items.Count - 1
                sair.WriteLine(ComboBox2.Items.Item(i))
            Next
            sair.Close()

            MsgBox("Grupo excluído!")
        End If

    End Sub

    Private Sub NovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovoToolStripMenuItem.Click
        Dim novogrupo As String
        ' A blank name is ignored and a repeated name is added again. The group exists only in
        ' memory until the groups are saved.
        novogrupo = InputBox("Nome do grupo: ")
        If Trim(novogrupo) <> "" Then
            ComboBox2.Items.Add(novogrupo)
            MsgBox("Grupo adicionado!")
        End If
    End Sub

    Private Sub text2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles text2.LostFocus
        ' In effect, CheckBox3 is cleared whenever the typed name matches no list entry, meaning a
        ' new user; with an entry selected nothing changes.
        If text2.SelectedIndex >= 0 And perfildesenv = "S" Then

        Else
            If text2.SelectedIndex < 0 Then
                CheckBox3.Checked = False
            End If

        End If
    End Sub

    Private Sub text2_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text2.SelectedIndexChanged
        limpa()
        Dim nomep, permissaou, sql, motivo, variavel1 As String
        Dim x, ch, dr As Object
        Dim tipolog As String = ""
        nomep = ""
        Dim sqls As String
        Dim i, j As Integer
        sql = "Select * from " & sqlu & " where usuario='" & SqlTexto(text2.Text) & "'"
        dr = Form1.odatareader1(sql, conexaou, 0)
        ' Reset before the lookup, so a name with no row leaves alvoadm False.
        alvoadm = False
        If dr.Read Then
            ' The user counts as ADM or developer when either potimizacao or somenteorca is "S".
            alvoadm = dr.Item("potimizacao").ToString = "S" Or dr.Item("somenteorca").ToString = "S"
            Text1.Enabled = True
            Text1.Text = dr.Item("senha")
            ComboBox1.Text = IIf(IsDBNull(dr.Item("variavel1")) = True, "", dr.Item("variavel1"))
            ' An error inside this block ends the filling silently; the password and group set
            ' above keep their values.
            Try
                permissaou = IIf(IsDBNull(dr.Item("potimizacao")) = True, "False", dr.Item("potimizacao"))
                If permissaou = "S" Then
                    CheckBox3.Checked = True
                Else
                    CheckBox3.Checked = False
                End If

                permissaou = IIf(IsDBNull(dr.Item("cadusuarios")) = True, "False", dr.Item("cadusuarios"))
                If permissaou = "S" Then
                    CheckBox4.Checked = True
                Else
                    CheckBox4.Checked = False
                End If

                permissaou = IIf(IsDBNull(dr.Item("extrairdados")) = True, "False", dr.Item("extrairdados"))

                ' RadioButton3 is the default; a null extrairdados becomes "False", which matches
                ' neither "d" nor "b".
                RadioButton3.Checked = True
                If permissaou = "d" Then
                    RadioButton1.Checked = True
                End If
                If permissaou = "b" Then
                    RadioButton2.Checked = True
                End If


                ' A null somenteorca is treated as "N".
                permissaou = IIf(IsDBNull(dr.Item("somenteorca")) = True, "N", dr.Item("somenteorca"))
                If permissaou = "S" Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If

                If text2.SelectedIndex >= 0 And perfildesenv = "S" Then

                Else
                    If text2.SelectedIndex < 0 Then
                        CheckBox3.Checked = False
                    End If

                End If


                ' For a viewer without ADM, CheckBox1 is forced on and the rights controls are
                ' hidden. Their save then stores somenteorca 'S' and, through the save handler,
                ' cadusuarios 'N'.
                If Not xadm = "S" Then
                    CheckBox1.Checked = True
                    CheckBox3.Visible = False
                    CheckBox1.Visible = False
                    CheckBox4.Visible = False
                    RadioButton1.Visible = False
                    RadioButton2.Visible = False
                End If

                ' permissaou still holds the stored somenteorca here, so a manager viewing a user
                ' without that flag gets CheckBox1 unticked again, undoing the forced tick above.
                If xger = "S" And permissaou <> "S" Then
                    CheckBox1.Checked = False
                End If


            Catch ex As Exception
            End Try

        Else

            ' No row means a new user name, so the fields are cleared again.
            Call limpa()
        End If

        ' Grouping lists each module once; the names are joined with commas and split back into an
        ' array, so rows "A" and "B" become "A,B" and then {"A","B"}.
        sqls = "Select nomeprojeto from projetos where usuario='" & SqlTexto(text2.Text) & "' group by nomeprojeto"
        ch = Form1.odatareader1(sqls, menuu, 0)
        While ch.Read = True
            If Trim(nomep) <> "" Then
                nomep = nomep & ","
            End If
            nomep = nomep & IIf(IsDBNull(ch.Item("nomeprojeto")) = True, "", ch.Item("nomeprojeto"))
        End While

        Dim apl() As String
        apl = Split(nomep, ",")

        If Trim(nomep) <> "" Then
            ' In master mode List6 is replaced by just this user's modules, all selected;
            ' otherwise items loaded at startup are selected where their trimmed text matches.
            If master Then
                List6.Items.Clear()
                For i = 0 To UBound(apl)
                    List6.Items.Add(apl(i))
                    List6.SetSelected(List6.Items.Count - 1, True)
                Next
            Else
                For i = 0 To List6.Items.Count - 1
                    For j = 0 To UBound(apl)
                        If Trim(List6.Items(i)) = Trim(apl(j)) Then
                            List6.SetSelected(i, True)
                        End If
                    Next
                Next
            End If
        End If

    End Sub

End Class
