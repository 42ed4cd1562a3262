Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    '***************** variaveis globais

    Public Sub load_images()
        ' Each icon is looked up by a key in the projeto section of the spath INI file. The file
        ' name is resolved under pastaprojeto\images. A key that is missing or blank leaves that
        ' menu item's current image unchanged. All assignments share one Try, so the first file
        ' that fails to load stops the rest: items already set keep their new images and later
        ' ones keep their old ones.
        Try
            Dim x As String
            Dim sDir As String

            ' The images folder is created when absent, so the folder always exists after this
            ' call even if no key names a file.
            sDir = pastaprojeto + "\images"
            If Directory.Exists(sDir) = False Then
                Directory.CreateDirectory(sDir)
            End If


            ' The default "" makes a missing key come back empty, and the Trim test below then
            ' skips it.
            x = INIRead(spath, projeto, "imajuda", "")
            If Trim(x) <> "" Then
                ManualToolStripMenuItem.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imsair", "")
            If Trim(x) <> "" Then
                SairToolStripMenuItem.Image = System.Drawing.Image.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imexportar", "")
            If Trim(x) <> "" Then
                ExportarTelaToolStripMenuItem.Image = System.Drawing.Image.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imatualizar", "")
            If Trim(x) <> "" Then
                AtualizarEmToolStripMenuItem.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imexportar_imagem", "")
            If Trim(x) <> "" Then
                ImagemToolStripMenuItem.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imexportar_html", "")
            If Trim(x) <> "" Then
                HTMLToolStripMenuItem.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imexportar_imprimir", "")
            If Trim(x) <> "" Then
                ImprimirToolStripMenuItem1.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imexportar_email", "")
            If Trim(x) <> "" Then
                EnviarEmailToolStripMenuItem.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imfiltro", "")
            If Trim(x) <> "" Then
                ' The imfiltro key drives ToolStripMenuItem21, the only item here not named after
                ' its key.
                ToolStripMenuItem21.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If


            x = INIRead(spath, projeto, "imaba", "")
            If Trim(x) <> "" Then
                AbasToolStripMenuItem.Image = System.Drawing.Image.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "imdesenv", "")
            If Trim(x) <> "" Then
                DesenvToolStripMenuItem.Image = System.Drawing.Image.FromFile(pastaprojeto & "\images\" & x)
            End If

            x = INIRead(spath, projeto, "improjeto", "")
            If Trim(x) <> "" Then
                Projetom.Image = System.Drawing.Bitmap.FromFile(pastaprojeto & "\images\" & x)
            End If
            Exit Try
        Catch ex As Exception
            ' Any load failure, such as a missing or unreadable image file, ends up here with the
            ' exception text appended.
            MsgBox("Erro ao ler icones! " + ex.Message)
            Exit Try
        End Try
    End Sub

    Sub validaweb(serial As String)
        ' Runs the online serial check at most once per calendar month. A timestamp stored after
        ' the last successful check is compared with Now. Only the month numbers are compared. For
        ' example, a stamp in month 3 read again in month 3 sets status1 to False and skips the
        ' request.
        Try
            Dim pconfig As String
            Dim status_lic As String
            pconfig = pastaprojeto & "\Configs\config1.ini"
            ' The stamp is read through decifrar, first from Configs\config1.ini. If that is
            ' blank, it is read from the projeto section of spath.
            status_lic = decifrar(INIRead(pconfig, "Section", "status_lic"))
            If Trim(status_lic) = "" Then
                status_lic = decifrar(INIRead(spath, projeto, "status_lic"))
                ' When a serial is given and the spath key holds a value, a fresh cifrar(Now)
                ' stamp goes into config1.ini and the spath key is deleted. Later calls then read
                ' only config1.ini. The local status_lic still holds the old spath value for the
                ' month test below.
                If Trim(serial) <> "" And Trim(status_lic) <> "" Then
                    INIWrite(pconfig, "Section", "status_lic", cifrar(Now))
                    INIDelete(spath, projeto, "status_lic")
                End If
            End If
            ' status1 True means the web request is still needed. It stays True when the stamp is
            ' blank, is not a date, or falls in a different month.
            Dim status1 As Boolean = True
            grava_log("status= ", status_lic, Trim(IsDate(status_lic)))
            ' IsDate guards the Month calls, so a blank or undecipherable stamp never reaches
            ' Month.
            If IsDate(status_lic) Then
                Dim d As String = Month(status_lic)
                grava_log("statusM= ", Month(Now), Month(status_lic))
                If Val(Month(Now)) = Val(Month(status_lic)) Then
                    status1 = False
                End If
            End If

            If status1 And Trim(serial) <> "" Then
                ' The inner Catch is empty. A network or server failure therefore writes no stamp,
                ' and the check is retried on the next call while the program keeps running.
                Try
                    ' TLS 1.2 is set on ServicePointManager, which applies process-wide, before
                    ' the HTTPS request is made.
                    Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                    Dim w As New Net.WebClient()
                    ' The serial is inserted into the query string exactly as received.
                    Dim URI As String = "https://www.licencas.example/validacao/serial.aspx?param1=" & serial & "&param2=&param3=&param4=valida"
                    Dim s As String = ""
                    s = w.DownloadString(URI)

                    ' A reply starting with "nao" or "não" (first 3 characters), or with "falso"
                    ' (first 5), shows a message. End then terminates the whole application at
                    ' once.
                    If Trim(Mid(s, 1, 3)) = "nao" Or Trim(Mid(s, 1, 3)) = "não" Or Trim(Mid(s, 1, 5)) = "falso" Then
                        XtraMessageBox.Show("Acesso inválido, contate o fabricante.")
                        End
                    Else
                        ' Any other reply, including an empty one, records the current time. This
                        ' skips the check for the rest of the month.
                        INIWrite(pconfig, "Section", "status_lic", cifrar(Now))
                    End If
                Catch ex As Exception
                End Try
            End If
            Exit Sub
        Catch ex As Exception
            ' Errors outside the web request are reported only when modo is "adm"; otherwise they
            ' pass silently.
            If modo = "adm" Then MsgBox("Erro de acesso.. contate seu fabricante!")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text after the first 6 characters of the first element containing "pass1" in any
    ''' letter case. For example, "pass1=abc" gives "abc". With no match, or an empty array (UBound
    ''' -1 skips the loop), the result is "".
    ''' </summary>
    Function acha_pass(x As String()) As String
        Dim c As String = ""
        For i As Integer = 0 To UBound(x)
            If InStr(LCase(x(i)), "pass1") > 0 Then
                c = Mid(x(i), 7)
                Exit For
            End If
        Next
        Return c
    End Function


    ''' <summary>
    ''' Builds the per-project path; for projeto "vendas" the result is
    ''' pastaprojeto\Configs\configp_vendas.ini.
    ''' </summary>
    Function pconfigp() As String
        Return pastaprojeto & "\Configs\configp_" & projeto & ".ini"
    End Function

    Function pconfig() As String
        Dim x As String
        If (Not (File.Exists(pastaprojeto + "\Configs\config_" & projeto & ".ini"))) And 0 Then
            x = pastaprojeto & "\config.ini"
            Dim y = pastaprojeto & "\config.ini"

            INIWrite(spath, projeto, "path_quickinfo", INIRead(y, projeto, "path_quickinfo"))
            INIWrite(spath, projeto, "origem", INIRead(y, projeto, "origem"))
            INIWrite(spath, projeto, "destino", INIRead(y, projeto, "destino"))
            INIWrite(spath, projeto, "servidor", INIRead(y, projeto, "servidor"))
            INIWrite(spath, projeto, "login", INIRead(y, projeto, "login"))
            INIWrite(spath, projeto, "senha", INIRead(y, projeto, "senha"))
            INIWrite(spath, projeto, "widthp", INIRead(y, projeto, "widthp"))
            INIWrite(spath, projeto, "sqlclient", INIRead(y, projeto, "sqlclient"))
            INIWrite(spath, projeto, "mysqlclient", INIRead(y, projeto, "mysqlclient"))
            INIWrite(spath, projeto, "oracleclient", INIRead(y, projeto, "oracleclient"))
            INIWrite(spath, projeto, "postgreclient", INIRead(y, projeto, "postgreclient"))
            INIWrite(spath, projeto, "firebirdclient", INIRead(y, projeto, "firebirdclient"))
            INIWrite(spath, projeto, "advantageclient", INIRead(y, projeto, "advantageclient"))
            INIWrite(spath, projeto, "chart_link", INIRead(y, projeto, "chart_link"))
            INIWrite(spath, projeto, "alinhar", INIRead(y, projeto, "alinhar"))
            INIWrite(spath, projeto, "label_link", INIRead(y, projeto, "label_link"))
            INIWrite(spath, projeto, "stringODBC", INIRead(y, projeto, "stringODBC"))
            INIWrite(spath, projeto, "caption", INIRead(y, projeto, "caption"))
            INIWrite(spath, projeto, "pasta", INIRead(y, projeto, "pasta"))
            INIWrite(spath, projeto, "formatdate", INIRead(y, projeto, "formatdate"))
            INIWrite(spath, projeto, "query_combo", INIRead(y, projeto, "query_combo"))
            INIWrite(spath, projeto, "date2", INIRead(y, projeto, "date2"))
            Dim x1 As String = INIRead(y, projeto, "tabpages", "")
            INIWrite(spath, projeto, "tabpages", INIRead(y, projeto, "tabpages"))
            For i As Integer = 1 To Val(x1)
                INIWrite(spath, projeto, "tabpages" & Trim(i), INIRead(y, projeto, "tabpages" & Trim(i)))
            Next
        Else
            ' The path is returned whether or not the file exists; callers reading it through
            ' INIRead get their defaults when it is absent.
            x = pastaprojeto + "\Configs\config_" & projeto & ".ini"
        End If
        Return x
    End Function

    ''' <summary>
    ''' Sets which controls of Form_tfiltro are visible for the selected tab, using flags in the
    ''' spath INI. It then shows the form briefly so carrega_filtros, and le_filtros when sfiltro is
    ''' "True", can run, and hides it again. The first block is skipped when mfiltro is "True",
    ''' unless modo is "desenv".
    ''' </summary>
    Sub recarrega_filtros()
        If Trim(INIRead(spath, projeto, "mfiltro", "")) <> "True" Or modo = "desenv" Then
            Form_tfiltro.Label1.Visible = True
            Form_tfiltro.Label2.Visible = True

            Try
                ' SelectedTabPageIndex is zero-based and the INI keys are one-based. The second
                ' tab (index 1) therefore reads "tabpages2_pfinal".
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "")) = "True" Then
                    Form_tfiltro.ListBox2.Visible = False
                    Form_tfiltro.pick2.Visible = False
                    Form_tfiltro.Label2.Visible = False
                End If

                If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_pinicial", "")) = "True" Then
                    ' The current visibility is saved as "True" or "False" in each control's Tag
                    ' before everything is hidden. On a later call for a tab without _pinicial,
                    ' the Tag checks below restore those controls.
                    Form_tfiltro.ListBox1.Tag = Trim(Form_tfiltro.ListBox1.Visible)
                    Form_tfiltro.ListBox2.Tag = Trim(Form_tfiltro.ListBox2.Visible)
                    Form_tfiltro.pick1.Tag = Trim(Form_tfiltro.pick1.Visible)
                    Form_tfiltro.pick2.Tag = Trim(Form_tfiltro.pick2.Visible)

                    Form_tfiltro.ListBox1.Visible = False
                    Form_tfiltro.ListBox2.Visible = False
                    Form_tfiltro.pick1.Visible = False
                    Form_tfiltro.pick2.Visible = False
                    Form_tfiltro.Label1.Visible = False
                    Form_tfiltro.Label2.Visible = False
                    Form_tfiltro.ComboBox1.Visible = False
                Else
                    ' An empty ListBox1 means there is nothing to filter, so the list, label and
                    ' combo controls are hidden. The Tag restore below is also skipped.
                    If Form_tfiltro.ListBox1.Items.Count = 0 Then
                        Form_tfiltro.ListBox1.Visible = False
                        Form_tfiltro.Label1.Visible = False
                        Form_tfiltro.ListBox2.Visible = False
                        Form_tfiltro.Label2.Visible = False
                        Form_tfiltro.ComboBox1.Visible = False
                    Else
                        Dim x As String
                        ' formatdate selects the filter style. "string" or "integer" uses the list
                        ' boxes. Any other non-empty value uses date pickers. An empty value
                        ' leaves list and picker visibility as set before.
                        x = LCase(INIRead(spath, projeto, "formatdate", ""))
                        grava_log("tipo= ", x)
                        If x = "string" Or x = "integer" Then
                            grava_log("invis= ", x)
                            Form_tfiltro.pick1.Visible = False
                            Form_tfiltro.pick2.Visible = False
                            Form_tfiltro.ListBox1.Visible = True
                            Form_tfiltro.ListBox2.Visible = True
                        End If
                        If Trim(x) <> "string" And Trim(x) <> "integer" And Trim(x) <> "" Then
                            Form_tfiltro.ListBox1.Visible = False
                            Form_tfiltro.pick1.Visible = True
                            Form_tfiltro.Label1.Visible = True
                            ' pick1 takes ListBox1's position and width so that it occupies the
                            ' same spot on the filter form.
                            Form_tfiltro.pick1.Top = Form_tfiltro.ListBox1.Top
                            Form_tfiltro.pick1.Left = Form_tfiltro.ListBox1.Left
                            Form_tfiltro.pick1.RightToLeft = RightToLeft.Yes
                            Form_tfiltro.pick1.Width = Form_tfiltro.ListBox1.Width

                            grava_log("date2= ", INIRead(spath, projeto, "date2", ""))
                            ' The second picker appears only when date2 is "True" and this tab's
                            ' _pfinal is not "True". A missing _pfinal key reads as "False".
                            If INIRead(spath, projeto, "date2", "") = "True" Then
                                If Trim(INIRead(spath, projeto, "tabpages" & Trim(TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False")) <> "True" Then

                                    Form_tfiltro.pick2.Visible = True
                                    Form_tfiltro.ListBox2.Visible = False
                                    Form_tfiltro.pick2.Top = Form_tfiltro.ListBox2.Top
                                    Form_tfiltro.pick2.Left = Form_tfiltro.ListBox2.Left
                                    Form_tfiltro.pick2.Width = Form_tfiltro.ListBox2.Width
                                Else
                                    Form_tfiltro.pick2.Visible = False
                                    Form_tfiltro.ListBox2.Visible = False
                                End If
                            Else
                                Form_tfiltro.pick2.Visible = False
                                Form_tfiltro.ListBox2.Visible = False
                            End If
                        Else
                            ' For list-style or empty formats, ListBox2 and pick2 are hidden
                            ' unless date2 is "True". Even with date2 "True", they are hidden when
                            ' the tab's _pfinal is "True".
                            If INIRead(spath, projeto, "date2", "") = "True" Then
                                If Trim(INIRead(spath, projeto, "tabpages" & Trim(TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False")) = "True" Then
                                    Form_tfiltro.pick2.Visible = False
                                    Form_tfiltro.ListBox2.Visible = False
                                End If
                            Else
                                Form_tfiltro.pick2.Visible = False
                                Form_tfiltro.ListBox2.Visible = False
                            End If
                        End If
                        ' The Tags are applied last, so controls saved as visible by an earlier
                        ' _pinicial tab come back even if the steps above hid them.
                        If Form_tfiltro.ListBox1.Tag = "True" Then
                            Form_tfiltro.ListBox1.Visible = True
                        End If
                        If Form_tfiltro.ListBox2.Tag = "True" Then
                            Form_tfiltro.ListBox2.Visible = True
                        End If
                        If Form_tfiltro.pick1.Tag = "True" Then
                            Form_tfiltro.pick1.Visible = True
                        End If
                        If Form_tfiltro.pick2.Tag = "True" Then
                            Form_tfiltro.pick2.Visible = True
                        End If
                    End If
                End If


                ' The form is shown before loading. Any exception in this block is swallowed, so
                ' the remaining steps, including Hide, are skipped.
                Form_tfiltro.Show()
                Form_tfiltro.Panel1.Visible = True

                Form_tfiltro.carrega_filtros()

                If INIRead(spath, projeto, "sfiltro", "") = "True" Then
                    Form_tfiltro.le_filtros()
                End If
                Form_tfiltro.Hide()
            Catch ex As Exception

            End Try
        End If


        ' An empty tabp whose tab has _original set to "True" gets its period and filters loaded.
        ' This runs whatever mfiltro says. Me.Focus returns focus to the main form between the two
        ' loads.
        If tabp.Controls.Count = 0 Then
            If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_original", "")) = "True" Then
                Form_tfiltro.Show()
                Form_tfiltro.carrega_periodo()

                Me.Focus()
                Form_tfiltro.carrega_filtros()

                Form_tfiltro.Hide()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads the file named by txt, relative to pastaprojeto, as UTF-8. The lines are joined with a
    ''' space before each one. For example, lines "SELECT *" and "FROM t" give " SELECT * FROM t". A
    ''' missing file returns "".
    ''' </summary>
    Public Function pegasql(txt As String) As String
        Dim x As String = ""

        If System.IO.File.Exists(pastaprojeto & "\" & txt) Then
            Dim file As New System.IO.StreamReader(pastaprojeto & "\" & txt, System.Text.Encoding.GetEncoding("UTF-8"))
            Dim line As String = ""

            ' Peek returns -1 at end of stream, which ends the loop after the last line.
            Do While file.Peek <> -1
                line = line & " " & file.ReadLine 'Aqui armazeno todas as linhas
            Loop
            file.Close()
            x = line
        End If
        Return x
    End Function


End Class
