''' <summary>
''' Loads and saves one login's e-mail sending settings: subject, body text, two option boxes, the
''' chosen recipients and the chosen tabs. On load, recipients come from an alert file plus the
''' saved list, and tabs come from the project's numbered "tabpages" keys, filtered by per-tab user
''' lists when a login is active. The saved recipients and tabs are then reselected. salvar writes
''' everything back to the same INI section as ";"-joined lists, and the load code reads them in
''' that format. The send button saves silently, then hides the form while form1.email(-1, "", "")
''' runs.
''' </summary>
Public Class form_envia_emailn
    Private Sub Form_envia_mailn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim var As String
            Dim n, sessao, secsql, apoio As String
            Dim ntb As Integer
            Me.Text = "Envio de emails"
            Me.Icon = form1.Icon
            ' Each login gets its own section: login "ana" reads section "ana_email", and a blank
            ' login falls back to "_email". salvar builds the section name the same way.
            sessao = form1.xlogin + "_email"
            If Trim(form1.xlogin) = "" Then sessao = "_email"
            TextBox17.Text = INI.INIRead(sPath, sessao, "titulo")
            TextBox1.Text = INI.INIRead(sPath, sessao, "texto")
            CheckBox1.Checked = INI.INIRead(sPath, sessao, "cabec", "False", False, False)
            CheckBox2.Checked = INI.INIRead(sPath, sessao, "paisagem", "False", False, False)
            ListBox2.Items.Clear()
            var = pastaprojeto + "\TXTs\alerta.txt"

            If System.IO.File.Exists(var) = True Then
                Using objReader As New System.IO.StreamReader(var)

                Do While objReader.Peek() <> -1
                    Dim msg = objReader.ReadLine()
                    If Trim(msg) <> "" Then
                        Dim m() As String = Split(msg, ";")
                        ' Each non-blank line is split on ";" and its second field is the address.
                        ' A non-blank line without ";" is skipped.
                        If UBound(m) >= 1 Then ListBox2.Items.Add(Trim(m(1)))
                    End If
                Loop
                End Using
            End If
            ' Saved addresses missing from the alert list are appended after it, so they can be
            ' shown as selected.
            n = INI.INIRead(sPath, sessao, "emails")
            If Trim(n) <> "" Then
                ' Saved addresses are ";"-joined in the order salvar wrote them.
                Dim ns() As String = Split(n, ";")
                For i = 0 To UBound(ns)
                    If Not ListBox2.Items.Contains(ns(i)) Then ListBox2.Items.Add(ns(i))
                Next

                For i = 0 To ListBox2.Items.Count - 1
                    For j = 0 To UBound(ns)
                        If Trim(ListBox2.Items(i)) = Trim(ns(j)) Then
                            ListBox2.SetSelected(i, True)
                        End If
                    Next
                Next
            End If
            Dim alibera As Boolean
            ListBox3.Items.Clear()
            apoio = INI.INIRead(sPath, projeto, "tabpages", "", False, False)
            ' Val of an empty or non-numeric value gives 0, which is raised to 1 so tab 1 is
            ' always examined.
            ntb = Val(apoio)
            If ntb = 0 Then ntb = 1
            grava_log("ntab", Trim(ntb), "", "")
            For jj = 1 To ntb
                alibera = False
                secsql = ""
                ' Per-tab checks run only when a login is active and the command line lacks
                ' "enviaemail". Otherwise every named tab is offered.
                If (form1.blogin = True Or Trim(form1.xlogin) <> "") And InStr(Command(), "enviaemail") = 0 Then
                    grava_log("tabas", Trim(INI.INIRead(sPath, projeto, GlobalVariables.LoginName & "_tabas", "", False, False)), "", "")
                    ' A "_tabas" value of "True" for the login grants every tab without reading
                    ' any user list.
                    If Trim(INI.INIRead(sPath, projeto, GlobalVariables.LoginName & "_tabas", "", False, False)) = "True" Then
                        alibera = True
                    Else
                        Dim sup As String = INI.INIRead(sPath1, "section", "sqlup", "", False, False)
                        If Trim(sup) <> "" Then
                            ' When "sqlup" names a table, the first row matching this tab number
                            ' and project supplies the "usuarios" list. Quotes in the project name
                            ' are doubled for the SQL literal.
                            Dim sSql = "Select * from " & sup & " where tabpages='" + Trim(jj) + "' and projeto='" & Replace(projeto, "'", "''") & "'"
                            Dim ObjConn = oconexao(conexaou, "", tipou, "")
                            Try
                                Dim oReader = ExecutaSQLDataReader(sSql, conexaou, tipou, False, ObjConn)
                                Try
                                    ' The reader and then the connection are closed in Finally
                                    ' blocks, even when the read throws.
                                    If oReader.read Then secsql = oReader("usuarios")
                                Finally
                                    oReader.close()
                                End Try
                            Finally
                                ObjConn.close()
                            End Try
                        Else
                            ' A user list still found in sPath is moved to the pconfigp() file and
                            ' deleted from sPath. Later loads then take the Else branch.
                            secsql = Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(jj) + "_usuarios"))
                            If Trim(secsql) <> "" Then
                                INI.INIWrite(pconfigp(), projeto, "tabpages" & Trim(jj) + "_usuarios", secsql, False)
                                INI.INIDelete(sPath, projeto, "tabpages" & Trim(jj) + "_usuarios")

                            Else
                                secsql = Trim(INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(jj) + "_usuarios"))

                                Dim secsql1 As String = Trim(INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(jj) + "_usuarios1"))

                                Dim secsql2 As String = Trim(INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(jj) + "_usuarios2"))
                                ' The three keys are joined with no separator, so a list split
                                ' across them must carry its own comma at each boundary.
                                secsql = secsql + secsql1 + secsql2

                            End If

                        End If

                        If Trim(secsql) <> "" Then
                            ' The list is comma-separated and compared trimmed and lower-cased:
                            ' "Ana, bruno" grants login "BRUNO".
                            Dim vvsec() As String = Split(secsql, ",")
                            For ii = 0 To UBound(vvsec)
                                If Trim(LCase(vvsec(ii))) = Trim(LCase(GlobalVariables.LoginName)) Then
                                    alibera = True
                                    Exit For
                                End If
                            Next
                        End If
                        grava_log("aba", "tabpages" & Trim(jj) + "_usuarios ", secsql + " status= " + Trim(alibera), "")
                    End If

                Else
                    'login não precisa
                    alibera = True

                End If

                If alibera = True Then
                    ' The tab's display name is the "tabpages" key plus its number, for example
                    ' "tabpages2". Blank names are skipped.
                    If Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(jj), "", False, False)) <> "" Then
                        ListBox3.Items.Add(Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(jj), "", False, False)))
                    End If
                End If
            Next
            n = INI.INIRead(sPath, sessao, "abas")
            If Trim(n) <> "" Then
                Dim ns() As String = Split(n, ";")

                For i = 0 To ListBox3.Items.Count - 1
                    For j = 0 To UBound(ns)
                        If Trim(ListBox3.Items(i)) = Trim(ns(j)) Then
                            ListBox3.SetSelected(i, True)
                            ' Exit For stops scanning saved names once this item is selected.
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            ' Any error aborts the rest of the load, leaving the lists as far as they were filled.
            MsgBox("Erro ao abrir scripts" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Argument 1 saves the current choices without the confirmation box before the send runs.
        salvar(1)
        Me.Hide()
        form1.email(-1, "", "")
        Me.Show()
    End Sub
    ''' <summary>
    ''' n = 0 shows "Dados salvos!"; any other value saves silently.
    ''' </summary>
    Public Sub salvar(ByVal n As Integer)
        Dim n1, sessao As String
        sessao = form1.xlogin + "_email"
        If Trim(form1.xlogin) = "" Then sessao = "_email"
        INI.INIWrite(sPath, sessao, "titulo", TextBox17.Text, False)
        INI.INIWrite(sPath, sessao, "cabec", CheckBox1.Checked, False)
        INI.INIWrite(sPath, sessao, "paisagem", CheckBox2.Checked, False)
        INI.INIWrite(sPath, sessao, "texto", TextBox1.Text, False)
        n1 = ""
        ' Selected items are joined in list order with ";" between them, the format the load code
        ' splits.
        For i = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(n1) <> "" Then n1 = n1 + ";"
            n1 = n1 & ListBox2.SelectedItems(i)
        Next
        INI.INIWrite(sPath, sessao, "emails", n1, False)

        n1 = ""
        ' Tab names are joined the same way, into the "abas" key.
        For i = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(n1) <> "" Then n1 = n1 + ";"
            n1 = n1 & ListBox3.SelectedItems(i)
        Next
        INI.INIWrite(sPath, sessao, "abas", n1, False)
        If n = 0 Then MsgBox("Dados salvos!")
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        novo()
    End Sub
    Public Sub novo()
        ' Starting with "." forces at least one prompt. The loop repeats while the input has no
        ' "@" and is not blank, so a blank entry or Cancel ends it.
        Dim n As String = "."
        Do While InStr(n, "@") = 0 And Trim(n) <> ""
            n = InputBox("E-mail para adicionar: ", "Novo destinatário")
            ' An entry such as "abc" triggers the message and prompts again. "a@b" is added and
            ' ends the loop.
            If InStr(n, "@") = 0 And Trim(n) <> "" Then
                MsgBox("e-mail inválido!")
            Else
                If Trim(n) <> "" Then
                    ' The new address is only in the list until salvar writes the selection, so it
                    ' is kept only if selected.
                    ListBox2.Items.Add(n)
                End If
            End If
        Loop
    End Sub
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        salvar(0)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        excluir()
    End Sub
    Public Sub excluir()
        Dim n1 As String
        Dim idx As Integer
        n1 = InputBox("Qual destinatário deseja excluir: ")
        If Trim(n1) = "" Then Exit Sub
        idx = -1
        For i = 0 To ListBox2.Items.Count - 1
            ' The trimmed input must equal the stored item exactly. Only the first match is
            ' removed.
            If Trim(n1) = ListBox2.Items(i) Then
                idx = i
                Exit For
            End If
        Next
        If idx >= 0 Then ListBox2.Items.RemoveAt(idx)
        ' Saving happens even when no item matched, and it shows the confirmation message.
        salvar(0)

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub
End Class
