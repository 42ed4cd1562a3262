' Handles project maintenance from one form, all keyed by the shared `projeto`, `pastaprojeto` and
' `sPath` values. It deletes a project's files, folders, configs and menu entry, and stores
' notification colors and ODBC connection choices in the project's INI section. It also launches
' `agendador.exe` to e-mail reports, checks webservice keys by parsing the response text, adds a
' new menu panel, and opens the filter form. Project settings are read and written through
' `INIRead`/`INIWrite` using a path, a section and a key. Menu entries are `panelN` sections in
' `menuBI_config.ini`.
Imports System.IO

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing is removed unless the user answers Yes. Each group of deletions has its own Try with
    ''' an empty Catch, so a missing folder or a locked file in one group does not stop the groups
    ''' after it.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Dim a As String
        If MsgBox("Deseja realmente excluir o projeto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim arq As String
            Try
                ' Two batch shortcuts may exist in `BATs`: `AtalhoBI_<projeto>.bat` and
                ' `AtalhoBI_<projeto>_cliente.bat`.
                arq = pastaprojeto & "\BATs\AtalhoBI_" & projeto & ".bat"
                If System.IO.File.Exists(arq) = True Then
                    System.IO.File.Delete(arq)
                End If
                arq = pastaprojeto & "\BATs\AtalhoBI_" & projeto & "_cliente.bat"
                If System.IO.File.Exists(arq) = True Then
                    System.IO.File.Delete(arq)
                End If
            Catch ex As Exception

            End Try

            ' Each recursive delete throws if its folder is absent. That exception is swallowed,
            ' so projects that never created `datasources`, `txts` or `cenarios` still pass
            ' through.
            Try
                Directory.Delete(pastaprojeto & "\" & projeto, True)
            Catch ex As Exception

            End Try
            Try
                Directory.Delete(pastaprojeto & "\datasources\" & projeto, True)
            Catch ex As Exception

            End Try
            Try
                Directory.Delete(pastaprojeto & "\txts\" & projeto, True)
            Catch ex As Exception

            End Try
            Try
                Directory.Delete(pastaprojeto & "\cenarios\" & projeto, True)
            Catch ex As Exception

            End Try


            Try
                ' The suffix is joined straight onto the name, so for `projeto` "vendas" the files
                ' are "vendasfill.jpg" and "vendas.jpg".
                If System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") = True Then
                    System.IO.File.Delete(pastaprojeto & "\images\" & projeto & "fill.jpg")
                End If
                If System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") = True Then
                    System.IO.File.Delete(pastaprojeto & "\images\" & projeto & ".jpg")
                End If

            Catch ex As Exception
            End Try
            ' The audit record is written whether or not the deletions above succeeded, and it
            ' comes before the config files are removed.
            grava_auditoria(projeto, "projeto", nform.login, "excluido")

            Dim afq As String
            Try
                afq = pastaprojeto & "\configs\config_" & projeto & ".ini"
                ' This delete has no Exists check. If it throws, the `.dll` and `configp_`
                ' deletions below are skipped by the same Try.
                System.IO.File.Delete(afq)
                afq = pastaprojeto & "\configs\config_" & projeto & ".dll"
                If System.IO.File.Exists(afq) = True Then
                    System.IO.File.Delete(afq)
                End If
                afq = pastaprojeto & "\configs\configp_" & projeto & ".ini"
                If System.IO.File.Exists(afq) = True Then
                    System.IO.File.Delete(afq)
                End If
            Catch ex As Exception

            End Try

            ' `a` stays "" when no panel matches. A match stores the index as text, e.g. 7 becomes
            ' "7". The comparison with `TextBox1.Text` is exact and case-sensitive.
            a = ""
            Dim sqt As String = pastaprojeto & "\configs\menuBI_config.ini"
            Dim rt As String
            For hht = 0 To 200
                rt = INIRead(sqt, "panel" & Trim(hht), "modulo")
                If (Trim(rt) <> "" And rt = TextBox1.Text) Then
                    a = hht
                    Exit For
                End If
            Next

            If (a <> "") Then
                ' This name differs only in letter case from `sqt`, so on Windows it refers to the
                ' same file.
                Dim strFile As String = pastaprojeto & "\configs\MenuBI_config.ini"
                Dim sNode As String = "panel" & Trim(a)
                INIDeleteSec(strFile, sNode)
            End If

            ' `Tag` is set only on the confirmed path; answering No leaves it as it was.
            Me.Tag = "excluir"
            MsgBox("Exclusão concluída!")

        End If
    End Sub
#Region "teste"
    ''' <summary>
    ''' Scans `panel0` through `panel300` and returns the first index whose `modulo` equals the
    ''' argument, or -1 if none does. With no declared return type, the result is returned as
    ''' Object.
    ''' </summary>
    Function achamenu(ByVal modulo As String)
        Dim sqt As String = pastaprojeto & "\configs\menuBI_config.ini"
        Dim rt As String
        For hht = 0 To 300
            rt = INIRead(sqt, "panel" & Trim(hht), "modulo")
            If (Trim(rt) <> "" And rt = modulo) Then
                Return hht
            End If
        Next
        Return -1
    End Function

    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Try
            ' An empty or malformed stored value makes this throw. The error is swallowed, and the
            ' dialog keeps whatever color it last held.
            ColorDialog1.Color = ColorTranslator.FromHtml(INIRead(sPath, projeto, "notecolor"))
        Catch ex As Exception

        End Try

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The background color is saved as HTML text, either a name such as "Red" for known
            ' colors or a hex form such as "#1A2B3C".
            INIWrite(sPath, projeto, "notecolor", ColorTranslator.ToHtml(ColorDialog1.Color))
            MsgBox("COr da notificação, fundo, salva!")
        End If
        Exit Sub

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Try
            ' Same flow as the background picker, but under the key `notefcolor`, which holds the
            ' letter color.
            ColorDialog1.Color = ColorTranslator.FromHtml(INIRead(sPath, projeto, "notefcolor"))
        Catch ex As Exception

        End Try


        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            INIWrite(sPath, projeto, "notefcolor", ColorTranslator.ToHtml(ColorDialog1.Color))
            MsgBox("COr da notificação, letras, salva!")
        End If
        Exit Sub

    End Sub
#End Region

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        altera_conexao()

    End Sub

    ''' <summary>
    ''' Clears and locks `TextBox35`, then picks a case from the translated combo text. "Conexão do
    ''' Projeto" shows the project's `stringODBC`. "Customizada" unlocks the box for manual entry.
    ''' Any other value is used as an INI section name, and its `nome_stringODBC` is read.
    ''' </summary>
    Sub altera_conexao()
        TextBox35.Enabled = False
        TextBox35.Text = ""
        If (acha_idioma(ComboBox2.Text) = "Conexão do Projeto") Then
            TextBox35.Text = INIRead(sPath, projeto, "stringODBC")
            Exit Sub
        ElseIf (acha_idioma(ComboBox2.Text) = "Customizada") Then
            TextBox35.Enabled = True
            Exit Sub
        Else
            TextBox35.Text = INIRead(sPath, acha_idioma(ComboBox2.Text), "nome_stringODBC")
        End If

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        FolderBrowserDialog1.Description = acha_idioma("Selecione a pasta de Relatórios" & vbCrLf & "            ")
        ' The key depends on the main form's selected tab: index 0 reads
        ' `tabpages1_caminhorelatorio`.
        Dim s_pr As String = Trim(INIRead(sPath, projeto, "tabpages" + Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1)) + "_caminhorelatorio"))
        ' This fallback applies only when no report path is stored for that tab.
        FolderBrowserDialog1.SelectedPath = pastaprojeto & ".\temp"
        If Trim(s_pr) <> "" Then
            FolderBrowserDialog1.SelectedPath = s_pr
        End If

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox47.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub SimpleButton5_Click_1(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim destinatarios As String = ""
        ' Recipients are the selected `ListBox2` items joined with ";", e.g. "a@x;b@y".
        For pp = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(destinatarios) <> "" Then
                destinatarios = destinatarios & ";"
            End If
            destinatarios = destinatarios & ListBox2.SelectedItems(pp)
        Next

        Dim abas As String = ""
        For pp = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(abas) <> "" Then
                abas = abas & ";"
            End If
            ' Each selected tab becomes "tabpage" plus its `acha_tabi` index plus one; an index of
            ' 2 gives "tabpage3".
            abas = abas & "tabpage" & Trim(acha_tabi(ListBox3.SelectedItems(pp)) + 1)
        Next
        Dim relatorios As String = abas
        Dim components As String = ""


        For pp = 0 To ListBox6.SelectedItems.Count - 1
            If Trim(components) <> "" Then
                components = components & ";"
            End If
            ' Every component is prefixed with the whole tab list and "|". The "<first selected
            ' tab>/" prefix is stripped from the item, so tab "Vendas" and item "Vendas/Grafico1"
            ' give "tabpage3|Grafico1".
            components = components & relatorios & "|" & (Replace(ListBox6.SelectedItems(pp), ListBox3.SelectedItem & "/", ""))
        Next

        ' This warns and stops; the e-mail is not sent.
        If (components <> "" AndAlso ListBox3.SelectedItems.Count > 1) Then
            MsgBox("Apenas 1 aba por componentes de cada vez é permitido para exportação com items!")
            Exit Sub
        End If

        ' `tp` is appended directly to the `ListBox1` item, giving e.g. "PDF=" or "PDF=imagem".
        Dim tp As String = "="
        If (CheckBox44.Checked = True) Then
            tp = "=imagem"
        End If

        Dim ts As String = "="
        If (CheckBox57.Checked = True) Then
            ts = "somenteanexo"
        End If
        Dim login_str As String = ""
        If (nform.xlogin <> "") Then
            login_str = "/login=" & nform.xlogin
        End If

        Dim Process1 As New Process

        Process1.StartInfo.WorkingDirectory = pastaprojeto
        ' The fields after "/enviaemail:=" are joined by "=" in this order: tabs, recipients,
        ' `TextBox17` text, `ListBox1` item plus `tp`, `ts`, components, and `CheckBox4` as "True"
        ' or "False". The scheduler is started without waiting for it to finish.
        Process1.StartInfo.Arguments = projeto & login_str & "/enviaemail:=" & relatorios & "=" & destinatarios & "=" & TextBox17.Text & "=" & ListBox1.SelectedItem & tp & "=" & ts & "=" & components & "=" & CheckBox4.Checked
        Process1.StartInfo.FileName = "agendador.exe"
        Process1.Start()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub


    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Same three cases as `altera_conexao`, but the box is not cleared first. Choosing
        ' "Customizada" therefore keeps the previous text.
        TextBox52.Enabled = False
        If (acha_idioma(ComboBox3.Text) = "Conexão do Projeto") Then
            TextBox52.Text = INIRead(sPath, projeto, "stringODBC")
            Exit Sub
        ElseIf (acha_idioma(ComboBox3.Text) = "Customizada") Then
            TextBox52.Enabled = True
            Exit Sub
        Else
            TextBox52.Text = INIRead(sPath, acha_idioma(ComboBox3.Text), "nome_stringODBC")
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If (Trim(TextBox51.Text) = "" Or Trim(TextBox53.Text) = "" Or Trim(TextBox54.Text) = "") Then
            MsgBox("Digite os 3 campos WS requeridos!")
            Exit Sub
        End If

        Dim url As String = TextBox51.Text
        Dim param As String

        ' The three required fields go into the query string as `chave` and `chavepropria`.
        ' `TextBox55` is checked later against the reply.
        param = "?chave=" & TextBox53.Text & "&chavepropria=" & TextBox54.Text

        Dim client As New Net.WebClient
        ' A network or HTTP failure is shown and ends the check.
        Dim dadosxml As String = ""
        Try
            dadosxml = client.DownloadString(url & param)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            client.Dispose()
        End Try

        Dim resp As Integer
        Dim contra As Integer
        Dim errorretorno As Integer
        Dim errorretorno_texto As Object
        ' The reply is parsed as plain text. `InStr` positions are 1-based, and 0 means the
        ' substring was not found.
        contra = InStr(dadosxml, "contraChave")
        resp = InStr(dadosxml, "retorno")
        errorretorno = InStr(dadosxml, "error")
        ' The value starts 9 characters after the "r" of `retorno`: seven letters plus `":`. For
        ' `"retorno":false` the five characters read are "false".
        If Trim(LCase(Mid(dadosxml, resp + 9, 5))) = "false" Then
            ' The message runs from 9 past the start of "error" up to the first "]" after it,
            ' minus the closing quote. For `error":["msg"]` with "e" at p, "]" is at p+13, so the
            ' length is 3 and the text is "msg".
            errorretorno_texto = If(errorretorno > 0, InStr(errorretorno, dadosxml, "]"), 0)
            If (errorretorno_texto - errorretorno - 10 > 0) Then
                MsgBox(Mid(dadosxml, errorretorno + 9, errorretorno_texto - errorretorno - 10))
            Else
                MsgBox("Erro na validação!")
            End If

            Exit Sub
        End If
        Dim contraAchada As Integer
        If contra = 0 Then
            MsgBox("Erro de Parâmetros de Webservice.")
            Exit Sub
        End If
        contraAchada = InStr(contra, dadosxml, ",")

        ' The value starts 14 past "contraChave" (11 letters plus `":"`) and ends before the quote
        ' that precedes the first comma. For `"contraChave":"ABC",` the comma is at p+18, giving
        ' "ABC", which must equal `TextBox55` exactly.
        If (Mid(dadosxml, contra + 14, contraAchada - contra - 15) <> TextBox55.Text) Then
            MsgBox("Erro de Parâmetros de Webservice.")
        Else
            MsgBox("Acesso autorizado!")
        End If

    End Sub
    Sub novopanel(Optional titulo As String = "", Optional nmodulo As String = "", Optional produto As String = "")

        Dim inipath = pastaprojeto & "\configs\config1.ini"
        Dim inipath2 As String = pastaprojeto & "\configs\menubi_config.ini"

        ' The default image name comes from `config1.ini` and falls back to "logonovo.bmp".
        Dim imagem_nova = INIRead(inipath, "Section", "imagem_padrao", "logonovo.bmp")
        Dim caminho_file As String = System.Windows.Forms.Application.StartupPath & "\images\" & imagem_nova
        Dim modulo_nome As String = ""
        If nmodulo = "" Then
            modulo_nome = InputBox("Projeto: (nome interno)")
        Else
            modulo_nome = nmodulo
        End If
        Dim panel_nome As String
        ' A blank name, including a cancelled `InputBox` returning "", ends the routine without
        ' writing anything.
        If (Trim(modulo_nome) <> "") Then
            Dim achado As Integer = 0
            Dim cnta As String
            ' `achado` ends as the highest used index among 0 to 200, so gaps are not reused. With
            ' panels 0, 1 and 4 in use, the new one is `panel5`. With none in use it stays 0,
            ' giving `panel1`. A duplicate name, compared after trimming, aborts before any write.
            For x = 0 To 200
                cnta = INIRead(inipath2, "panel" & Trim(x), "modulo")
                If Trim(cnta) <> "" Then
                    achado = x
                End If
                If Trim(cnta) = Trim(modulo_nome) Then
                    MsgBox("Nome de projeto já existente!")
                    Exit Sub
                End If

            Next
            panel_nome = "panel" & Trim(achado + 1)
            INIWrite(inipath2, panel_nome, "image", System.Windows.Forms.Application.StartupPath & "\images\" & imagem_nova)
            INIWrite(inipath2, panel_nome, "titulo", titulo)
            INIWrite(inipath2, panel_nome, "produto", If(Trim(produto) <> "", produto, "Dashboard"))
            INIWrite(inipath2, panel_nome, "modulo", modulo_nome)
            ' After its four keys are written, the new panel is opened modally for editing, with
            ' the module name locked.
            Dim form3_p As New Form3_panels
            form3_p.Label3.Text = panel_nome
            form3_p.TextBox1.Text = titulo
            form3_p.TextBox2.Text = modulo_nome
            form3_p.TextBox2.Enabled = False
            form3_p.ShowDialog()

        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Saves first, then reloads the period and the main form's filters, so the dialog opens
        ' with current values.
        salvar()
        form_tfiltron.carrega_periodo()
        nform.recarrega_filtros()

        form_tfiltron.Width = 532

        ' The default `CStr(False)` is "False", so the wider 952-pixel layout with `Panel2`
        ' appears only when the stored value is exactly "True".
        If (INIRead(sPath, projeto, "filtrolivre", CStr(False)) = "True") Then
            form_tfiltron.Width = 952
            form_tfiltron.Panel2.Visible = True
            form_tfiltron.CamposAutorizadosToolStripMenuItem.Visible = True
        Else
            form_tfiltron.Panel2.Visible = False
            form_tfiltron.CamposAutorizadosToolStripMenuItem.Visible = False
        End If
        form_tfiltron.StartPosition = FormStartPosition.CenterScreen
        form_tfiltron.FormBorderStyle = FormBorderStyle.Sizable
        form_tfiltron.ShowDialog()
        ' After the dialog closes, the form becomes borderless and zero-sized at Top 52, Left 512,
        ' instead of being disposed.
        form_tfiltron.FormBorderStyle = FormBorderStyle.None
        form_tfiltron.Width = 0
        form_tfiltron.Height = 0
        form_tfiltron.Top = 52
        form_tfiltron.Left = 512

    End Sub
End Class
