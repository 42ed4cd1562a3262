' Backs a form for editing and moving the project's tab pages. On load it reads per-project INI
' settings, or a SQL table when one is configured, to work out the user's access. It then fills
' two combo boxes with "TabpagesN" entries and applies the query box's font and colours. A move
' runs from Button5_Click into mover: the source page's folder and config keys are parked under an
' "_old" name, the pages in between shift one slot through amove, then the parked folder and keys
' take the destination number and references in the other pages' files are rewritten.
' Button5_Click takes a backup before mover and closes both this form and the main form
' afterwards.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub form5n_abas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtodos As Boolean = True
        Try

            ' A per-login key ending in "_check14" set to "True" disables the whole tab control
            ' for that user.
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check14", "False", False, False)) = "True" Then
                XtraTabControl1.Enabled = False
            End If

            xlogin = GlobalVariables.LoginName
            ' Label2 and List6 are hidden only when the "identidade" setting is not "sim" and no
            ' one is logged in.
            If INIRead(sPath, projeto, "identidade", "", False, False) <> "sim" And Trim(xlogin) = "" Then
                Label2.Visible = False
                List6.Visible = False
            End If


            ComboBox1.Enabled = True
            Dim xct As String = INIRead(sPath, projeto, "tabpages", "", False, False)
            ntabpages = Val(xct)
            ' A missing or non-numeric "tabpages" setting gives 0 through Val, so the main form's
            ' actual page count is used instead.
            If ntabpages = 0 Then ntabpages = nform.TabControl1.TabPages.Count
            ComboBox1.Items.Clear()
            textbox1.Items.Clear()
            'marcando para somente algumas telas
            Dim xct1 As Integer = 1
            Dim xcont As Integer = ntabpages

            ' sup is read as a table name, and when it is blank the user lists come from INI files
            ' instead.
            Dim sup As String = INIRead(sPath1, "section", "sqlup", "", False, False)
            sPath1 = pastaprojeto & "\Configs\config1.ini"

            Dim xpass As Boolean = True
            Dim xuser As String = ""

            For i = xct1 To xcont
                If Trim(sup) <> "" Then
                    ' Looks up the row for page i of this project, with single quotes in the
                    ' project name doubled.
                    Dim sqlx As String = "Select * from " & sup & " where tabpages='" & Trim(i) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                    Dim con As Object = oconexao(conexaou, "", tipou, "", "")
                    Dim rd As Object = ExecutaSQLDataReader(sqlx, conexaou, tipou, False, con, "")
                    If rd.read Then
                        xuser = rd("usuarios")
                    End If
                    rd.close()
                    con.close()


                Else
                    ' A user list still stored under the older file is copied to pconfigp and
                    ' deleted from sPath, so later loads read it from pconfigp.
                    xuser = Trim(INIRead(sPath, projeto, "tabpages" & Trim(i) & "_usuarios"))
                    If Trim(xuser) <> "" Then
                        INIWrite(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios", xuser, False) 'grava para gravar o novo padrão
                        INIDelete(sPath, projeto, "tabpages" & Trim(i) & "_usuarios")
                    Else
                        xuser = Trim(INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"))

                        ' A long list can continue in "_usuarios1" and "_usuarios2". The three
                        ' parts are joined with no separator, so any comma between them must be
                        ' stored in the values themselves.
                        Dim xuser1 As String = Trim(INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios1"))
                        Dim xuser2 As String = Trim(INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios2"))


                        xuser = xuser & xuser1 & xuser2
                    End If

                End If



                ' The list is comma-separated and compared trimmed and case-insensitively. One
                ' match on any page sets xpass to False for the whole form.
                If Trim(xuser) <> "" Then
                    Dim xstr As String() = Split(xuser, ",", , CompareMethod.Binary)
                    For ii = 0 To UBound(xstr)
                        If Trim(LCase(xstr(ii))) = Trim(LCase(GlobalVariables.LoginName)) Then
                            grava_log("status", xstr(ii), "", "")
                            xpass = False
                            Exit For
                        End If
                    Next
                End If
            Next
            ' Logs the overall result of the check across every page.
            grava_log("todas", CStr(xpass), "", "")
            Dim selecttab As Integer = 0
            For i = 1 To ntabpages
                Dim xpagina As Boolean = True
                If dtodos = False And xpass = False Then
                    xpagina = False
                    If Trim(sup) <> "" Then
                        Dim sqlx As String = "Select * from " & sup & " where tabpages='" & Trim(i) & "' and projeto='" & Replace(projeto, "'", "''") & "'"

                        Dim con As Object = oconexao(conexaou, "", tipou, "", "")
                        Dim rd As Object = ExecutaSQLDataReader(sqlx, conexaou, tipou, False, con, "")
                        If rd.read Then
                            xuser = rd("usuarios")
                        End If


                    Else
                        xuser = Trim(INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"))
                    End If
                    If Trim(xuser) <> "" Then
                        Dim xstr As String() = Split(xuser, ",", , CompareMethod.Binary)
                        xpagina = False
                        For ii = 0 To UBound(xstr)
                            If Trim(xstr(ii)) = Trim(GlobalVariables.LoginName) Then
                                xpagina = True
                                Exit For
                            End If
                        Next
                    Else
                        xpagina = True
                    End If
                End If
                ' The logged page number is i + 1, while the entry added below uses i.
                grava_log("status", CStr(xpagina), xuser & "/tabpage: " & Trim(i + 1), "")
                If xpagina = True Then
                    ' Entries read "Tabpages" plus the page number. Button5_Click and mover
                    ' recover the number with Mid(text, 9) because "Tabpages" is 8 characters, so
                    ' "Tabpages3" gives "3".
                    ComboBox1.Items.Add("Tabpages" & Trim(i))
                    textbox1.Items.Add("Tabpages" & Trim(i))
                End If

                ' selecttab holds the 1-based number of the page selected in the main form; when none
                ' matches it stays 0, giving index -1 and no selection.
                If i = nform.TabControl1.SelectedTabPageIndex + 1 Then
                    selecttab = i
                End If

            Next
            If selecttab - 1 < ComboBox1.Items.Count Then
                ComboBox1.SelectedIndex = selecttab - 1
            End If



            ComboBox5.Text = INIRead(sPath, projeto, "alinhar", "", False, False)

            ' The stored string "True" or "False" is converted implicitly to the Boolean checked
            ' state.
            CheckBox34.Checked = INIRead(sPath, projeto, "mostrarrodizio", CStr(False), False, False)
            CheckBox44.Checked = INIRead(sPath, projeto, "rodiziologin", CStr(False), False, False)
            qfonte()
            ' The "nova" tag runs nova() once and is then cleared, so a later load does not repeat
            ' it. Free mode skips it.
            If Me.Tag = "nova" And free = False Then
                nova()
                Me.Tag = ""
            End If

            ' Free mode hides the menu items for creating, deleting, exporting, importing and
            ' duplicating.
            If free Then
                NovaToolStripMenuItem1.Visible = False
                ExcluirToolStripMenuItem1.Visible = False
                ExportarToolStripMenuItem1.Visible = False
                ImportarToolStripMenuItem1.Visible = False
                DuplicarToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Erro ao editar-1: " & Err.Description)
        End Try


    End Sub

    Sub qfonte()
        ' A font, if one is stored, replaces textbox11's font. Colours are stored as integer ARGB
        ' values, and a value that fails CInt is ignored by the empty Catch.
        Dim cfonte = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If cfonte IsNot Nothing Then textbox11.Font = cfonte
        Dim cor1 As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If cor1 <> "" Then
            Try
                textbox11.BackColor = Color.FromArgb(CInt(cor1))
            Catch ex As Exception

            End Try
        End If
        cor1 = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If cor1 <> "" Then
            Try
                textbox11.ForeColor = Color.FromArgb(CInt(cor1))
            Catch ex As Exception

            End Try
        End If

    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Takes the destination number from an entry such as "Tabpages5". Text that is not numeric
        ' makes the click do nothing.
        Dim xn As String = Mid(textbox1.Text, 9)
        If IsNumeric(xn) = True Then
            Dim yn As Integer = CInt(xn)
            If Val(Mid(ComboBox1.Text, 9)) = Val(yn) Then
                MsgBox("Você não pode mover para a mesma aba!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The destination must already exist as a folder "TabpageN", in the singular.
            If Not Directory.Exists(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(yn)) Then
                MsgBox("A aba de destino não existe!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If MsgBox("Atenção, você moverá a tabpage: " & TextBox2.Text & " para a posição " & textbox1.Text & ", confirma? (um backup será realizado e você deverá reabrir o projeto!)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The backup runs before mover changes any folders or files, and both forms close
                ' afterwards because the page numbering on disk has changed.
                nform.backup(1, "", False, False, False)
                mover(CStr(yn))
                Me.Close()
                nform.Close()
            End If
        End If


    End Sub
    Sub mover(dest As String)
        ' Removing every "s" turns "Tabpages3" into the folder name "Tabpage3".
        Dim opt As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim npt As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"

        Dim opc As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim npc As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"
        ' Directory.Move throws if the target exists, so leftover "_old" folders are removed
        ' first.
        If Directory.Exists(npt) Then Directory.Delete(npt, True)
        If Directory.Exists(npc) Then Directory.Delete(npc, True)
        ' The source folder is parked under "_old" so its number is free for the neighbouring
        ' pages to shift into. The scenario copy is parked only if it exists.
        Directory.Move(opt, npt)
        If Directory.Exists(opc) Then Directory.Move(opc, npc)

        Dim ot As Integer = Mid(ComboBox1.Text, 9)
        Dim nd As Integer = Val(dest)

        'altera no config ini
        Try

            Dim datas() As String
            Dim security As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(security) Then
                datas = File.ReadAllLines(security, System.Text.Encoding.Default)
                For i = 0 To datas.Length - 1
                    ' Renames this page's keys in the project config, both "tabpagesN_..." and
                    ' "tabpagesN=", to "tabpagesN_old", in either casing, so the shifts below
                    ' cannot collide with them.
                    If InStr(LCase(datas(i)), "tabpages" & Trim(ot) & "_") > 0 Or InStr(LCase(datas(i)), "tabpages" & Trim(ot) & "=") > 0 Then
                        datas(i) = Replace(datas(i), "Tabpages" & Trim(ot), "Tabpages" & Trim(ot) & "_old")
                        datas(i) = Replace(datas(i), "tabpages" & Trim(ot), "tabpages" & Trim(ot) & "_old")
                    End If
                Next
                File.WriteAllLines(security, datas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar config: " & ex.Message)
        End Try

        ' The shifts start next to the freed slot and walk toward the destination. With ot=5 and
        ' nd=2 the calls are amove(4,5), amove(3,4) and amove(2,3). With ot=2 and nd=5 they are
        ' amove(3,2), amove(4,3) and amove(5,4).
        If nd < ot Then
            For i = ot - 1 To nd Step -1
                amove(i, i + 1)

            Next
        Else
            For i = ot + 1 To nd
                amove(i, i - 1)
            Next
        End If

        Try

            Dim datas() As String
            Dim security As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(security) Then
                datas = File.ReadAllLines(security, System.Text.Encoding.Default)
                For i = 0 To datas.Length - 1
                    ' The parked "_old" keys now take the destination number, for example
                    ' "tabpages5_old" becomes "tabpages2".
                    If InStr(LCase(datas(i)), "tabpages" & Trim(ot) & "_old") > 0 Then
                        datas(i) = Replace(datas(i), "Tabpages" & Trim(ot) & "_old", "Tabpages" & Trim(nd))
                        datas(i) = Replace(datas(i), "tabpages" & Trim(ot) & "_old", "tabpages" & Trim(nd))
                    End If
                Next
                File.WriteAllLines(security, datas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar tabpages: " & ex.Message)
        End Try

        Dim opt1 As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(dest)
        Dim opc1 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(dest)
        ' The parked folder becomes the destination folder. The scenario folder may never have
        ' been parked, so a failed move there is ignored.
        Directory.Move(npt, opt1)
        Try
            Directory.Move(npc, opc1)
        Catch ex As Exception

        End Try

        Dim falhou As Boolean = False
        ' The page count comes from the INI string, converted implicitly. The moved page itself is
        ' skipped.
        For i As Integer = 1 To INIRead(sPath, projeto, "tabpages")
            Try
                If i <> nd Then
                    Dim chamadas = From f As IO.FileInfo In New IO.DirectoryInfo(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(i)).EnumerateFiles("*.*")


                    For Each query In chamadas
                        Dim datas1 As String() = File.ReadAllLines(query.FullName, System.Text.Encoding.Default)
                        Dim xupd As Boolean = False
                        For ii = 0 To datas1.Length - 1
                            If InStr(LCase(datas1(ii)), "tabpages" & Trim(ot) & "_") > 0 Or InStr(LCase(datas1(ii)), "tabpages" & Trim(ot) & "=") > 0 Then
                                ' The lookahead only lets the match end before "_" or "=", so with
                                ' ot=3 the text "tabpages31" is left alone. ${1} keeps the
                                ' original casing of "tabpages".
                                datas1(ii) = System.Text.RegularExpressions.Regex.Replace(datas1(ii), "(?i)(tabpages)" & Trim(ot) & "(?=[_=])", "${1}" & Trim(nd))

                                xupd = True
                            End If
                        Next
                        ' A file is rewritten only when at least one line changed.
                        If xupd = True Then File.WriteAllLines(query.FullName, datas1, System.Text.Encoding.Default)
                    Next
                End If
            Catch ex As Exception
                ' A failure on one page is reported and the loop continues with the next page, but
                ' the final success message is suppressed.
                falhou = True
                MsgBox("Erro ao alterar referências da Tabpage" & Trim(i) & ": " & ex.Message)
            End Try

        Next

        If Not falhou Then MsgBox("Procedimento concluído com sucesso, o projeto será fechado.", MsgBoxStyle.Information)


    End Sub
End Class
