' Provides the settings form for the application's tab pages, where each page's colours, fonts,
' icons, background image, filters and permitted users are shown and edited. On load, the form
' builds the list of tab pages the current login may see, checking a user table or an INI key for
' each page, and then selects the page that is active in form1. Each time that selection changes,
' ComboBox1_SelectedIndexChanged reads every per-page setting back from the project INI file,
' using keys made of the page name plus a suffix. The two buttons at the end pick a background
' image, copying it into the project folder, or clear it.
Imports DevExpress.Utils
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports DevExpress.Utils.Filtering.Internal
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars.ViewInfo

Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' When the "_check14" flag for this login is "True", Panel5 is disabled.
            Dim qpermite = INIRead(form1.sPath, projeto, GlobalVariables.LoginName + "_check14", "False")
            If Trim(qpermite) = "True" Then
                Panel5.Enabled = False
            End If
            Dim pconfig = form1.pconfig()
            xlogin = GlobalVariables.LoginName
            ' The identity controls are hidden only when "identidade" is not "sim" and there is
            ' also no login name.
            If Not INIRead(pconfig, projeto, "identidade") = "sim" And Trim(xlogin) = "" Then
                Label2.Visible = False
                List6.Visible = False
            End If
            ComboBox1.Enabled = True

            Dim tabpages = INIRead(pconfig, projeto, "tabpages")
            ' Val gives 0 for an empty or non-numeric value, so the page count then falls back to
            ' the number of tabs in form1.
            ntabpages = Val(tabpages)
            If ntabpages = 0 Then
                ntabpages = form1.TabControl1.TabPages.Count
            End If
            ComboBox1.Items.Clear()
            textbox1.Items.Clear()
            ' A value of "True" for this login's "_tabas" key lets the user see every page without
            ' a permission check.
            Dim a = Trim(INIRead(pconfig, projeto, GlobalVariables.LoginName + "_tabas"))
            ' When "sqlup" names a table, page permissions come from that table; otherwise they
            ' come from the INI file.
            Dim v = INIRead(form1.sPath1, "section", "sqlup")
            Dim plantelaescolhida = 0
            Dim i As Integer
            For i = 1 To ntabpages
                Dim pt = True
                Dim pusuarios As String = ""
                ' The check runs only when login is on or a login name exists. Otherwise pt stays
                ' True and every page is listed.
                If form1.blogin = True Or Trim(xlogin) <> "" Then
                    ' Jumping to poss with pt still True adds the page without reading any user
                    ' list.
                    If a = "True" Then GoTo poss
                    pt = False

                    If Trim(v) <> "" Then
                        ' Trim(i) turns the page number into text, so page 3 is matched as
                        ' tabpages='3'.
                        Dim sql = "Select * from " & v & " where tabpages='" & Trim(i) & "' and projeto='" & Replace(projeto, "'", "''") & "'"

                        Dim dr = form1.ExecutaSQLDataReader(sql, form1.conexaou, "")
                        If dr.read Then
                            pusuarios = dr("usuarios")
                        End If
                    Else
                        pusuarios = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"))
                    End If
                    ' An empty user list leaves pt False, so the page is hidden. A non-empty list
                    ' shows the page only if one of its trimmed, comma-separated names equals the
                    ' login name.
                    If Trim(pusuarios) <> "" Then
                        Dim arrusuarios As String() = Split(pusuarios, ",")
                        pt = False
                        For k = 0 To UBound(arrusuarios)
                            If Trim(arrusuarios(k)) = Trim(GlobalVariables.LoginName) Then
                                pt = True
                                Exit For
                            End If
                        Next
                    End If
                End If
