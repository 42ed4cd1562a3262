' Lets the user edit the display settings of each tab in the project. On load it builds the list
' of tabs the current login may see. Each choice in ComboBox1 then fills the editing controls from
' INI keys named after the tab, such as "Tabpages2_fundo". Edited colors and fonts are kept on the
' buttons themselves (BackColor, ForeColor, Font) and changed by the pickers, while icon and image
' paths sit in labels. Load must set sPath1 before it selects a tab, because the selection handler
' reads the user query from that file.
Imports QuaviNo.INI
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reloads every editor control for the chosen tab. All per-tab keys live in the projeto
    ''' section of pconfig() and are named "&lt;tab&gt;_&lt;setting&gt;". Any exception ends the
    ''' rest of the load and shows "Erro ao editar-2", so controls further down keep their values
    ''' from the previous tab.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            Dim config As String = pconfig()
            ' The key is the bare tab name, so this value is the tab's own text. It goes into
            ' TextBox2, and orig copies it further down.
            Dim dss As String = INIRead(config, projeto, Trim(ComboBox1.Text), "", False, False)

            TextBox2.Text = dss

            ' Each color key may hold a hex code stored without "#" or a color name. FromHtml is
            ' tried first with "#" prepended. If it throws, the same text is read again as a name.
            Try
                Button1.BackColor = ColorTranslator.FromHtml("#" & INIRead(config, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", "", False, False))
            Catch ex As Exception
                Button1.BackColor = Color.FromName(INIRead(config, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", "", False, False))
            End Try
            Try
                Button4.BackColor = ColorTranslator.FromHtml("#" & INIRead(config, projeto, Trim(ComboBox1.Text) & "_ababackcolor", "", False, False))
            Catch ex As Exception
                Button4.BackColor = Color.FromName(INIRead(config, projeto, Trim(ComboBox1.Text) & "_ababackcolor", "", False, False))
            End Try
            Try
                Button13.ForeColor = ColorTranslator.FromHtml("#" & INIRead(config, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black", False, False))
            Catch ex As Exception
                Button13.ForeColor = Color.FromName(INIRead(config, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black", False, False))
            End Try
            Try
                ' This color comes from a project-wide key, not a per-tab one, so it looks the
                ' same whichever tab is chosen.
                Button12.BackColor = ColorTranslator.FromHtml("#" & INIRead(config, projeto, "headerbackcolorativa", "", False, False))
            Catch ex As Exception
                Button12.BackColor = Color.FromName(INIRead(config, projeto, "headerbackcolorativa", "", False, False))
            End Try
            ' An empty font string does not keep the previous tab's font. It resets the button to
            ' the font of a reference button (Button9, Button10 or Button15 for the desktop, web
            ' and mobile fonts).
            Dim cfonte As String = INIRead(config, projeto, Trim(ComboBox1.Text) & "_cfonte")
            If Trim(cfonte) <> "" Then
                Button8.Font = form1.FontFromString(cfonte)
            Else
                Button8.Font = Button9.Font
            End If
            cfonte = INIRead(config, projeto, Trim(ComboBox1.Text) & "_cfonteWeb")
            If Trim(cfonte) <> "" Then
                Button11.Font = form1.FontFromString(cfonte)
            Else
                Button11.Font = Button10.Font
            End If
            cfonte = INIRead(config, projeto, Trim(ComboBox1.Text) & "_cfontemobile")
            If Trim(cfonte) <> "" Then
                Button14.Font = form1.FontFromString(cfonte)
            Else
                Button14.Font = Button15.Font
            End If

            ' The background image key holds a full path. The path is shown in Label12 only when
            ' the file exists; otherwise the preview is cleared and hidden.
            Dim ImagemonFundo As String = INIRead(config, projeto, Trim(ComboBox1.Text) & "_fundo", "", False, False)
            If IO.File.Exists(ImagemonFundo) Then
                PictureBox1.Load(ImagemonFundo)
                Label12.Text = ImagemonFundo
                PictureBox1.Visible = True
            Else
                PictureBox1.Image = Nothing
                Label12.Text = ""
                PictureBox1.Visible = False
            End If
            Dim icone As String
            Try
                ' Unlike the background, the icon key holds only a file name, looked up under
                ' ".\TXTs\<projeto>\" relative to the current directory. Label9 keeps that bare
                ' name, matching what Button7 stores.
                icone = INIRead(config, projeto, Trim(ComboBox1.Text) & "_icone", "", False, False)
                If IO.File.Exists(".\TXTs\" & projeto & "\" & icone) Then
                    PictureBox2.Load(".\TXTs\" & projeto & "\" & icone)
                    Label9.Text = icone
                    PictureBox2.Visible = True
                Else
                    PictureBox2.Image = Nothing
                    Label9.Text = ""
                    PictureBox2.Visible = False
                End If
            Catch ex As Exception
                MsgBox("Erro ao ler o icone: " & icone & " " & ex.Message)
            End Try

            ' Desktop icon sizes default to 15 and mobile sizes to 80 when the keys are missing.
            TextBox5.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_iconew", "15", False, False)
            TextBox6.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_iconeh", "15", False, False)
            TextBox10.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_iconewmob", "80", False, False)
            TextBox9.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_iconehmob", "80", False, False)
            TextBox41.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_ftexto", "", False, False)
            TextBox42.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_itexto", "", False, False)


            TextBox8.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_ttip", "", False, False)
            ' Every "s" is removed from the tab name, so "Tabpages3" reads from the folder
            ' "Tabpage3". The memo's lines replace the "_ttip" value from the INI, and if the memo
            ' file is absent the tooltip is cleared.
            Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & ComboBox1.Text.Replace("s", "") & "\ttip.memo"
            If IO.File.Exists(arquivo) Then
                Dim arq1 As New System.IO.StreamReader(arquivo, System.Text.Encoding.Default)
                TextBox8.Text = ""
                ' A separator is added only once the text is non-blank, so leading blank lines in
                ' the memo disappear while later blank lines stay. Encoding.Default reads the file
                ' in the system's default code page.
                Do While arq1.Peek() <> -1
                    If Trim(TextBox8.Text) <> "" Then TextBox8.Text = TextBox8.Text & " " & vbCrLf
                    TextBox8.Text = TextBox8.Text & arq1.ReadLine
                Loop
                arq1.Close()
            Else
                TextBox8.Text = ""
            End If
            ' Each Checked assignment converts the INI text to Boolean through late conversion.
            ' "True" and "False" work, but any other stored text throws and ends the load through
            ' the outer Catch.
            CheckBox8.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_pnome", "False", False, False)
            CheckBox1.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_pinicial", "False", False, False)
            CheckBox5.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_pfinal", "False", False, False)
            CheckBox7.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_contemBI", "False", False, False)
            CheckBox6.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_invisivel", "False", False, False)
            CheckBox11.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_ismobile", "False", False, False)

            TextBox3.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_alturadashb", "", False, False)
            TextBox7.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_width", "", False, False)

            TextBox4.Text = INIRead(config, projeto, Trim(ComboBox1.Text) & "_rodizio", "", False, False)
            CheckBox4.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_refresh", "False", False, False)
            CheckBox10.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_original", "False", False, False)

            CheckBox9.Checked = INIRead(config, projeto, Trim(ComboBox1.Text) & "_sicone", "False", False, False)


            ' Stores the tab text exactly as loaded in the shared field orig, before the user
            ' edits TextBox2.
            orig = TextBox2.Text

            ' The nine filter names are fixed. A stored list such as "Filtro 2,Filtro 5" selects
            ' items 1 and 4, and names that match no entry are ignored.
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
            Dim filtros As String = Trim(INIRead(config, projeto, Trim(ComboBox1.Text) & "_filtros"))
            Dim i As Integer
            Dim i1 As Integer
            Dim arr
            If Trim(filtros) <> "" Then
                arr = Split(filtros, ",")
                For i = 0 To UBound(arr)
                    For i1 = 0 To ListBox1.Items.Count - 1
                        If Trim(ListBox1.Items.Item(i1)) = Trim(arr(i)) Then
                            ListBox1.SetSelected(i1, True)
                        End If
                    Next
                Next
            End If
            ' List6 is hidden by Load when identity checks are off and nobody is logged in, so the
            ' user database is queried only when the list can be shown.
            If List6.Visible Then
                List6.Items.Clear()
                Try
                    Dim querylogin As Boolean = False
                    ' A custom user query is stored encrypted in sPath1. When it is empty, the
                    ' default query lists the usuario column of the table named in
                    ' GlobalVariables.sqlu.
                    Dim sqlu As String = decifrar(INIRead(sPath1, "section", "queryuc", "", False, False))
                    If Trim(sqlu) = "" Then
                        sqlu = "Select usuario from " & GlobalVariables.sqlu
                    Else
                        querylogin = True
                    End If
                    Dim tipoUSER As String = tipou

                    Dim stringconUSER As String = pastaprojeto & "\user.mdb"
                    ' The connection string carries an "MDBPath" placeholder that is replaced with
                    ' the project's user.mdb path. The connection string is used in that form for
                    ' any database type.
                    Dim oconUSER = oconexao(Replace(conexaou, "MDBPath", stringconUSER), "", tipoUSER, "")
                    oconUSER.Open()
                    Try
                        Dim ocmdUSER = ocommand(sqlu, oconUSER, "", "", tipoUSER, "")
                        Dim ordUSER = odatareader(ocmdUSER, tipoUSER)
                        Try
                            ' Only the first column of each row is added, so a custom query must
                            ' put the user name first.
                            Do While ordUSER.Read
                                List6.Items.Add(ordUSER(0))
                            Loop
                        Finally
                            ' The nested Finally blocks close the reader and then the connection
                            ' even if reading fails. A query error is only shown in a message box,
                            ' and the handler carries on with an empty list.
                            ordUSER.Close()
                        End Try
                    Finally
                        oconUSER.Close()
                    End Try

                Catch exsql As Exception
                    MessageBox.Show(Form.ActiveForm, exsql.Message)
                End Try
                Dim configp As String = pconfigp()
                ' Allowed users are read from pconfigp(), a different file from the rest of these
                ' settings. Each listed name that matches a List6 entry is selected.
                Dim usuarios As String = Trim(INIRead(configp, projeto, Trim(ComboBox1.Text) & "_usuarios"))

                If Trim(usuarios) <> "" Then
                    Dim arr1
                    arr1 = Split(usuarios, ",")
                    For i = 0 To UBound(arr1)
                        For i1 = 0 To List6.Items.Count - 1
                            If Trim(List6.Items.Item(i1)) = Trim(arr1(i)) Then
                                List6.SetSelected(i1, True)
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
    ''' Opens the color picker seeded with the button's current color. Only the button's color
    ''' changes, and no INI value is written here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ColorDialog1.Color = Button1.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", "", False, False))
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Picks the project-wide color; it is kept on Button12, not saved per tab.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            ColorDialog1.Color = Button12.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig, projeto, "headerbackcolorativa", "", False, False))
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Works like Button1_Click but edits ForeColor, the header text color.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            ColorDialog1.Color = Button13.ForeColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black", False, False))
        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button13.ForeColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Setting FileName puts the pattern text into the dialog's name box as its starting value.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png; *.ico"
            If Open1.ShowDialog() <> DialogResult.OK Then Exit Sub

            ' SafeFileName has no folder part, so Label9 keeps only the name, which is how the
            ' icon key is read back.
            Label9.Text = Open1.SafeFileName
            ' The file is copied only when it is not already in the project's TXTs folder. An
            ' existing file of the same name is never overwritten, even though Copy is called with
            ' overwrite on.
            If Trim(Label9.Text) <> "" And IO.File.Exists(Open1.FileName) And Not IO.File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" & Label9.Text) Then
                Try
                    IO.File.Copy(Open1.FileName, pastaprojeto & "\TXTs\" & projeto & "\" & Label9.Text, True)
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try
            End If
            ' The preview loads from the path the user picked, so it still shows the image when
            ' the copy fails.
            PictureBox2.Load(Open1.FileName)
            PictureBox2.Visible = True
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the icon choice: an empty Label9 means no icon.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Label9.Text = ""
        PictureBox2.Image = Nothing
    End Sub

    ''' <summary>
    ''' A new FontDialog is made on each click and seeded with the button's font. The button's font
    ''' is the edited value.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim FontDialog1 As New FontDialog()
        FontDialog1.Font = Button8.Font
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button8.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim FontDialog1 As New FontDialog()
        FontDialog1.Font = Button11.Font
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button11.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim FontDialog1 As New FontDialog()
        FontDialog1.Font = Button14.Font
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button14.Font = FontDialog1.Font
        End If
    End Sub


    ''' <summary>
    ''' Sets up the form. It applies the login's restrictions, builds the list of tabs the login may
    ''' edit, selects the tab open in form1, and reads project-wide options.
    ''' </summary>
    Private Sub form5n_abas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' When the login's "_check14" flag is "True", the whole tab control is disabled, so
            ' settings can be viewed but not changed.
            If Trim(INIRead(sPath, projeto, LoginName & "_check14", "False", False, False)) = "True" Then
                XtraTabControl1.Enabled = False
            End If
            xlogin = LoginName

            If INIRead(sPath, projeto, "identidade", "", False, False) <> "sim" And Trim(xlogin) = "" Then
                Label2.Visible = False
                List6.Visible = False
            End If


            Dim i As Integer
            ComboBox1.Enabled = True


            Dim tab3 As String
            tab3 = INIRead(sPath, projeto, "tabpages", "", False, False)
            ' Val turns a missing or non-numeric value into 0, so "5" gives five tabs while ""
            ' falls back to form1's tab count.
            ntabpages = CInt(Val(tab3))
            If ntabpages = 0 Then
                ntabpages = form1.TabControl1.TabPages.Count
            End If
            ComboBox1.Items.Clear()
            textbox1.Items.Clear()
            sPath1 = pastaprojeto & "\Configs\config1.ini"

            ' A login whose "_tabas" flag is "True" skips the user checks below and sees every
            ' tab.
            Dim tabsp As String = Trim(INIRead(sPath, projeto, LoginName & "_tabas", "", False, False))
            Dim sqlu As String = INIRead(sPath1, "section", "sqlup", "", False, False)
            Dim selecttab As Integer = 0
            For i = 1 To ntabpages
                Dim add As Boolean = True
                Dim usuarios As String = ""
                ' Without a login, add stays True and every tab is listed. With one, a tab is
                ' listed only if its user list names the login; for users "u1,u2", login u2 sees
                ' it. An empty user list hides the tab.
                If form1.blogin Or Trim(xlogin) <> "" Then
                    If tabsp = "True" Then
                        GoTo aquitab
                    End If
                    add = False
                    If Trim(sqlu) <> "" Then
                        ' Single quotes in the project name are doubled so the SQL literal stays
                        ' closed. Only the first matching row's usuarios column is used.
                        Dim sql As String = "Select * from " & sqlu & " where tabpages='" & Trim(i) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                        Dim ocon = oconexao(conexaou, "", tipou, "")
                        Dim ordu = ExecutaSQLDataReader(sql, conexaou, tipou, False, ocon)

                        Try
                            If ordu.read Then
                                usuarios = ordu("usuarios")
                            End If
                        Finally
                            If ordu IsNot Nothing Then ordu.Close()
                            ocon.Close()
                        End Try
                    Else
                        ' With no user table configured, each tab's user list comes from the
                        ' "tabpages<N>_usuarios" key in pconfigp().
                        usuarios = Trim(INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"))
                    End If

                    If Trim(usuarios) <> "" Then
                        Dim arr = Split(usuarios, ",")
                        Dim i1 As Integer
                        add = False
                        For i1 = 0 To UBound(arr)
                            If Trim(arr(i1)) = Trim(LoginName) Then
                                add = True
                                Exit For
                            End If
                        Next
                    End If
                End If
aquitab:
                If add Then
                    ' Both lists get the same names, so they stay in step with each other.
                    ComboBox1.Items.Add("Tabpages" & Trim(i))
                    textbox1.Items.Add("Tabpages" & Trim(i))
                End If
                ' The active tab in form1 is 0-based while i is 1-based. form1 shows only the
                ' login's tabs, so its page index is also the tab's place in this list.
                If i = form1.TabControl1.SelectedTabPageIndex + 1 Then
                    selecttab = i

                End If
            Next
            ' Setting SelectedIndex raises ComboBox1_SelectedIndexChanged, which loads every field
            ' and reads sPath1, so sPath1 must already be set above. selecttab is form1's 1-based
            ' page number, so page 3 selects item 2; if no tab matched, selecttab stays 0 and the index
            ' becomes -1, leaving nothing selected.
            If selecttab - 1 < ComboBox1.Items.Count Then
                ComboBox1.SelectedIndex = selecttab - 1
            End If
            ComboBox5.Text = INIRead(sPath, projeto, "alinhar", "", False, False)
            ' A Boolean False is passed as the default and comes back as text, which is converted
            ' to Boolean.
            CheckBox34.Checked = INIRead(sPath, projeto, "mostrarrodizio", False, False, False)
            CheckBox44.Checked = INIRead(sPath, projeto, "rodiziologin", False, False, False)
            qfonte()
            ' The "nova" tag starts the creation of a new tab once. Clearing the tag stops it from
            ' running again.
            If Me.Tag = "nova" And Not free Then
                nova()
                Me.Tag = ""
            End If
            ' In free mode, the menu items to create, delete, export, import and duplicate tabs
            ' are hidden.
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

End Class
