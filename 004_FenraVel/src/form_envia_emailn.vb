' Lets the current login edit an email template (title, HTML body, header and landscape flags),
' pick recipients and tab names, and keep them in an INI section named after nform.xlogin plus
' "_email". On load, recipients come from the second field of each alerta.txt line plus previously
' saved addresses. Tab names come from numbered tabpages keys, filtered by per-tab user lists read
' from a database table or from INI files. salvar writes the selections back as ";"-joined lists;
' sending saves first and then hides the form while nform.email runs. Adding or removing
' recipients only edits ListBox2, but removal also saves at once.
Imports System.IO
Imports DevExpress.XtraEditors

Public Class form_envia_emailn
    Private Sub Form_envia_mailn_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim xaba As String
        Try
            Me.Text = "Envio de emails"
            Me.Icon = nform.Icon
            ' An empty login falls back to the section "_email"; salvar applies the same rule, so
            ' both must stay in step or saved settings will not reload.
            Dim secao = nform.xlogin + "_email"
            If Trim(nform.xlogin) = "" Then
                secao = "_email"
            End If
            'aqui manter padrão email por login
            TextBox17.Text = INIRead(sPath, secao, "titulo")
            TextBox1.Text = INIRead(sPath, secao, "texto") 'conteudo_html
            ' The stored text defaults to "False" and is converted to Boolean on assignment to
            ' Checked.
            CheckBox1.Checked = INIRead(sPath, secao, "cabec", "False", False, False)
            CheckBox2.Checked = INIRead(sPath, secao, "paisagem", "False", False, False)
            ListBox2.Items.Clear()
            'ABRE TODOS OS EMAIL DISPONIVEIS
            Dim arquivo1 As String
            arquivo1 = pastaprojeto + "\TXTs\alerta.txt"
            If File.Exists(arquivo1) Then
                Using objTextStreamReader As New StreamReader(arquivo1)
                Do While objTextStreamReader.Peek <> -1
                    Dim linha = objTextStreamReader.ReadLine
                    If Trim(linha) <> "" Then
                        Dim alertaarray() As String
                        alertaarray = Split(linha, ";")
                        ' Each non-blank line of alerta.txt is split on ";" and only its second
                        ' field, trimmed, is offered as an address; a line without ";" is skipped.
                        If UBound(alertaarray) >= 1 Then ListBox2.Items.Add(Trim(alertaarray(1)))
                    End If
                Loop
                End Using
            End If
            'SELECIONA O EMAIL DESTE LOGIN
            Dim xemails = INIRead(sPath, secao, "emails")
            If Trim(xemails) <> "" Then
                Dim mailarray() As String
                mailarray = Split(xemails, ";")
                For x = 0 To UBound(mailarray)
                    ' Saved addresses not already in the list (exact, untrimmed match) are
                    ' appended so they can still be selected.
                    If Not ListBox2.Items.Contains(mailarray(x)) Then ListBox2.Items.Add(mailarray(x))
                Next


                ' Every list entry that equals any saved address after trimming gets selected; for
                ' example, a saved "a@x; b@y" selects both "a@x" and "b@y".
                For x = 0 To ListBox2.Items.Count - 1
                    For y = 0 To UBound(mailarray)
                        If Trim(ListBox2.Items(x)) = Trim(mailarray(y)) Then
                            ListBox2.SetSelected(x, True)
                        End If
                    Next
                Next
            End If
            ListBox3.Items.Clear()
            Dim ntab As Integer
            'aba 
            ntab = Val(INIRead(sPath, projeto, "tabpages", "", False, False))
            If ntab = 0 Then ntab = 1
            grava_log("ntab", Trim(ntab), "", "")
            For x = 1 To ntab
                Dim existe_aba As Boolean = False
                Dim usuario_aba As String = ""
                ' When the command line contains "enviaemail", every tab counts as allowed and all
                ' user checks are skipped.
                If InStr(commandline, "enviaemail") = 0 Then
                    grava_log("tabas", Trim(INIRead(sPath, projeto, LoginName + "_tabas", "", False, False)), "", "")
                    ' A per-login "_tabas" flag equal to "True" grants every tab without
                    ' consulting user lists.
                    If Trim(INIRead(sPath, projeto, LoginName + "_tabas", "", False, False)) = "True" Then
                        existe_aba = True
                    Else
                        ' If a table name is configured under sqlup, the users for tab x come from
                        ' the "usuarios" column of the first row matching that tab number and
                        ' project.
                        Dim susql = INIRead(sPath1, "section", "sqlup", "", False, False)
                        If Trim(susql) <> "" Then
                            ' PEGAR VALORES DE ABA
                            Dim sql As String = "Select * from " & susql & " where tabpages='" & Trim(x) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                            Dim conexao = oconexao(conexaou, "", tipou, "", "")
                            Dim drow = ExecutaSQLDataReader(sql, conexaou, tipou, False, conexao, "")
                            If drow.read Then
                                usuario_aba = drow("usuarios")
                            End If
                            drow.close()
                            conexao.close()
                        Else
                            ' Without a table, a user list still found in sPath is moved to the
                            ' pconfigp() file and deleted from sPath. Later loads read it there,
                            ' concatenating _usuarios, _usuarios1 and _usuarios2 with no
                            ' separator, so the continuation parts must bring their own commas.
                            usuario_aba = Trim(INIRead(sPath, projeto, "tabpages" & Trim(x) & "_usuarios"))
                            If Trim(usuario_aba) <> "" Then
                                INIWrite(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios", usuario_aba, False)
                                INIDelete(sPath, projeto, "tabpages" & Trim(x) & "_usuarios")
                            Else
                                'xanexar
                                usuario_aba = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios"))
                                Dim usuario_aba1 As String = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios1"))
                                Dim usuario_aba2 As String = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios2"))
                                usuario_aba = usuario_aba & usuario_aba1 & usuario_aba2
                            End If
                        End If
                        ' An empty user list leaves existe_aba False, so that tab is hidden.
                        If Trim(usuario_aba) <> "" Then

                            Dim aba_array() As String
                            ' Entries are compared with LoginName trimmed and lower-cased; for
                            ' example, "ana, Bob" grants the tab to login "BOB".
                            aba_array = Split(usuario_aba, ",")
                            'VERIFICAR SE ABA SELECIONADA EXISTE PARA O USUARIO
                            Dim existe_log = False
                            For y = 0 To UBound(aba_array)
                                If Trim(LCase(aba_array(y))) = Trim(LCase(LoginName)) Then
                                    existe_log = True
                                    Exit For
                                End If
                            Next
                            existe_aba = existe_log
                        End If
                        grava_log("aba", "tabpages" & Trim(x) & "_usuarios ", usuario_aba + " status= " + Trim(existe_aba), "")

                    End If
                Else
                    existe_aba = True
                End If

                If existe_aba = True Then
                    ' A tab is offered only if its tabpagesN name is non-blank, even when the user
                    ' is allowed.
                    If Trim(INIRead(sPath, projeto, "tabpages" & Trim(x), "", False, False)) <> "" Then
                        xaba = Trim(INIRead(sPath, projeto, "tabpages" & Trim(x), "", False, False))

                        ListBox3.Items.Add(xaba)

                    End If
                End If
            Next

            Dim xabas = INIRead(sPath, secao, "abas")
            If Trim(xabas) <> "" Then
                Dim abaarray() As String
                abaarray = Split(xabas, ";")
                ' Restores tab selections the same way as addresses; Exit For stops at the first
                ' matching saved name for each item.
                For x = 0 To ListBox3.Items.Count - 1
                    For y = 0 To UBound(abaarray)
                        If Trim(ListBox3.Items(x)) = Trim(abaarray(y)) Then
                            ListBox3.SetSelected(x, True)
                            Exit For
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            ' Any error shows a message, and the list entries added before the failure stay on
            ' screen.
            MsgBox("Erro ao abrir scripts", MsgBoxStyle.OkOnly, ex.Message)
        End Try
    End Sub


    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        'enviar
        salvar(1)
        Me.Hide()
        nform.email(-1, "", "")
        Me.Show()
    End Sub
    Public Sub salvar(n As Integer)
        Dim secao = nform.xlogin + "_email"
        If Trim(nform.xlogin) = "" Then
            secao = "_email"
        End If
        'aqui manter padrão email por login
        INIWrite(sPath, secao, "titulo", TextBox17.Text, False)
        INIWrite(sPath, secao, "cabec", CheckBox1.Checked, False)
        INIWrite(sPath, secao, "paisagem", CheckBox2.Checked, False)
        INIWrite(sPath, secao, "texto", TextBox1.Text, False) 'conteudo_html
        'SALVAR EMAILS
        Dim xemail = ""
        ' Builds a ";"-joined list, and the blank check prevents a leading separator; selecting
        ' "a" and "b" stores "a;b", the format the load code splits.
        For x = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(xemail) <> "" Then xemail += ";"
            xemail += ListBox2.SelectedItems(x)
        Next
        INIWrite(sPath, secao, "emails", xemail, False)
        'SALVAR ABAS
        xemail = ""
        For x = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(xemail) <> "" Then xemail += ";"
            xemail += ListBox3.SelectedItems(x)
        Next
        INIWrite(sPath, secao, "abas", xemail, False)
        ' Only n = 0 shows the confirmation, so the send path stays silent.
        If n = 0 Then MsgBox("Dados salvos!")
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        novo()
    End Sub
    Public Sub novo()
        ' Starting at "." forces at least one prompt. The loop repeats while the input is
        ' non-blank and lacks "@", and a blank or cancelled input ends it. A valid address is only
        ' added to the list and is stored on the next salvar.
        Dim xemail = "."
        While InStr(xemail, "@") = 0 And Trim(xemail) <> ""
            xemail = InputBox("E-mail para adicionar: ", "Novo destinatário")
            If InStr(xemail, "@") = 0 And Trim(xemail) <> "" Then
                MsgBox("e-mail inválido!")
            ElseIf Trim(xemail) <> "" Then
                ListBox2.Items.Add(xemail)
            End If
        End While

    End Sub
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        'salvar
        salvar(0)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        'excluir destinatario
        excluir()
    End Sub
    Public Sub excluir()
        'excluir destinatario
        Dim xemail = InputBox("Qual destinatário deseja excluir: ")
        If Trim(xemail) <> "" Then
            'procurar na listbox2 xemail
            Dim xitem = -1
            For x = 0 To ListBox2.Items.Count - 1
                ' The trimmed input must equal the untrimmed list item exactly, and only the first
                ' match is removed.
                If Trim(xemail) = ListBox2.Items(x) Then
                    xitem = x
                    Exit For
                End If
            Next

            'excluir se existir
            If xitem >= 0 Then
                ListBox2.Items.RemoveAt(xitem)
            End If
            ' Saving runs for any non-blank input, even when no entry matched.
            salvar(0)
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
