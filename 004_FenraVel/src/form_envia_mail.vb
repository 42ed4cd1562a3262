''' <summary>
''' Edits one login's e-mail settings, kept in an INI section named from form1.xlogin: subject, body
''' text, two check boxes, a recipient list and a list of project tabs. On load, the section is read
''' back. Recipients come from alerta.txt plus any saved addresses. Tabs are filtered by whether
''' LoginName may see them, and saved choices are reselected. salvar writes every value back, with
''' each list's selected items joined by ';'. The send button saves without a message, hides the
''' form while form1.email(-1, "", "") runs, then shows the form again.
''' </summary>
Public Class Form_envia_mail

    Private Sub Form_envia_mail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' Login "ana" gives section "ana_email" and a blank login gives "_email". salvar
            ' builds the name the same way, and the two must match or saved settings will not
            ' reload.
            Dim section As String = form1.xlogin & "_email"
            If Trim(form1.xlogin) = "" Then
                section = "_email"
            End If

            TextBox17.Text = INIRead(sPath, section, "titulo")

            TextBox1.Text = INIRead(sPath, section, "texto")


            ' The stored text defaults to "False" and becomes a Boolean on assignment. salvar
            ' writes the checked states back under the same keys.
            CheckBox1.Checked = INIRead(sPath, section, "cabec", "False", False, False)
            CheckBox2.Checked = INIRead(sPath, section, "paisagem", "False", False, False)

            ListBox2.Items.Clear()
            Dim arquivo As String = pastaprojeto & "\TXTs\alerta.txt"
            ' If the file is missing, the list holds only the saved addresses added below.
            If IO.File.Exists(arquivo) Then
                Using objReader As New IO.StreamReader(arquivo)

                Do While objReader.Peek() <> -1
                    Dim linha As String
                    linha = objReader.ReadLine()
                    If Trim(linha) <> "" Then
                        Dim jj() = Split(linha, ";")
                        ' The second ';'-separated field of each non-blank line is the address; a
                        ' line without ';' is skipped.
                        If UBound(jj) >= 1 Then ListBox2.Items.Add(Trim(jj(1)))
                    End If
                Loop
                End Using


            End If

            Dim emails As String = INIRead(sPath, section, "emails")

            Dim ii As Integer
            Dim kk As Integer
            If Trim(emails) <> "" Then
                Dim jj() = Split(emails, ";")
                For kk = 0 To UBound(jj)
                    ' A saved address that is not already listed is appended so it can be
                    ' reselected. This check compares untrimmed text, while the selection loop
                    ' below compares trimmed text.
                    If Not ListBox2.Items.Contains(jj(kk)) Then
                        ListBox2.Items.Add(jj(kk))
                    End If
                Next kk
                ' Every item whose trimmed text equals a saved address is selected, whether it
                ' came from alerta.txt or from the INI.
                For ii = 0 To ListBox2.Items.Count - 1
                    For kk = 0 To UBound(jj)

                        If Trim(ListBox2.Items(ii)) = Trim(jj(kk)) Then
                            ListBox2.SetSelected(ii, True)
                        End If
                    Next
                Next

            End If

            'popula tabas do projeto
            ListBox3.Items.Clear()
            ' A missing or non-numeric count gives Val 0, which is raised to 1 so that tab 1 is
            ' still considered.
            Dim tabpages As Integer = Val(INIRead(sPath, projeto, "tabpages", "", False, False))
            If tabpages = 0 Then
                tabpages = 1
            End If

            grava_log("ntab", Trim(tabpages), "", "")

            For ii = 1 To tabpages

                Dim vpodever As Boolean = False
                Dim usuarios1 As String = ""


                ' Permissions are checked only when someone is logged in and the command line
                ' lacks "enviaemail". Otherwise vpodever is True and every named tab is listed.
                If Trim(form1.xlogin) <> "" And InStr(Command, "enviaemail") = 0 Then
                    grava_log("tabas", Trim(INIRead(sPath, projeto, LoginName & "_tabas", "", False, False)), "", "")
                    ' A "True" flag under LoginName & "_tabas" grants every tab without looking up
                    ' user lists.
                    If Trim(INIRead(sPath, projeto, LoginName & "_tabas", "", False, False)) = "True" Then
                        vpodever = True
                    Else
                        ' If "sqlup" names a table, the allowed users come from the "usuarios"
                        ' column of the first row matching this tab number and project. Otherwise
                        ' they come from the INI files.
                        Dim xsqlup As String = INIRead(sPath1, "section", "sqlup", "", False, False)

                        If Trim(xsqlup) <> "" Then
                            Dim sqln As String = "Select * from " & xsqlup & " where tabpages='" & Trim(ii) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                            Dim conexao As Object = oconexao(conexaou, "", tipou, "", "")
                            Try
                                Dim readern As Object = ExecutaSQLDataReader(sqln, conexaou, tipou, False, conexao, "")
                                Try
                                    ' Both Finally blocks close the reader and the connection even
                                    ' if reading throws.
                                    If readern.read Then
                                        usuarios1 = readern("usuarios")
                                    End If
                                Finally
                                    readern.close()
                                End Try
                            Finally
                                conexao.close()
                            End Try
                        Else
                            ' A list found in sPath is moved into the pconfigp() file and removed
                            ' from sPath, so later loads take the Else branch. This run still uses
                            ' the value just read.
                            usuarios1 = Trim(INIRead(sPath, projeto, "tabpages" & Trim(ii) & "_usuarios"))
                            If Trim(usuarios1) <> "" Then
                                INIWrite(pconfigp(), projeto, "tabpages" & Trim(ii) & "_usuarios", usuarios1, False)
                                INIDelete(sPath, projeto, "tabpages" & Trim(ii) & "_usuarios")
                            Else
                                usuarios1 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(ii) & "_usuarios"))
                                Dim usuarios2 As String = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(ii) & "_usuarios1"))
                                Dim usuarios3 As String = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(ii) & "_usuarios2"))
                                ' The three parts are joined with no separator, so "ana,bob," &
                                ' "carl" gives "ana,bob,carl".
                                usuarios1 = usuarios1 & usuarios2 & usuarios3
                            End If

                        End If


                        If Trim(usuarios1) <> "" Then
                            ' Names are split on ',' and compared with LoginName after trimming
                            ' and lowercasing, so " Ana " matches "ana".
                            Dim vlogin() = Split(usuarios1, ",")
                            Dim jj1 As Integer
                            For jj1 = 0 To UBound(vlogin)
                                If Trim(LCase(vlogin(jj1))) = Trim(LCase(LoginName)) Then
                                    vpodever = True
                                    Exit For
                                End If
                            Next
                        End If

                        grava_log("aba", "tabpages" & Trim(ii) & "_usuarios ", usuarios1 & " status= " & Trim(vpodever), "")
                    End If
                Else
                    vpodever = True
                End If

                ' A tab is listed only when it is permitted and its "tabpagesN" name key is
                ' non-empty.
                If vpodever AndAlso Trim(INIRead(sPath, projeto, "tabpages" & Trim(ii), "", False, False)) <> "" Then
                    ListBox3.Items.Add(Trim(INIRead(sPath, projeto, "tabpages" & Trim(ii), "", False, False)))
                End If
            Next

            Dim abas As String = INIRead(sPath, section, "abas")

            If Trim(abas) <> "" Then
                ' Each tab whose name was saved is reselected. Exit For ends the inner search once
                ' a match is found.
                Dim jj() = Split(abas, ";")
                For ii = 0 To ListBox3.Items.Count - 1
                    For kk = 0 To UBound(jj)

                        If Trim(ListBox3.Items(ii)) = Trim(jj(kk)) Then
                            ListBox3.SetSelected(ii, True)
                            Exit For
                        End If
                    Next
                Next

            End If

        Catch ex As Exception
            ' Any exception stops the rest of the load, and controls already filled keep their
            ' contents.
            MsgBox("Erro ao abrir scripts: " & ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Passing 1 saves without showing the "Dados salvos!" message.
        salvar(1)
        Me.Hide()
        form1.email(-1, "", "")
        Me.Show()
    End Sub

    Sub salvar(n As Integer)
        Dim section As String = form1.xlogin & "_email"
        If Trim(form1.xlogin) = "" Then
            section = "_email"
        End If

        INIWrite(sPath, section, "titulo", TextBox17.Text, False)
        INIWrite(sPath, section, "cabec", CheckBox1.Checked, False)
        INIWrite(sPath, section, "paisagem", CheckBox2.Checked, False)

        INIWrite(sPath, section, "texto", TextBox1.Text, False)

        Dim ii As Integer
        Dim dados As String = ""
        ' Items are joined in selection order. The empty check keeps a ';' off the front, so the
        ' result splits cleanly on load.
        For ii = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(dados) <> "" Then
                dados = dados & ";"
            End If
            dados = dados & ListBox2.SelectedItems(ii)
        Next
        INIWrite(sPath, section, "emails", dados, False)

        dados = ""
        For ii = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(dados) <> "" Then
                dados = dados & ";"
            End If
            dados = dados & ListBox3.SelectedItems(ii)
        Next
        INIWrite(sPath, section, "abas", dados, False)
        ' Only callers passing 0 get the confirmation message.
        If n = 0 Then
            MsgBox("Dados salvos!")
        End If
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar(0)
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        novo()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        excluir()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        novo()
    End Sub

    Sub novo()
        ' Starting at "." makes the loop run at least once. It ends when an address containing "@"
        ' is added or when the input is blank or cancelled. Invalid text repeats the prompt. Added
        ' addresses are not checked for duplicates or saved until salvar runs.
        Dim pwd As String = "."
        Do While InStr(pwd, "@") = 0 And Trim(pwd) <> ""
            pwd = InputBox("E-mail para adicionar: ")
            If InStr(pwd, "@") = 0 And Trim(pwd) <> "" Then
                MsgBox("e-mail inválido!")
            ElseIf Trim(pwd) <> "" Then
                ListBox2.Items.Add(pwd)
            End If
        Loop
    End Sub
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        salvar(0)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        excluir()
    End Sub

    Sub excluir()
        ' The trimmed input must equal an item's text exactly, and only the first match is
        ' removed. salvar(0) runs even when nothing matched, so the message still appears.
        Dim pwd As String = InputBox("Qual destinatário deseja excluir: ")
        If Trim(pwd) <> "" Then
            Dim kl As Integer = -1
            Dim ii As Integer
            For ii = 0 To ListBox2.Items.Count - 1
                If Trim(pwd) = ListBox2.Items(ii) Then
                    kl = ii
                    Exit For
                End If
            Next
            If kl >= 0 Then
                ListBox2.Items.RemoveAt(kl)
            End If
            salvar(0)
        End If
    End Sub
End Class
