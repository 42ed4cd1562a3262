' Loads, edits and moves the tab pages of a project in the tab-editing form. Choosing a tab in
' ComboBox1 reads that tab's settings from the project section of form1.pconfig and fills the
' form's controls. This includes the filter list and, while List6 is shown, the user list read
' from the user database. Button2 and Button3 set or clear the background image. Button5 checks
' the destination number, takes a backup through form1.backup and calls mover. mover renames the
' tab's folders and config keys, shifts the tabs in between and rewrites references, then
' quavino.exe is started again and form1 is closed.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.VisualBasic.CallType
Imports DevExpress.LookAndFeel

Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys are the trimmed tab name plus a suffix, so a tab "Tabpages3" reads
    ''' "Tabpages3_backcolor", "Tabpages3_fundo" and so on. An exception outside the inner Try
    ''' blocks ends the load, leaving the controls after it with their previous values.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Try


            Dim arquivoconfig As String = form1.pconfig
            TextBox2.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text))
            Try
                ' A color may be stored as hex without "#" or as a color name. FromHtml is tried
                ' first, and if it throws, the same key is read again and looked up with
                ' Color.FromName.
                Button4.BackColor = System.Drawing.ColorTranslator.FromHtml("#" & INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_backcolor", "white"))
            Catch ex As Exception
                Button4.BackColor = System.Drawing.Color.FromName(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_backcolor", "white"))
            End Try

            Try
                Button1.BackColor = System.Drawing.ColorTranslator.FromHtml("#" & INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", "white"))
            Catch ex As Exception
                Button1.BackColor = System.Drawing.Color.FromName(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", "white"))
            End Try

            Try
                Button13.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" & INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black"))
            Catch ex As Exception
                Button13.ForeColor = System.Drawing.Color.FromName(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black"))
            End Try

            Try
                ' This color comes from a project-wide key rather than one per tab, and its
                ' default is empty.
                Button12.BackColor = System.Drawing.ColorTranslator.FromHtml("#" & INI.INIRead(arquivoconfig, projeto, "headerbackcolorativa", ""))
            Catch ex As Exception
                Button12.BackColor = System.Drawing.Color.FromName(INI.INIRead(arquivoconfig, projeto, "headerbackcolorativa", ""))
            End Try

            ' An empty "_cfonte" falls back to Button9's font; the web font below falls back to
            ' Button10's in the same way.
            Dim cf As String = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_cfonte")
            If Not Trim(cf) = "" Then
                Button8.Font = form1.FontFromString(cf)
            Else
                Button8.Font = Button9.Font
            End If

            cf = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_cfonteWeb")
            If Not Trim(cf) = "" Then
                Button11.Font = form1.FontFromString(cf)
            Else
                Button11.Font = Button10.Font
            End If


            ' The background path is checked as stored. A missing file clears and hides the
            ' preview instead of raising an error.
            Dim caminhoimagem As String = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_fundo")
            If File.Exists(caminhoimagem) Then
                PictureBox1.Load(caminhoimagem)
                Label12.Text = caminhoimagem
                PictureBox1.Visible = True
            Else
                PictureBox1.Image = Nothing
                Label12.Text = ""
                PictureBox1.Visible = False
            End If

            Dim i2 As String
            Try
                i2 = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_icone")
                ' Unlike the background, the icon is stored as a file name relative to
                ' .\TXTs\<project>\, which is resolved against the current directory.
                If File.Exists(".\TXTs\" & projeto & "\" & i2) Then
                    PictureBox2.Load(".\TXTs\" & projeto & "\" & i2)
                    Label9.Text = i2
                    PictureBox2.Visible = True
                Else
                    PictureBox2.Image = Nothing
                    Label9.Text = ""
                    PictureBox2.Visible = False
                End If
            Catch ex As Exception
                MsgBox("Erro ao ler o icone: " & i2 & " " & ex.Message)
            End Try


            ' Icon width and height stay as text, with 15 used when the key is absent.
            TextBox5.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_iconew", "15")
            TextBox6.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_iconeh", "15")

            TextBox41.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_ftexto")
            TextBox42.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_itexto")

            TextBox8.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_ttip")

            ' CBool turns "True", "False" or numeric text into a Boolean. Any other stored text
            ' throws into the outer handler, which stops the rest of the load.
            CheckBox8.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_pnome", "False"))

            CheckBox1.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_pinicial", "False"))
            CheckBox5.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_pfinal", "False"))
            CheckBox7.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_contemBI", "False"))
            CheckBox11.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_ismobile", "False"))

            TextBox3.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_alturadashb")
            TextBox7.Text = INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_width")

            CheckBox4.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_refresh", "False"))
            CheckBox10.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_original", "False"))
            CheckBox2.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_stret", "False"))
            CheckBox9.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_sicone", "False"))
            CheckBox3.Checked = CBool(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_back", "False"))

            ' orig holds the tab's name value as read, before any edit made in TextBox2.
            orig = TextBox2.Text


            ' The eight filter names are rebuilt on every selection, so selections left from the
            ' previous tab are cleared before the stored list is applied.
            ListBox1.Items.Clear()
            ListBox1.Items.Add("Filtro 1")
            ListBox1.Items.Add("Filtro 2")
            ListBox1.Items.Add("Filtro 3")
            ListBox1.Items.Add("Filtro 4")
            ListBox1.Items.Add("Filtro 5")
            ListBox1.Items.Add("Filtro 6")
            ListBox1.Items.Add("Filtro 7")
            ListBox1.Items.Add("Filtro 8")

            ' "_filtros" is a comma list of item texts, e.g. "Filtro 2, Filtro 5". Each entry is
            ' trimmed and compared with every item, so unknown names are ignored and a repeated
            ' name just selects the same item again.
            Dim filtros As String = Trim(INI.INIRead(arquivoconfig, projeto, Trim(ComboBox1.Text) & "_filtros"))
            If Not Trim(filtros) = "" Then
                Dim i
                i = Split(filtros, ",")
                Dim x As Integer = UBound(i)
                For y As Integer = 0 To x
                    For b As Integer = 0 To ListBox1.Items.Count - 1
                        If Trim(ListBox1.Items.Item(b)) = Trim(i(y)) Then
                            ListBox1.SetSelected(b, True)
                        End If
                    Next
                Next
            End If


            ' The user list is filled only while List6 is visible; otherwise its items and
            ' selection are left as they were.
            If List6.Visible = True Then
                List6.Items.Clear()
                Dim t As String
                Dim conu As Object = Nothing
                Dim datareaderu As Object = Nothing
                Try
                    Dim conuse As Boolean = False
                    ' The stored query is passed through decifrar. A non-empty result switches to
                    ' that query and to the connection type derived from tipo_stringODBC.
                    Dim queryu As String = decifrar(INI.INIRead(spath1, "section", "queryuc"))
                    ' When no query is configured, the default user table is read as form1 and the
                    ' login reach it (sqlu over tipou: OLE DB for user.mdb).
                    If Trim(queryu) = "" Then
                        queryu = "Select usuario from " & sqlu
                    Else
                        conuse = True
                    End If
                    Dim tipocon As String = form1.acha_tipoc(INI.INIRead(spath1, "section", "tipo_stringODBC"))

                    If conuse = False Then
                        tipocon = tipou
                    End If

                    Dim patus As String = pastaprojeto & "\user.mdb"
                    ' The "MDBPath" placeholder in the connection template is replaced by user.mdb
                    ' inside the project folder, and the first column of each returned row becomes
                    ' one List6 item.
                    conu = oconexao(Replace(conexaou, "MDBPath", patus), "", tipocon)
                    conu.Open()
                    datareaderu = odatareader(ocommand(queryu, conu, "", "", tipocon), tipocon)
                    While datareaderu.Read()
                        List6.Items.Add(datareaderu(0))
                    End While
                    conu.Close()

                Catch ex As Exception
                    MessageBox.Show(ActiveForm, ex.Message)
                Finally
                    ' The Finally block closes the reader and connection also when opening or
                    ' reading fails.
                    If datareaderu IsNot Nothing Then datareaderu.Close()
                    If conu IsNot Nothing Then conu.Close()
                End Try

                t = Trim(INI.INIRead(form1.pconfigp, projeto, Trim(ComboBox1.Text) & "_usuarios"))
                ' A list not yet moved to pconfigp stands in spath (see project.carrega).
                If t = "" Then t = Trim(INI.INIRead(spath, projeto, Trim(ComboBox1.Text) & "_usuarios"))

                ' Same matching as for the filters: a comma list of user names, each trimmed and
                ' compared with every List6 item.
                If Not Trim(t) = "" Then
                    Dim i = Split(t, ",")
                    For y As Integer = 0 To UBound(i)
                        For b As Integer = 0 To List6.Items.Count - 1
                            If Trim(List6.Items.Item(b)) = Trim(i(y)) Then
                                List6.SetSelected(b, True)
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox("Erro ao editar-2: " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Setting FileName to the pattern text pre-fills the dialog's name box. Any result other than
    ''' OK leaves the form unchanged.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click

        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"


            If Open1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' Only the bare file name goes to Label12. The image is copied under that name into
            ' the application's startup folder, replacing any file of the same name.
            Label12.Text = Open1.SafeFileName
            If (Trim(Label12.Text) <> "") And File.Exists(Open1.FileName) Then
                Try
                    ' A failed copy is only reported; the preview below still loads from the
                    ' chosen location.
                    File.Copy(Open1.FileName, Application.StartupPath & "\" & Label12.Text, True)
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try

                PictureBox1.Load(Open1.FileName)
                PictureBox1.Visible = True

                ' Answering Yes ticks CheckBox3, the box that the load code fills from the "_back"
                ' key.
                If MessageBox.Show(ActiveForm, "Deseja desativar o fundo em modo desenvolvimento, para não causar delay ao arrastar os objetos em tela?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    CheckBox3.Checked = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Clearing keeps PictureBox1 visible, whereas the load path hides it when no image file
    ''' exists.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Label12.Text = ""
        PictureBox1.Image = Nothing
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The tab number is the text from the ninth character on, so "Tabpages3" gives "3". A
        ' non-numeric result makes the click do nothing.
        Dim num As String = Mid(textbox1.Text, 9)
        If IsNumeric(num) Then
            If Val(Mid(ComboBox1.Text, 9)) = Val(num) Then
                MsgBox("Você não pode mover para a mesma aba!", vbCritical)
                Exit Sub
            End If
            ' The destination must already exist as an ini folder, so a tab can only move to a
            ' number already in use by another tab.
            If Not Directory.Exists(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Val(num)) Then
                MsgBox("A aba de destino não existe!", vbCritical)
                Exit Sub
            End If
            If MsgBox("Atenção, você moverá a tabpage: " & TextBox2.Text & " para a posição " & textbox1.Text & ", confirma? (um backup será realizado e após o procedimento, o projeto será reaberto!)", vbYesNo) = vbYes Then
                ' The backup runs before any folder or file is changed. After mover, the program
                ' is started in the project folder with the same command line and form1 is closed.
                form1.backup(1)
                mover(num)
                Dim proc = New Process
                proc.StartInfo.WorkingDirectory = pastaprojeto
                proc.StartInfo.Arguments = commandline
                proc.StartInfo.FileName = "quavino.exe"
                proc.Start()
                form1.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The steps run in order: park the tab under "_old", mark its config keys "_old", shift the
    ''' tabs between source and destination, give the parked folder and keys the destination number,
    ''' then rewrite references in the other tabs.
    ''' </summary>
    Sub mover(dest As String)
        ' Removing every lowercase "s" turns "Tabpages3" into the folder name "Tabpage3". cto is
        ' the tab's ini folder and ctd its parking folder; the cconto pair are the same under
        ' cenarios.
        Dim cto As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim ctd As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"
        Dim cconto As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim cconto1 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"


        ' Directory.Move throws when the destination exists, so leftover _old folders from an
        ' earlier run are removed first.
        If Directory.Exists(ctd) Then
            Directory.Delete(ctd, True)
        End If
        If Directory.Exists(cconto1) Then
            Directory.Delete(cconto1, True)
        End If
        ' Moving the tab's folder to "_old" leaves its number free for the shift. The cenarios
        ' folder is moved only if it exists.
        Directory.Move(cto, ctd)
        If Directory.Exists(cconto) Then
            Directory.Move(cconto, cconto1)
        End If

        Dim o As Integer = Mid(ComboBox1.Text, 9)
        ' o converts the text after the eighth character implicitly to Integer; d uses Val, so "7"
        ' gives 7.
        Dim d As Integer = Val(dest)


        Try
            Dim pcfg As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(pcfg) Then
                Dim lines As String() = File.ReadAllLines(pcfg, System.Text.Encoding.Default)
                For a As Integer = 0 To lines.Length - 1
                    ' Matching ignores case, but Replace compares case-sensitively here, so only
                    ' the "Tabpages" and "tabpages" spellings are rewritten. With o=3,
                    ' "Tabpages3_nome=x" becomes "Tabpages3_old_nome=x".
                    If InStr(LCase(lines(a)), "tabpages" & Trim(o) & "_") > 0 Or InStr(LCase(lines(a)), "tabpages" & Trim(o) & "=") > 0 Then
                        lines(a) = Replace(lines(a), "Tabpages" & Trim(o), "Tabpages" & Trim(o) & "_old")
                        lines(a) = Replace(lines(a), "tabpages" & Trim(o), "tabpages" & Trim(o) & "_old")
                    End If
                Next
                File.WriteAllLines(pcfg, lines, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar config: " & ex.Message)
        End Try

        ' Calls run from the number next to o toward d, so the first destination is o, freed
        ' above, and each later destination is the previous call's source. With o=5 and d=2 the
        ' calls are amove(4,5), amove(3,4), amove(2,3); with o=2 and d=5 they are amove(3,2),
        ' amove(4,3), amove(5,4).
        If d < o Then
            For y As Integer = o - 1 To d Step -1
                amove(y, y + 1)
            Next
        Else
            For y As Integer = o + 1 To d
                amove(y, y - 1)
            Next
        End If


        Try
            Dim pcfg1 As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(pcfg1) Then
                Dim lines As String() = File.ReadAllLines(pcfg1, System.Text.Encoding.Default)
                For a As Integer = 0 To lines.Length - 1
                    ' Because o's keys were parked under "_old", this pass moves exactly them to d
                    ' after the shift. With o=5 and d=2, "Tabpages5_old_x" becomes "Tabpages2_x".
                    If InStr(LCase(lines(a)), "tabpages" & Trim(o) & "_old") > 0 Then
                        lines(a) = Replace(lines(a), "Tabpages" & Trim(o) & "_old", "Tabpages" & Trim(d))
                        lines(a) = Replace(lines(a), "tabpages" & Trim(o) & "_old", "tabpages" & Trim(d))
                    End If
                Next
                File.WriteAllLines(pcfg1, lines, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar tabpages: " & ex.Message)
        End Try

        Dim cto1 As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(dest)
        Dim ctd1 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(dest)
        ' The parked folder takes the destination number. The cenarios move has an empty catch
        ' because cconto1 exists only when the tab had a cenarios folder.
        Directory.Move(ctd, cto1)
        Try
            Directory.Move(cconto1, ctd1)
        Catch ex As Exception

        End Try

        ' Tab d is skipped, so references are rewritten only in the other tabs' files. A tab
        ' folder that cannot be read is reported without stopping the loop.
        Dim maxab As Integer = INI.INIRead(spath, projeto, "tabpages")
        ' maxab is the tab count from spath, converted implicitly to Integer. falhou is set only
        ' by this loop and suppresses the final success message.
        Dim falhou As Boolean = False
        For a As Integer = 1 To maxab
            Try
                If Not a = d Then
                    ' All files in each tab's ini folder are scanned, and a file is written back
                    ' only when at least one of its lines changed.
                    Dim q = From f In New IO.DirectoryInfo(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(a)).EnumerateFiles("*.*") Select f
                    For Each f As IO.FileInfo In q
                        Dim lines1 As String() = File.ReadAllLines(f.FullName, System.Text.Encoding.Default)
                        Dim alterou As Boolean = False
                        For b As Integer = 0 To lines1.Length - 1
                            If InStr(LCase(lines1(b)), "tabpages" & Trim(o) & "_") > 0 Or InStr(LCase(lines1(b)), "tabpages" & Trim(o) & "=") > 0 Then
                                ' The lookahead needs "_" or "=" right after the number, so with
                                ' o=3 "tabpages30_" is left alone. The group keeps the original
                                ' casing, so with o=5 and d=2 "TabPages5_x" becomes "TabPages2_x".
                                lines1(b) = System.Text.RegularExpressions.Regex.Replace(lines1(b), "(?i)(tabpages)" & Trim(o) & "(?=[_=])", "${1}" & Trim(d))
                                alterou = True
                            End If
                        Next
                        If alterou Then
                            File.WriteAllLines(f.FullName, lines1, System.Text.Encoding.Default)
                        End If
                    Next
                End If
            Catch ex As Exception
                falhou = True
                MsgBox("Erro ao alterar referências da Tabpage" & Trim(a) & ": " & ex.Message)
            End Try
        Next

        ' Errors in the earlier config passes only show their own message and do not block this
        ' one.
        If Not falhou Then MsgBox("Procedimento concluído com sucesso, o projeto será reaberto", vbInformation)

    End Sub


End Class