poss:
                If pt = True Then
                    ComboBox1.Items.Add("Tabpages" & Trim(i))
                    textbox1.Items.Add("Tabpages" & Trim(i))
                End If
                ' This records the number of the page that is active in form1, counting from 1,
                ' even when that page is not added to the list.
                If i = form1.TabControl1.SelectedTabPageIndex + 1 Then
                    plantelaescolhida = i
                End If
            Next


            ' For example, if the third tab is active, plantelaescolhida is 3 and index 2 is
            ' selected. If no tab matched, the value is 0, and index -1 leaves nothing selected.
            If plantelaescolhida - 1 < ComboBox1.Items.Count Then
                ComboBox1.SelectedIndex = plantelaescolhida - 1
            End If

            ComboBox5.Text = INIRead(form1.sPath, projeto, "alinhar")
            ' The INI text "True" or "False" is converted to Boolean when it is assigned. The
            ' default False is used when the key is absent.
            CheckBox34.Checked = INIRead(form1.sPath, projeto, "mostrarrodizio", False)
            CheckBox44.Checked = INIRead(form1.sPath, projeto, "rodiziologin", False)
            qfonte()
            ' The "nova" tag opens a new page at once, but only outside free mode. The tag is
            ' cleared so this happens only on this load.
            If Me.Tag = "nova" And free = False Then
                nova()
                Me.Tag = ""
            End If
            ' Free mode hides the menu items that create, delete, export, import and duplicate
            ' pages.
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

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            Dim pconfig = form1.pconfig()
            Dim a As String
            ' Every key read below is the page name, for example "Tabpages2", followed by a
            ' suffix. The bare name holds the page's own text.
            Dim contemBI = INIRead(pconfig, projeto, Trim(ComboBox1.Text))
            TextBox2.Text = contemBI
            ' Colours are first read as hex by adding "#". If that parse throws, the same value is
            ' read again as a colour name, as with the default "white".
            Try
                Button4.BackColor = ColorTranslator.FromHtml("#" & INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_backcolor", "white"))
            Catch ex As Exception
                Button4.BackColor = Color.FromName(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_backcolor", "white"))
            End Try
            Try
                Button1.BackColor = ColorTranslator.FromHtml("#" & INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerbackcolor"))
            Catch ex As Exception
                Button1.BackColor = Color.FromName(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerbackcolor"))
            End Try
            Try
                Button13.ForeColor = ColorTranslator.FromHtml("#" & INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black"))
            Catch ex As Exception
                Button13.ForeColor = Color.FromName(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_headerforecolor", "black"))
            End Try
            Try
                Button12.BackColor = ColorTranslator.FromHtml("#" & INIRead(pconfig, projeto, "headerbackcolorativa"))
            Catch ex As Exception
                Button12.BackColor = Color.FromName(INIRead(pconfig, projeto, "headerbackcolorativa"))
            End Try
            ' An empty font string falls back to the font of a reference button, so each preview
            ' button shows a font even without a setting.
            a = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_cfonte")
            If Trim(a) <> "" Then
                Button8.Font = form1.FontFromString(a)
            Else
                Button8.Font = Button9.Font
            End If
            a = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_cfonteWeb")
            If Trim(a) <> "" Then
                Button11.Font = form1.FontFromString(a)
            Else
                Button11.Font = Button10.Font
            End If
            a = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_cfontemobile")
            If Trim(a) <> "" Then
                Button14.Font = form1.FontFromString(a)
            Else
                Button14.Font = Button15.Font
            End If
            Dim fundo = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_fundo")
            ' The background setting holds a full path. When the file is missing, the preview is
            ' cleared and hidden.
            If File.Exists(fundo) Then
                PictureBox1.Load(fundo)
                Label12.Text = fundo
                PictureBox1.Visible = True
            Else
                PictureBox1.Image = Nothing
                Label12.Text = ""
                PictureBox1.Visible = False
            End If
            Dim icone As String
            Try
                icone = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_icone")

                ' The icon setting is a file name only, looked up in the project's TXTs folder
                ' under the relative working path.
                If File.Exists((".\TXTs\" & projeto & "\" & icone)) Then
                    PictureBox2.Load((".\TXTs\" & projeto & "\" & icone))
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


            TextBox5.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_iconew", "15")
            TextBox6.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_iconeh", "15")
            TextBox10.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_iconewmob", "80")
            TextBox9.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_iconehmob", "80")
            TextBox41.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_ftexto", "")
            TextBox42.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_itexto", "")
            TextBox8.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_ttip", "")
            ' Removing every "s" turns "Tabpages2" into "Tabpage2", which names the folder that
            ' holds the page's tooltip memo file.
            Dim arquivomemo = form1.pastaprojeto & "\" & pasta & "\ini\" & ComboBox1.Text.Replace("s", "") & "\ttip.memo"
            If File.Exists(arquivomemo) Then
                Dim q = New StreamReader(arquivomemo, System.Text.Encoding.Default)
                TextBox8.Text = ""
                ' Lines are joined with a space and a line break. The separator is only added once
                ' the text is non-blank, so leading blank lines add nothing. When the memo file is
                ' missing, the tooltip box ends up empty.
                While q.Peek <> -1
                    If Trim(TextBox8.Text) <> "" Then
                        TextBox8.Text += " " & vbCrLf
                    End If
                    TextBox8.Text += q.ReadLine

                End While
                q.Close()
            Else
                TextBox8.Text = ""
            End If
            CheckBox8.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_pnome", False)
            CheckBox1.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_pinicial", False)
            CheckBox5.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_pfinal", False)
            CheckBox7.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_contemBI", False)
            CheckBox11.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_ismobile", False)
            TextBox3.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_alturadashb", "")
            TextBox7.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_width", "")
            TextBox4.Text = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_rodizio", "")
            CheckBox4.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_refresh", False)
            CheckBox10.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_original", False)
            CheckBox2.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_stret", False)
            CheckBox9.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_sicone", False)
            CheckBox3.Checked = INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_back", False)
            ' Keeps the page text as it was loaded in the form-level orig.
            orig = TextBox2.Text
            ListBox1.Items.Clear()
            ' The nine filter entries are fixed. The stored "_filtros" list only chooses which
            ' ones are selected.
            ListBox1.Items.Add("Filtro 1")
            ListBox1.Items.Add("Filtro 2")
            ListBox1.Items.Add("Filtro 3")
            ListBox1.Items.Add("Filtro 4")
            ListBox1.Items.Add("Filtro 5")
            ListBox1.Items.Add("Filtro 6")
            ListBox1.Items.Add("Filtro 7")
            ListBox1.Items.Add("Filtro 8")
            ListBox1.Items.Add("Filtro 9")
            Dim a1 = Trim(INIRead(pconfig, projeto, Trim(ComboBox1.Text) & "_filtros"))
            If Trim(a1) <> "" Then
                ' For example, "Filtro 2, Filtro 5" selects items 1 and 4. Names that match no
                ' entry are ignored.
                Dim ffiltros = Split(a1, ",")
                For c = 0 To UBound(ffiltros)
                    For i = 0 To ListBox1.Items.Count - 1
                        If Trim(ListBox1.Items(i)) = Trim(ffiltros(c)) Then
                            ListBox1.SetSelected(i, True)
                        End If
                    Next
                Next
            End If
            ' The user list is loaded only when the identity controls are visible.
            If List6.Visible Then
                List6.Items.Clear()

                Try
                    Dim ctipo As String
                    Dim bpuc As Boolean = False
                    ' A stored, enciphered query sets bpuc and keeps the connection type read from
                    ' the INI file. With no stored query, the default user query is used with the
                    ' type forced to "odbc".
                    Dim quser As String = decifrar(INIRead(form1.sPath1, "section", "queryuc"))
                    If Trim(quser) = "" Then
                        quser = "Select usuario from " & GlobalVariables.sqlu
                    Else
                        bpuc = True
                    End If
                    ctipo = form1.acha_tipoc(INIRead(form1.sPath1, "section", "tipo_stringODBC"))
                    If bpuc = False Then
                        ctipo = "odbc"
                    End If
                    Dim existuser = form1.pastaprojeto & "\user.mdb"
                    ' The "MDBPath" placeholder in the connection string is replaced by the
                    ' project's user.mdb path.
                    Dim oconn = form1.oconexao(Replace(form1.conexaou, "MDBPath", existuser), "", ctipo, "")
                    oconn.Open()
                    ' The Finally block closes the connection even when the query or the read
                    ' fails. The outer Catch then reports the error.
                    Try
                        Dim cmd = form1.ocommand(quser, oconn, "", "", ctipo, "")
                        Dim dr = form1.odatareader(cmd, ctipo)
                        Do While dr.Read
                            ' Only the first column of each row is added, as the user name.
                            List6.Items.Add(dr(0))
                        Loop
                        dr.Close()
                    Finally
                        oconn.Close()
                    End Try

                Catch ex As Exception
                    MessageBox.Show(Me.ActiveForm, ex.Message)
                End Try

                Dim qcaminho = form1.pconfigp()
                ' Users allowed on the page are stored in the file given by pconfigp, not in
                ' pconfig. They are selected by trimmed name, the same way as the filters.
                Dim a1u = Trim(INIRead(qcaminho, projeto, Trim(ComboBox1.Text) & "_usuarios"))
                If Trim(a1u) <> "" Then
                    Dim ffiltros = Split(a1u, ",")
                    For c = 0 To UBound(ffiltros)
                        For i = 0 To List6.Items.Count - 1
                            If Trim(List6.Items(i)) = Trim(ffiltros(c)) Then
                                List6.SetSelected(i, True)
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox("Erro ao editar-2: " & Err.Description)
        End Try


    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        'Copia o arquivo de imagem para ser usada como o fundo.
        Try
            ' The pattern is placed in FileName, so the dialog opens with it already typed in the
            ' name box.
            Open1.FileName = ("*.bmp; *.jpg; *.png")
            Open1.ShowDialog()
            ' The label shows the name only, without the folder. That same name is used for the
            ' copy made in the project folder.
            Label12.Text = Open1.SafeFileName
            If Trim(Label12.Text) <> "" And File.Exists(Open1.FileName) Then
                Try
                    ' The True argument overwrites a file of the same name. A failed copy is
                    ' reported, but the preview is still loaded from the original path.
                    File.Copy(Open1.FileName, form1.pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text, True)
                Catch ex As Exception
                    MessageBox.Show(Me.ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try
                PictureBox1.Load(Open1.FileName)
                PictureBox1.Visible = True
                If MessageBox.Show(Me.ActiveForm, "Deseja desativar o fundo em modo desenvolvimento, para não causar delay ao arrastar os objetos em tela?", projeto, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ' Checking CheckBox3 sets the "_back" option, which turns off the background
                    ' in development mode.
                    CheckBox3.Checked = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me.ActiveForm, ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clears the file name and the preview. Nothing is deleted from the project folder.
        Label12.Text = ""
        PictureBox1.Image = Nothing
    End Sub

End Class
