' This partial admin form turns side-menu accordion clicks into actions on the open project, into
' external processes, and into INI-backed settings. Most handlers cast the first control in
' FluentDesignFormContainer1 to form1 and call one of its methods. cria_comp routes a component
' key to the matching form1 builder, but only after it checks the selected tab. opcoes reads the
' project's config and the per-login global config to show or hide menu elements, and it sets the
' labels for tab rotation and refresh. The new-project handler writes menu and project INI
' entries, creates folders, adds an accordion item under its group, and then opens the project
' through abre. Shared module-level values (sPath, sPath1, spathg, pastaprojeto, modo and the
' login name) link these steps.
Imports System
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraSplashScreen
Imports System.Data.SqlClient

Partial Public Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


    ''' <summary>
    ''' The help page is opened by passing a URL as FileName, which Process.Start hands to the shell
    ''' when shell execute is in effect.
    ''' </summary>
    Private Sub AccordionControlElement18_Click(sender As Object, e As EventArgs) Handles mnews.Click
        Dim proc As New Process()
        proc.StartInfo.WorkingDirectory = Application.StartupPath & "\ajuda"
        proc.StartInfo.FileName = "https://ajuda.example/index.php?type=page&urlcode=753737&title=Base-de-Conhecimento"
        proc.Start()
    End Sub
    Private Sub AccordionControlElement19_Click(sender As Object, e As EventArgs) Handles mfazercópiadoprojeto.Click
        ' The open project's form1 is expected at index 0 of the container. Controls(0) is read
        ' directly, and the handlers below repeat the same cast-and-delegate pattern.
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.FazerCópiaDoProjeto()
        End If
    End Sub

    Private Sub AccordionControlElement20_Click(sender As Object, e As EventArgs) Handles AccordionControlElement20.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.ImportarProjeto()
        End If
    End Sub

    Private Sub AccordionControlElement21_Click(sender As Object, e As EventArgs) Handles AccordionControlElement21.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.ImportarProjetoWEB()
        End If
    End Sub

    Private Sub AccordionControlElement22_Click(sender As Object, e As EventArgs) Handles AccordionControlElement22.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            ' Both form1 timers stay off while the publish dialog is open. ShowDialog blocks, so
            ' le_timer runs only once publishing is finished.
            XtraForm.Timer1.Enabled = False
            XtraForm.Timer2.Enabled = False
            Publicar.ShowDialog()
            XtraForm.le_timer()
        End If
    End Sub

    Private Sub AccordionControlElement23_Click(sender As Object, e As EventArgs) Handles minstalador.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.Instalador()
        End If
    End Sub

    Private Sub exportarexcel_Click_1(sender As Object, e As EventArgs)
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.Exportarexcel()
        End If
    End Sub

    Private Sub AccordionControlElement24_Click(sender As Object, e As EventArgs) Handles visualizarcomomodcliente.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            ' After form1 switches mode, the accordion is returned to its normal, non-minimized
            ' state.
            XtraForm.mudamodo()
            AccordionControl1.OptionsMinimizing.State = AccordionControlState.Normal


        End If
    End Sub

    Private Sub AccordionControlElement25_Click(sender As Object, e As EventArgs) Handles AccordionControlElement25.Click
        ' The scheduler executable is named relative to the project folder, which is set as the
        ' working directory.
        Dim proc = New Process()
        proc.StartInfo.WorkingDirectory = Module1.pastaprojeto
        proc.StartInfo.FileName = "agendador.exe"
        proc.Start()
    End Sub

    Private Sub AccordionControlElement26_Click(sender As Object, e As EventArgs) Handles editarurl.Click
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.EditarURL()
        End If
    End Sub


    Private Sub tempoatualizacao_Click(sender As Object, e As EventArgs) Handles tempoatualizacao.Click

        ' This handler checks for an open project before casting, and it warns the user when the
        ' container is empty.
        If Me.FluentDesignFormContainer1.Controls.Count = 0 Then
            MsgBox("Você deve ter algum projeto aberto!")
            Exit Sub
        End If
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then
            XtraForm.tempoatualizacao()
        End If
    End Sub
    Private Sub AccordionControlElement15_Click_2(sender As Object, e As EventArgs) Handles AccordionControlElement15.Click
        cria_comp("dashboard")
    End Sub

    ''' <summary>
    ''' Adds one component of the kind named by txt to the selected tab of the open project. A tab
    ''' with at most one control passes. A tab with two or more controls gets a localized message
    ''' and nothing is created. A key that matches no Case does nothing.
    ''' </summary>
    Sub cria_comp(ByVal txt As String)
        Dim XtraForm As form1 = CType(FluentDesignFormContainer1.Controls(0), form1)
        If XtraForm IsNot Nothing Then

            Dim id As Integer
            id = XtraForm.TabControl1.SelectedTabPageIndex
            ' tabp is a shared field, not a local, so the selected page stays reachable by other
            ' code after this call.
            tabp = XtraForm.TabControl1.TabPages(id)
            If tabp.Controls.Count > 1 Then
                MessageBox.Show(Form.ActiveForm, acha_idioma("Não podem existir controles na aba!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Select Case txt
                Case "dashboard"
                    XtraForm.cria_dash(1)
                    XtraForm.issql = True
                Case "bi"
                    XtraForm.criabi()
                Case "mapa"
                    XtraForm.criamapa()
                Case "relatorio"
                    ' irep is increased before cria_report runs. cria_imagem and layouts then run
                    ' in that order on the new report.
                    XtraForm.irep = XtraForm.irep + 1
                    XtraForm.cria_report(1)
                    XtraForm.cria_imagem("sim")
                    XtraForm.layouts("", "sim", "", "", "", "", False, "", True, "", "", "")
                Case "linhadotempo"
                    XtraForm.cria_tline()
                Case "webbrowser"
                    XtraForm.cria_webbrowser()
                    ' vgauge is set before form_web is shown modally, so the value is already in
                    ' place while that dialog runs.
                    vgauge = "web_1"

                    Dim cDialog As New form_web
                    cDialog.ShowDialog()

            End Select
        End If
    End Sub

    Private Sub AccordionControlElement18_Click_1(sender As Object, e As EventArgs) Handles AccordionControlElement18.Click
        cria_comp("bi")
    End Sub

    Private Sub AccordionControlElement19_Click_1(sender As Object, e As EventArgs) Handles AccordionControlElement19.Click
        cria_comp("relatorio")
    End Sub


    Private Sub AccordionControlElement23_Click_1(sender As Object, e As EventArgs) Handles AccordionControlElement23.Click
        cria_comp("mapa")
    End Sub

    Private Sub AccordionControlElement24_Click_1(sender As Object, e As EventArgs)
        cria_comp("linhadotempo")
    End Sub

    Private Sub AccordionControlElement26_Click_1(sender As Object, e As EventArgs)
        cria_comp("webbrowser")
    End Sub
    ''' <summary>
    ''' Sets menu visibility for the named project from Configs\config_&lt;projeto&gt;.ini. Most
    ''' flags hide an element when they read "True". Assigning the shared sPath here means later
    ''' handlers, such as the culture switch, write to this project's config. The parameter projeto
    ''' hides any field of the same name inside this method.
    ''' </summary>
    Sub opcoes(ByVal projeto As String)

        sPath = pastaprojeto & "\Configs\config_" & projeto & ".ini"

        ' The per-login editardados flag comes from sPath1, a separate config. The element is
        ' shown only when the project enables "tdinamica" and the login flag is not "True".
        ' Because And is used, both INI reads always run.
        If INI.INIRead(sPath, projeto, "tdinamica", "", False, False) = "True" And Trim(INI.INIRead(sPath1, "section", GlobalVariables.LoginName & "_editardados", "False", False, False)) <> "True" Then
            editardados.Visible = True
        End If
        ' vexportarexcel becomes False exactly when "exportar" is "True", so the later mexportar
        ' test is true in that one case.
        Dim vexportarexcel As Boolean = True
        If Trim(INI.INIRead(sPath, projeto, "exportar", "", False, False)) = "True" Then
            vexportarexcel = False
        End If


        editarurl.Visible = True
        If INI.INIRead(sPath, projeto, "restaurar", "", False, False) = "True" Then
            mrestaurar.Visible = False
        End If
        ' Zoom is hidden if the config says "nao", and it is always hidden outside "desenv" mode.
        If INI.INIRead(sPath, projeto, "zoom", "", False, False) = "nao" Or modo <> "desenv" Then
            mzoom.Visible = False
        End If

        If Trim(INI.INIRead(sPath, projeto, "mfiltro", "", False, False)) = "True" Then
            mfiltros.Visible = False
        End If

        If Trim(INI.INIRead(sPath, projeto, "exportar", "", False, False)) = "True" Or vexportarexcel = False Then
            mexportar.Visible = False
        End If
        If Trim(INI.INIRead(sPath, projeto, "mprojeto", "", False, False)) = "True" Then
            mfuncionalidades.Visible = False
        End If

        ' Outside development mode, elements 2, 4, 5 and 6 are made visible, then element 2 is
        ' hidden again, so only 4, 5 and 6 stay visible. Rotation is hidden when "mostrarrodizio"
        ' is "True" and shown otherwise.
        If modo <> "desenv" Then

            AccordionControlElement2.Visible = True
            AccordionControlElement4.Visible = True
            AccordionControlElement5.Visible = True
            AccordionControlElement6.Visible = True

            mfontededados.Visible = False
            mdesenvolvimento.Visible = False
            AccordionControlElement2.Visible = False
            If INI.INIRead(sPath, projeto, "mostrarrodizio", "", False, False) = "True" Then
                rodizioabas.Visible = False
            Else
                rodizioabas.Visible = True
            End If

        End If
        If INI.INIRead(sPath, projeto, "tempoatualizacao", "", False, False) = "True" Then
            tempoatualizacao.Visible = False
        End If

        Dim login As String = GlobalVariables.LoginName
        ' Per-login restrictions from spathg apply only when both perfildesenv and
        ' perfildesenvuser are True. Each "<login>_<key>" set to "True" hides one element. Missing
        ' keys default to "False", and nothing here shows an element again.
        If perfildesenv And perfildesenvuser Then
            If Trim(INI.INIRead(spathg, "Section", login & "_check6", "False", False, False)) = "True" Then
                mfontededados.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check41", "False", False, False)) = "True" Then
                mnews.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check42", "False", False, False)) = "True" Then
                mabrirchamado.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check43", "False", False, False)) = "True" Then
                mfazercópiadoprojeto.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check13", "False", False, False)) = "True" Then
                musuarios.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_mdesenvolvimento", "False", False, False)) = "True" Then
                mdesenvolvimento.Visible = False
            End If

            If Trim(INI.INIRead(spathg, "Section", login & "_mabas", "False", False, False)) = "True" Then
                editarabas.Visible = False
            End If

            If Trim(INI.INIRead(spathg, "Section", login & "_check44", "False", False, False)) = "True" Then
                mverificarversao.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check46", "False", False, False)) = "True" Then
                mlog.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check48", "False", False, False)) = "True" Then
                minstalador.Visible = False
            End If
            If Trim(INI.INIRead(spathg, "Section", login & "_check49", "False", False, False)) = "True" Then
                visualizarcomomodcliente.Visible = False
            End If
        End If

        ' menubionline is a comma-separated list. For example, "a, b" with fque(49) = "b" matches
        ' after trimming, so HTML export is hidden.
        Dim bionline As String = INI.INIRead(spathg, projeto, "menubionline")

        If Not fmenubionline(fque(49), bionline) Then
            exportarhtml.Visible = False
        End If
        ' The rotation key gets a "_<login>" suffix only when a login exists and "rodiziologin" is
        ' "True". For example, login "user1" reads "rabas_user1"; otherwise the key is plain
        ' "rabas".
        Dim vlogin As String = ""
        If Trim(GlobalVariables.LoginName) <> "" Then
            vlogin = "_" & GlobalVariables.LoginName
        Else
            vlogin = ""
        End If
        If INI.INIRead(sPath, projeto, "rodiziologin", "", False, False) <> "True" Then
            vlogin = ""
        End If
        temporodizio = INI.INIRead(sPath, projeto, "rabas" & vlogin)
        If temporodizio <> "" Then
            rodizioabas.Text = "Tempo de rodízio: " & temporodizio & "(seg)"
        Else
            rodizioabas.Text = "Tempo de Rodízio"
        End If

        ' An empty ttempoatualizacao or "Desativar" gives the plain label; any other value is
        ' shown as minutes.
        If ttempoatualizacao <> "" And ttempoatualizacao <> "Desativar" Then
            tempoatualizacao.Text = "Tempo de atualização: " & ttempoatualizacao & "(min)"
        Else
            tempoatualizacao.Text = "Tempo de atualização"
        End If
    End Sub
    ''' <summary>
    ''' Returns True (show) by default and False at the first entry equal to txt. The comparison
    ''' trims both sides and is case-sensitive. A blank or whitespace-only menu always returns True.
    ''' </summary>
    Function fmenubionline(ByVal txt As String, ByVal menu As String) As Boolean
        fmenubionline = True
        If Trim(menu) <> "" Then
            Dim arquivos As String() = Split(menu, ",")

            For i As Integer = 0 To UBound(arquivos)
                If Trim(txt) = Trim(arquivos(i)) Then
                    fmenubionline = False
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' For mconfiguracoes only, this draws context buttons, image and text. Setting Handled to True
    ''' stops the accordion from doing its own drawing of that element.
    ''' </summary>
    Private Sub AccordionControl1_CustomDrawElement(sender As Object, e As CustomDrawElementEventArgs)
        If e.Element Is mconfiguracoes Then
            e.DrawContextButtons()
            e.DrawImage()
            e.DrawText()
            e.Handled = True
        End If
    End Sub

    Private Sub admin_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Every resize sets Dock back to Fill, so the form keeps filling its parent.
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The skin text is read after the chooser closes, and an empty value writes nothing. A chosen
    ''' skin is saved under MenuBI in spathadm and applied to both the form and the accordion.
    ''' </summary>
    Private Sub AccordionControlElement28_Click(sender As Object, e As EventArgs)
        Dim frmSkin As form_skin = New form_skin()
        frmSkin.ShowDialog()
        Dim style As String = frmSkin.ComboBoxEdit1.Text
        If style <> "" Then
            INI.INIWrite(spathadm, "MenuBI", "skin", style, False)
            Me.LookAndFeel.SetSkinStyle(style)
            AccordionControl1.LookAndFeel.SetSkinStyle(style)
        End If
    End Sub

    ''' <summary>
    ''' Creates a new project. Any exception from closing the splash screen is ignored so the naming
    ''' dialog still opens.
    ''' </summary>
    Private Sub AccordionControlElement29_Click(sender As Object, e As EventArgs) Handles AccordionControlElement29.Click
        Try
            SplashScreenManager.CloseForm()
        Catch ex As Exception

        End Try
        nn.ShowDialog()
        ' TextBox2 holds the module name, which is required. TextBox1 holds the caption and falls
        ' back to the module name when empty.
        If nn.TextBox2.Text <> "" Then
            If FluentDesignFormContainer1.Controls.Count > 0 Then
                ' The currently open project form is removed and disposed before the new one is
                ' set up.
                Dim velho = FluentDesignFormContainer1.Controls.Item(0)
                FluentDesignFormContainer1.Controls.RemoveAt(0)
                velho.Dispose()
            End If
            Dim tit As String = nn.TextBox2.Text
            Dim tit1 As String = nn.TextBox1.Text
            If tit1 = "" Then
                tit1 = tit
            End If
            Dim ncham As String = "0"
            Dim sPath1 As String = pastaprojeto & "\configs\menuBI_config.ini"

            ' Scans panel0 to panel200 in menuBI_config.ini, and a duplicate module name stops
            ' before anything is written. ncham ends at the last filled panel index. For example,
            ' panels 0, 1 and 3 filled give ncham 3, so the new entry is "panel4". With no panels
            ' filled, ncham stays "0" and the entry is "panel1".
            For p As Integer = 0 To 200
                Dim projetoa As String = INI.INIRead(sPath1, "panel" & Trim(p), "modulo", "", False, False)
                If Trim(projetoa) <> "" Then
                    If projetoa = tit Then

                        MsgBox("Projeto já existe!")
                        Exit Sub
                    Else
                        ncham = p

                    End If
                End If
            Next

            Dim nomepasta As String = tit
            ' The folder tree (ini\TabPage1 and Templates) is created only when the project folder
            ' does not exist yet; an existing folder is reused as is.
            If Not IO.Directory.Exists(pastaprojeto & "\" & nomepasta) Then
                IO.Directory.CreateDirectory(pastaprojeto & "\" & nomepasta)
                IO.Directory.CreateDirectory(pastaprojeto & "\" & nomepasta & "\ini")
                IO.Directory.CreateDirectory(pastaprojeto & "\" & nomepasta & "\ini\TabPage1")
                IO.Directory.CreateDirectory(pastaprojeto & "\" & nomepasta & "\Templates")
            End If

            ' The default image name comes from config1.ini and falls back to "logonovo.bmp". The
            ' stored path points to the application's images folder.
            Dim iimagem As String = INI.INIRead(pastaprojeto & "\configs\config1.ini", "Section", "imagem_padrao", "logonovo.bmp", False, False)


            Dim sPathMenu As String = pastaprojeto & "\configs\MenuBI_config.ini"
            Dim painel As String = "panel" & Trim(ncham + 1)

            INI.INIWrite(sPathMenu, painel, "image", Application.StartupPath & "\images\" & iimagem, False)
            INI.INIWrite(sPathMenu, painel, "titulo", tit1, False)
            INI.INIWrite(sPathMenu, painel, "produto", "Dashboard", False)

            INI.INIWrite(sPathMenu, painel, "modulo", tit, False)
            INI.INIWrite(sPathMenu, painel, "grupo", nn.textbox6.Text, False)
            ' sPath now points to the new project's config. Its section is the module name, and it
            ' starts with a single tab "Aba 1", full-screen flags and a login-specific tab flag.
            ' The isweb Boolean is written as text.
            sPath = pastaprojeto & "\Configs\config_" & tit & ".ini"
            INI.INIWrite(sPath, nomepasta, "tabpages", "1", False)
            INI.INIWrite(sPath, nomepasta, "tabpages1", "Aba 1", False)
            INI.INIWrite(sPath, nomepasta, "caption", tit1, False)
            INI.INIWrite(sPath, nomepasta, "telacheia", "sim", False)
            INI.INIWrite(sPath, nomepasta, "mantercheia", "sim", False)
            INI.INIWrite(sPath, nomepasta, GlobalVariables.LoginName & "_tabas", "True", False)
            INI.INIWrite(sPath, nomepasta, "isweb", nn.CheckBox1.Checked, False)
            INI.INIWrite(sPath, nomepasta, "grupo", nn.textbox6.Text, False)

            Dim mmenu As AccordionControlElement = Nothing
            Dim grupo As String = nn.textbox6.Text
            ' An empty group name becomes "Selecione o Projeto". The group element is matched by
            ' Text among the children of mprojetos and created with Group style if it is missing.
            ' The new item keeps the module name in Tag and the caption in Text.
            If grupo = "" Then
                grupo = "Selecione o Projeto"
            End If
            If grupo <> "" Then


                For i As Integer = 0 To mprojetos.Elements.Count - 1
                    If mprojetos.Elements(i).Text = grupo Then
                        mmenu = mprojetos.Elements(i)
                        Exit For
                    End If
                Next
                If mmenu Is Nothing Then
                    mmenu = New AccordionControlElement()
                    mmenu.Text = grupo
                    mmenu.Style = ElementStyle.Group
                    mprojetos.Elements.Add(mmenu)
                End If

                Dim ne As New AccordionControlElement()
                ne.Text = tit1
                ne.Tag = tit
                ne.Style = ElementStyle.Item
                mmenu.Elements.Add(ne)
            End If

            abre(tit, tit1, "novoprojeto")
        Else
            MsgBox("Atenção, nome do projeto requerido!")
        End If

    End Sub


    ''' <summary>
    ''' The search lowercases both sides and uses Contains, so a blank or cancelled InputBox matches
    ''' every item and clears the filter. The loop starts at index 2, which leaves the first two
    ''' children of mprojetos untouched. Group elements are always made visible, even when none of
    ''' their items match.
    ''' </summary>
    Private Sub AccordionControlElement30_Click(sender As Object, e As EventArgs) Handles AccordionControlElement30.Click
        Dim search As String = LCase(InputBox("Nome a pesquisar: (branco para limpar pesquisa)", "Pesquisa projeto", ""))

        For i As Integer = 2 To mprojetos.Elements.Count - 1
            mprojetos.Elements(i).Visible = True
            For j As Integer = 0 To mprojetos.Elements(i).Elements.Count - 1

                mprojetos.Elements(i).Elements(j).Visible = True
                If Not LCase(mprojetos.Elements(i).Elements(j).Text).Contains(search) Then
                    mprojetos.Elements(i).Elements(j).Visible = False
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' After the environment dialog, the caption and skin are reloaded from menuBI_config.ini. The
    ''' icon named in sPath1 is used only if that file exists under the project's images folder;
    ''' otherwise the result of fico("") is used. The form icon is replaced only when the result is
    ''' not Nothing.
    ''' </summary>
    Private Sub mambiente_Click(sender As Object, e As EventArgs) Handles mambiente.Click
        Dim form_tipo As New form_ambiente()
        form_tipo.ShowDialog()
        spathadm = pastaprojeto & "\configs\menuBI_config.ini"
        Me.Text = Trim(INI.INIRead(spathadm, "MenuBI", "caption", "", False, False))
        Dim style As String = INI.INIRead(spathadm, "MenuBI", "skin", String.Empty, False, False)
        If style <> "" Then
            Me.LookAndFeel.SetSkinStyle(style)
            AccordionControl1.LookAndFeel.SetSkinStyle(style)
        End If
        Dim iicone As String = INI.INIRead(sPath1, "Section", "icone_padrao", "", False, False)
        Dim ic1 As Icon = fico("")
        If Trim(iicone) <> "" And File.Exists(pastaprojeto & "\images\" & iicone) Then
            ic1 = New Icon(pastaprojeto & "\images\" & iicone)
        End If

        Dim ic As Icon = ic1

        If ic IsNot Nothing Then


            Me.Icon = ic

        End If
    End Sub

    ''' <summary>
    ''' Closing a project takes the project form out of the container and hides every menu that
    ''' needs an open project. When nothing is open, the handler does nothing.
    ''' </summary>
    Private Sub AccordionControlElement27_Click(sender As Object, e As EventArgs) Handles mfechar.Click
        If Me.FluentDesignFormContainer1.Controls.Count > 0 Then
            If FluentDesignFormContainer1.Controls.Count > 0 Then
                FluentDesignFormContainer1.Controls.RemoveAt(0)
            End If

            mcomponente.Visible = False
            majuda.Visible = False
            mzoom.Visible = False
            mconfiguracoes.Visible = False
            mconexoes.Visible = False
            mfontededados.Visible = False
            mdesenvolvimento.Visible = False
            editarabas.Visible = False
            mfavoritos.Visible = False
            IA.Visible = False
            mfuncionalidades.Visible = False
            mfechar.Visible = False


        End If
    End Sub

    ''' <summary>
    ''' Restarts the application by starting the fenravel executable from the startup folder, then
    ''' disposing and closing this form.
    ''' </summary>
    Private Sub AccordionControlElement28_Click_1(sender As Object, e As EventArgs) Handles AccordionControlElement28.Click
        Dim proc As New Process()
        proc.StartInfo.WorkingDirectory = Application.StartupPath
        proc.StartInfo.FileName = fenravel
        proc.Start()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the process right after the form is disposed and closed.
    ''' </summary>
    Private Sub msair_Click(sender As Object, e As EventArgs) Handles msair.Click

        Me.Dispose()
        Me.Close()
        End
    End Sub

    Private Sub AccordionControlElement32_Click(sender As Object, e As EventArgs) Handles AccordionControlElement32.Click
        ' The culture is written to the open project's config. idiomam runs only when the
        ' restart is declined.
        INI.INIWrite(sPath, projeto, "culture", "PT-BR", False)
        If MsgBox("Idioma alterado para português. Deseja reiniciar o sistema agora?", vbYesNo) = vbYes Then
            ' Accepting starts a new instance the same way the restart handler does, and Exit Sub
            ' skips idiomam.
            Dim proc As New Process()
            proc.StartInfo.WorkingDirectory = Application.StartupPath
            proc.StartInfo.FileName = fenravel
            proc.Start()
            Me.Close()
            Exit Sub
        End If
        idiomam()
    End Sub
End Class
