' Loads and edits the display settings of one tab, picked by name in ComboBox1, from the project
' section of the config file. Each setting sits under the trimmed tab name plus a suffix such as
' "_icone" or "_refresh". Loaded values go onto the form's controls: colors onto buttons, fonts
' onto buttons, images into picture boxes, and flags into checkboxes. The click handlers change
' those controls through color, font and file dialogs, so each control holds the current choice.
' le_users fills List6 from an LDAP directory or a SQL user table, after which the tab's stored
' users are selected.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception that escapes the inner Try blocks ends up in the outer Catch, which skips
    ''' every setting not yet loaded. An example is a checkbox value that is not a Boolean string.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            Dim configini = pconfig()
            Dim s As String = INIRead(configini, projeto, Trim(ComboBox1.Text), "", False, False)
            TextBox2.Text = s

            Try
                ' A hex value such as "FF0000" parses as "#FF0000". A named value such as "Red"
                ' makes the hex parse throw, so the Catch reads the same key again through
                ' Color.FromName.
                Button1.BackColor = ColorTranslator.FromHtml("#" + INIRead(configini, projeto, Trim(ComboBox1.Text) + "_headerbackcolor", "", False, False))
            Catch ex As Exception
                Button1.BackColor = Color.FromName(INIRead(configini, projeto, Trim(ComboBox1.Text) + "_headerbackcolor", "", False, False))
            End Try

            Try
                Button4.BackColor = ColorTranslator.FromHtml("#" + INIRead(configini, projeto, Trim(ComboBox1.Text) + "_ababackcolor", "", False, False))
            Catch ex As Exception
                Button4.BackColor = Color.FromName(INIRead(configini, projeto, Trim(ComboBox1.Text) + "_ababackcolor", "", False, False))
            End Try

            Try
                ' Passes "black" as the fourth argument here, and for the fallback read too,
                ' unlike the two back colors above.
                Button13.ForeColor = ColorTranslator.FromHtml("#" + INIRead(configini, projeto, Trim(ComboBox1.Text) + "_headerforecolor", "black", False, False))
            Catch ex As Exception
                Button13.ForeColor = Color.FromName(INIRead(configini, projeto, Trim(ComboBox1.Text) + "_headerforecolor", "black", False, False))
            End Try

            Try
                ' Has no tab prefix, so this one color is read from the same key whichever tab is
                ' selected.
                Button12.BackColor = ColorTranslator.FromHtml("#" + INIRead(configini, projeto, "headerbackcolorativa", "", False, False))
            Catch ex As Exception
                Button12.BackColor = Color.FromName(INIRead(configini, projeto, "headerbackcolorativa", "", False, False))
            End Try

            ' Each of the three fonts goes back to a fixed reference button's font when its key is
            ' blank. Button9 serves desktop, Button10 web and Button15 mobile, so a previous tab's
            ' font never carries over.
            Dim sfonte As String = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_cfonte")
            If Trim(sfonte) <> "" Then
                Button8.Font = form1.FontFromString(sfonte)
            Else
                Button8.Font = Button9.Font
            End If
            sfonte = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_cfonteWeb")
            If Trim(sfonte) <> "" Then
                Button11.Font = form1.FontFromString(sfonte)
            Else
                Button11.Font = Button10.Font
            End If
            sfonte = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_cfontemobile")
            If Trim(sfonte) <> "" Then
                Button14.Font = form1.FontFromString(sfonte)
            Else
                Button14.Font = Button15.Font
            End If

            Dim sfundo As String = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_fundo", "", False, False)
            ' The background is stored as a full path, and its preview is shown only when that
            ' file exists.
            If File.Exists(sfundo) Then
                PictureBox1.Load(sfundo)

                Label12.Text = sfundo
                PictureBox1.Visible = True
            Else
                PictureBox1.Image = Nothing
                Label12.Text = ""
                PictureBox1.Visible = False
            End If


            Dim sicone As String
            Try
                sicone = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_icone", "", False, False)

                ' The icon is stored as a bare file name and resolved under .\TXTs\<projeto>\,
                ' relative to the current directory, which is why Button7 copies picked icons into
                ' the project's TXTs folder.
                If (File.Exists(".\TXTs\" & projeto & "\" & sicone)) Then
                    PictureBox2.Load((".\TXTs\" & projeto & "\" & sicone).Replace("\"c, IO.Path.DirectorySeparatorChar)) ' Mono: no backslash path

                    Label9.Text = sicone
                    PictureBox2.Visible = True
                Else
                    PictureBox2.Image = Nothing
                    Label9.Text = ""
                    PictureBox2.Visible = False
                End If
            Catch ex As Exception
                ' A failure here only reports the icon name and lets the rest of the settings keep
                ' loading.
                MsgBox("Erro ao ler o icone: " & sicone & " " & ex.Message)
            End Try


            ' Icon sizes are read with "15" passed for the desktop keys and "80" for the mobile
            ' keys.
            TextBox5.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_iconew", "15", False, False)
            TextBox6.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_iconeh", "15", False, False)

            TextBox10.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_iconewmob", "80", False, False)
            TextBox9.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_iconehmob", "80", False, False)

            TextBox41.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_ftexto", "", False, False)
            TextBox42.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_itexto", "", False, False)

            TextBox12.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_tabelaedicao", "", False, False)

            TextBox8.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_ttip", "", False, False)
            ' The memo path takes the raw ComboBox text with every lowercase "s" removed, so it
            ' does not follow the trimmed key prefix used for the INI reads.
            Dim sttip As String = pastaprojeto & "\" & pasta & "\ini\" & ComboBox1.Text.Replace("s", "") & "\ttip.memo"
            ' Memo lines replace the INI "_ttip" value, with " " plus CRLF between entries. If
            ' no memo file exists, the box is cleared, so the INI "_ttip" value is dropped.
            If File.Exists(sttip) Then 'Recupera tooltip
                Dim leitor As New StreamReader(sttip, System.Text.Encoding.Default)
                TextBox8.Text = ""
                Do While leitor.Peek <> -1
                    If Trim(TextBox8.Text) <> "" Then
                        TextBox8.Text = TextBox8.Text & " " & vbCrLf
                    End If
                    TextBox8.Text = TextBox8.Text & leitor.ReadLine
                Loop
                leitor.Close()
            Else
                TextBox8.Text = ""
            End If

            ' Each string read is converted implicitly to Boolean. "True" or "False" works in
            ' either case, and the "False" argument covers a missing key; any other text throws
            ' into the outer Catch.
            CheckBox2.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_abririniciar", "False", False, False)
            CheckBox8.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_pnome", "False", False, False)
            CheckBox1.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_pinicial", "False", False, False)
            CheckBox5.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_pfinal", "False", False, False)
            CheckBox7.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_contemBI", "False", False, False)
            CheckBox6.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_invisivel", "False", False, False)
            CheckBox11.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_ismobile", "False", False, False)
            TextBox3.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_alturadashb", "", False, False)
            TextBox7.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_width", "", False, False)
            Me.TextBox4.Text = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_rodizio", "", False, False)
            CheckBox4.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_refresh", "False", False, False)
            CheckBox10.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_original", "False", False, False)
            CheckBox9.Checked = INIRead(configini, projeto, Trim(ComboBox1.Text) + "_sicone", "False", False, False)

            ' Snapshot of TextBox2 taken after the whole tab has loaded.
            orig = TextBox2.Text

            ' The list is rebuilt on each tab change, so selections from the previous tab are
            ' dropped before the stored ones are applied.
            ListBox1.Items.Clear()
            ListBox1.Items.Add("Filtro 1")
            ListBox1.Items.Add("Filtro 2")
            ListBox1.Items.Add("Filtro 3")
            ListBox1.Items.Add("Filtro 4")
            ListBox1.Items.Add("Filtro 5")
            ListBox1.Items.Add("Filtro 6")
            ListBox1.Items.Add("Filtro 7")
            ListBox1.Items.Add("Filtro 8")
            ListBox1.Items.Add("Filtro 9")

            ' A stored value of "Filtro 2, Filtro 5" splits into two names that are trimmed and
            ' matched, selecting indices 1 and 4. Names that match no entry are ignored.
            Dim sfiltro As String = Trim(INIRead(configini, projeto, Trim(ComboBox1.Text) + "_filtros"))
            If Trim(sfiltro) <> "" Then
                Dim arr
                arr = Split(sfiltro, ",")
                For i As Integer = 0 To UBound(arr)
                    For cont_list As Integer = 0 To ListBox1.Items.Count - 1
                        If Trim(ListBox1.Items(cont_list)) = Trim(arr(i)) Then
                            ListBox1.SetSelected(cont_list, True)
                        End If
                    Next
                Next
            End If

            ' Users load only while List6 is shown, and the selection comes from the pconfigp()
            ' file rather than pconfig().
            If List6.Visible = True Then
                le_users(conexaou)
                Dim suser As String = Trim(INIRead(pconfigp(), projeto, Trim(ComboBox1.Text) + "_usuarios"))
                If Trim(suser) <> "" Then
                    Dim arr
                    arr = Split(suser, ",")
                    For i As Integer = 0 To UBound(arr)
                        For cont_list As Integer = 0 To List6.Items.Count - 1
                            If Trim(List6.Items(cont_list)) = Trim(arr(i)) Then
                                List6.SetSelected(cont_list, True)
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
    ''' Fills List6 from the first source that applies, either a configured AD domain or the SQL
    ''' user store. It may overwrite the shared conexaou, tipou and sqlu on the way. If the
    ''' connection or the query fails, it closes the whole form.
    ''' </summary>
    Public Sub le_users(ByVal con As String)
        Try
            List6.Items.Clear()
            Dim ssql As String

            'Busca no users do ldap
            Dim sdominioad As String = Trim(INIRead(pastaprojeto & "\configs\config_geral.ini", "geral", "dominio_ad", "", False, False))
            ' With a domain set, the LDAP path is used and the method returns before any SQL code
            ' runs.
            If sdominioad <> "" Then
                Dim path As String = sdominioad
                Dim Domain As String = "LDAP://"
                If path = "" Then
                    path = Environment.UserDomainName
                End If

                Dim entry As New System.DirectoryServices.DirectoryEntry(Domain & path)
                Dim mySearcher As New System.DirectoryServices.DirectorySearcher(entry)
                ' The searcher has no filter set, so it takes DirectorySearcher's default
                ' "(objectClass=*)". Only results with a non-blank SAMAccountName are added.
                Dim allUsers As System.DirectoryServices.SearchResultCollection = mySearcher.FindAll()

                For Each Item As System.DirectoryServices.SearchResult In allUsers
                    If snull(Item.GetDirectoryEntry().Properties("SAMAccountName").Value, "") <> "" Then
                        List6.Items.Add(snull(Item.GetDirectoryEntry().Properties("SAMAccountName").Value, ""))
                    End If

                Next
                Exit Sub
            End If

            'carrega nos usuários do BI
            ssql = decifrar(INIRead(sPath1, "section", "queryuc", "", False, False))
            If Trim(ssql) = "" Then
                If File.Exists(pastaprojeto & "\user.db") Then
                    sqlu = "UserFenraVel"
                End If
                ssql = "Select usuario from " & sqlu & " group by usuario order by usuario"
            End If

            ' A configured "conexaou" wins, with its type taken from acha_tipoc or else "sqlite".
            ' When it is blank and user.db exists, a SQLite string for that file is built. When
            ' neither applies, conexaou and tipou keep their current values.
            Dim cu As String = Trim(decifrar(INIRead(sPath1, "section", "conexaou", "", False, False)))
            Dim tu As String = ""
            If cu = "" Then
                If File.Exists(pastaprojeto & "\user.db") Then
                    Dim path As String = pastaprojeto & "\user.db"
                    conexaou = "Provider=SQLite; Data Source =" & path & ";Version=3;"
                End If
            End If

            If cu <> "" Then
                tu = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "", False, False))
                conexaou = cu
                If tu <> "" Then
                    tipou = tu
                Else
                    tipou = "sqlite"
                End If
            End If

            Dim ocon1 = oconexao(conexaou, "", tipou, "", "") 'abre conexao SQL
            If ocon1 Is Nothing Then
                MsgBox("Erro de conexão ao cadastro do usuário!")
                Me.Close()
                Exit Sub
            End If

            Dim dr1 = ExecutaSQLDataReader(ssql, conexaou, tipou, False, ocon1, "")
            If dr1 Is Nothing Then
                MsgBox("Erro de query externa ao cadastro do usuário!")
                Me.Close()
                Exit Sub
            End If

            grava_log("con1=", "***", "tipo: " & tipou & " / " & ssql, "")
            Try
                ' Each stored user name is decrypted and trimmed before display. A read error is
                ' swallowed, so List6 keeps the names read so far, and the Finally block closes
                ' the reader and the connection.
                Do While dr1.Read()
                    List6.Items.Add(Trim(decifrar(dr1("usuario"))))
                Loop
            Catch ex As Exception
            Finally
                dr1.close()
                ocon1.close()
            End Try
            dr1.close()

        Catch ex As Exception
            MsgBox("Erro ao ler usuário: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The dialog opens on the button's current color, so Cancel leaves it unchanged. The chosen
    ''' color lives on the button itself.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ColorDialog1.Color = Button1.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig(), projeto, Trim(ComboBox1.Text) + "_headerbackcolor", "", False, False))
        End Try
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            Button1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the active-header color, which has no tab prefix.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            ColorDialog1.Color = Button12.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig(), projeto, "headerbackcolorativa", "", False, False))
        End Try
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it edits ForeColor, so the header text color is kept on Button13.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            ColorDialog1.Color = Button13.ForeColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig(), projeto, Trim(ComboBox1.Text) + "_headerforecolor", "black", False, False))
        End Try
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            Button13.ForeColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' FileName is set to a wildcard pattern so the dialog opens listing image files.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png; *.ico"
            If Open1.ShowDialog() <> DialogResult.OK Then Exit Sub

            Label9.Text = Open1.SafeFileName

            ' The copy runs only when the project folder has no file of that name yet, so an
            ' existing icon there is never replaced. Label9 keeps just the file name, to match the
            ' lookup in the tab-load code.
            If Trim(Label9.Text) <> "" And File.Exists(Open1.FileName) And Not File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" & Label9.Text) Then
                Try
                    System.IO.File.Copy(Open1.FileName, pastaprojeto & "\TXTs\" & projeto & "\" & Label9.Text, True)
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try
            End If
            ' The preview loads from the picked location, so it shows even when the copy failed.
            PictureBox2.Load(Open1.FileName)

            PictureBox2.Visible = True
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the icon name and image but leaves PictureBox2's visibility as it is.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Label9.Text = ""
        PictureBox2.Image = Nothing
    End Sub

    ''' <summary>
    ''' Desktop font for the tab, loaded from "_cfonte". It uses the same dialog-then-assign pattern
    ''' as Button11 (web, "_cfonteWeb") and Button14 (mobile, "_cfontemobile").
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim f As New FontDialog
        f.Font = Button8.Font
        If f.ShowDialog = DialogResult.OK Then
            Button8.Font = f.Font
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim f As New FontDialog
        f.Font = Button11.Font
        If f.ShowDialog = DialogResult.OK Then
            Button11.Font = f.Font
        End If
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim f As New FontDialog
        f.Font = Button14.Font
        If f.ShowDialog = DialogResult.OK Then
            Button14.Font = f.Font
        End If
    End Sub
End Class
