Imports System.Net
Imports DevExpress.XtraSplashScreen

Partial Public Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Click handler for menu elements whose Tag holds a project name. If a project form is already
    ''' embedded, it starts a separate fenravel process for the clicked project instead of replacing
    ''' the current one. Otherwise it checks the project config, sends web projects to an external
    ''' launcher, and embeds a new form1 in the container.
    ''' </summary>
    Private Sub clique(ByVal sender As Object, ByVal e As EventArgs)
        Dim a, s As String
        visivel()
        If FluentDesignFormContainer1.Controls.Count > 0 Then
            Dim Process As New Process
            Process.StartInfo.WorkingDirectory = Application.StartupPath
            ' Arguments are slash-separated, e.g. modo "prod", Tag "vendas" and LoginName "u1"
            ' give "prod/vendas/login=u1".
            Process.StartInfo.Arguments = modo + "/" & sender.tag & "/login=" & LoginName
            Process.StartInfo.FileName = fenravel
            Process.Start()
        Else
            a = sender.tag
            sPath = pastaprojeto + "\Configs\config_" + a + ".ini"
            vpath = pastaprojeto + "\" + a + "\ini\tabpage1" + "\layout.ini"

            pprojeto = ""
            dprojeto = ""
            ' Only elements without child elements open a project, so clicking a group header does
            ' nothing here.
            If sender.Elements.count = 0 Then

                If Not System.IO.File.Exists(pastaprojeto + "\configs\config_" + a + ".ini") Then
                    MsgBox("Projeto " + a + " não existe!")
                    Exit Sub
                End If

                pprojeto = a
                dprojeto = sender.text
                ' form1 opens the project named in projeto.
                projeto = a

                ' The caption is read before the web check and is later shown as the splash screen
                ' title.
                Dim s1 = INIRead(sPath, pprojeto, "caption", "", False, False)

                ' Only the exact string "True" counts as a web project. In that case the launcher
                ' receives mode, project, login and password, and no form is created or embedded.
                s = INIRead(sPath, pprojeto, "isweb")
                If s = "True" Then
                    Dim Process As New Process
                    Process.StartInfo.WorkingDirectory = Application.StartupPath
                    Process.StartInfo.Arguments = modo + "/" + pprojeto + "/login=" + LoginName + "/pass=" + ssenha
                    Process.StartInfo.FileName = "quavinocubo.exe"
                    Process.Start()
                    Exit Sub
                End If

                ' nform also points to the new form, because clique2 and clique2r run their SQL
                ' through nform.
                form5 = New form1
                nform = form5

                ' Clearing TopLevel and the border lets the form be hosted as a child control that
                ' fills the container.
                form5.ControlBox = False
                form5.TopLevel = False
                form5.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                form5.Dock = DockStyle.Fill
                form5.Visible = True
                Dim img = mostrasplash(a)

                ' Closes any splash that is already open before a new one is shown. The exception
                ' raised when none is open is ignored.
                Try
                    SplashScreenManager.CloseForm() 'fecha o splash global 
                Catch ex As Exception

                End Try

                visivel()
                opcoes(a)
                ' Stores the opened project as the last one used in the MenuBI section of the
                ' general config.
                INIWrite(pconfig(), "MenuBI", "ultimoprojeto", a, False)

                ' The splash image size comes from the project's tabpage1 layout.ini, not from the
                ' project config in sPath.
                Dim largura = INIRead(vpath, pprojeto, "imagelargura", "", False, False)
                Dim altura = INIRead(vpath, pprojeto, "imagealtura", "", False, False)

                s = INIRead(sPath, pprojeto, "full", "", False, False)
                ' A project marked full = "sim" hides the side menu, except in desenv mode.
                If s = "sim" And modo <> "desenv" Then
                    AccordionControl1.Visible = False
                End If
                ' Missing or non-numeric values fall back to 500 by 250, so an empty width ""
                ' becomes 500.
                If IsNumeric(largura) Then
                Else
                    largura = 500
                End If
                If IsNumeric(altura) Then
                Else
                    altura = 250
                End If

                If Not img Is Nothing Then
                    img = ResizeImage(img, New Size(CInt(largura), CInt(altura)), True)
                End If

                ' The splash is suppressed when nserp in the general settings file is "True".
                If Trim(INIRead(spathg, "geral", "nserp", "", False, False)) <> "True" Then
                    SplashScreenManager.ShowSkinSplashScreen(img, s1, "", "", "Iniciando...", form5, True, True, True)
                End If
                FluentDesignFormContainer1.Controls.Add(form5)
                FluentDesignFormContainer1.Controls.Item(0).Dock = System.Windows.Forms.DockStyle.Fill
                form5.Visible = True

                If modo <> "desenv" Then
                    AccordionControl1.OptionsMinimizing.State = DevExpress.XtraBars.Navigation.AccordionControlState.Normal
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sets menu visibility by mode. desenv shows the development and configuration menus, and any
    ''' other mode hides tab editing and users. When lerbase is "S", the users menu is hidden
    ''' whatever the mode.
    ''' </summary>
    Sub visivel()
        If modo = "desenv" Then
            majuda.Visible = True
            mzoom.Visible = False
            mconfiguracoes.Visible = True
            mconexoes.Visible = True
            mfontededados.Visible = True
            mdesenvolvimento.Visible = True
            IA.Visible = True
            mcomponente.Visible = True
            musuarios.Visible = True
        Else
            editarabas.Visible = False
            musuarios.Visible = False
            IA.Visible = True
        End If
        If lerbase = "S" Then
            musuarios.Visible = False
        End If
        mfechar.Visible = True
        ' Item throws if an element key is absent. The favorites menus are made visible before
        ' that point, so they still show when the lookup fails.
        Try
            mfavoritos.Visible = True
            mfuncionalidades.Visible = True
            CType(mfavoritos.Elements.Item("adfav"), Global.DevExpress.XtraBars.Navigation.AccordionControlElement).Visible = True
            CType(mfavoritos.Elements.Item("rmfav"), Global.DevExpress.XtraBars.Navigation.AccordionControlElement).Visible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Compares the local fenravel executable's date with the date published on the update site. nn
    ''' = 1 means a user-requested check: only then are the "already updated" and error messages
    ''' shown. Any other value runs silently unless an update is found.
    ''' </summary>
    Public Sub verificar(Optional nn As Integer = 0)
        Try

            ' Nothing is checked when the executable is not in the project folder.
            If Not System.IO.File.Exists(pastaprojeto + "\" + fenravel) Then
                Exit Sub
            End If
            Dim atualizar As Boolean = False
            ' Sets TLS 1.2 for every later ServicePointManager connection in the process, not only
            ' this download.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim clienteweb As New WebClient
            Dim lsite As String

            lsite = INIRead(pastaprojeto + "\Configs\config_geral.ini", "geral", "lsite", "", False, False)
            Dim link As String = "https://www.update-site.example"
            ' A non-blank lsite in config_geral.ini replaces the default site address.
            If Trim(lsite) <> "" Then link = lsite
            link = link + "/versao.txt"
            Dim date2 As String
            Dim ste As String = clienteweb.DownloadString(link)
            Dim arrlist As String()
            Dim arrlist2 As String()
            ' Each line of versao.txt is "name,date". The loop takes the date from the first line
            ' whose name matches case-insensitively. The trailing CR is removed so that CRLF files
            ' also parse.
            arrlist = Split(ste, vbLf)
            date2 = ""
            For i As Integer = 0 To arrlist.Length - 1
                arrlist2 = Split(arrlist(i), ",")
                If Trim(LCase(arrlist2(0))) = "quavino.exe" Then
                    date2 = Trim(arrlist2(1).Replace(vbCr, ""))
                    Exit For
                End If
            Next

            Dim msg As String = ""
            Try
                If IsDate(date2) Then
                    Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pastaprojeto + "\" + fenravel)
                    ' Both sides are cut to the short date string, so the time is ignored. A file
                    ' written on the same day as the published date counts as current.
                    If CDate(fi.LastWriteTime.ToShortDateString()) < CDate(CDate(date2).ToShortDateString()) Then
                        atualizar = True
                    End If
                    ' Logs the local date, the site date and the decision on every check with a
                    ' valid date.
                    grava_log("quavino=" + fi.LastWriteTime.ToShortDateString(), "site= " + CDate(date2).ToShortDateString(), atualizar, "")
                    If atualizar Then
                        msg = vbCr & "Versão windows nova: " + CDate(date2).ToShortDateString()
                    End If
                End If
            Catch ex As Exception
            End Try
            If atualizar Then
                If MsgBox("Confirma atualização de versão? O sistema será fechado!" + msg, vbYesNo) = MsgBoxResult.Yes Then
                    Dim Process As New Process
                    Process.StartInfo.WorkingDirectory = Application.StartupPath
                    ' Trim turns the Boolean into "True", giving "update=sim/isquavino=True/"
                    ' followed by the fenravel file name.
                    Process.StartInfo.Arguments = "update=sim/isquavino=" + Trim(atualizar) + "/" + fenravel
                    Process.StartInfo.FileName = "FenraVel_Installer.exe"
                    Process.Start()
                    End
                End If
            Else
                If nn = 1 Then
                    MsgBox("Sua versão já está atualizada!")
                End If
            End If
        Catch ex As Exception
            If nn = 1 Then
                MsgBox("Erro ao verificar versão: " + ex.Message)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Opens a project from code, given its name, description and optional novoprojeto text. Unlike
    ''' clique, it disposes the form already in the container and replaces it. It always shows the
    ''' splash and does not record the last project.
    ''' </summary>
    Sub abre(pproj As String, dproj As String, Optional texto As String = "")
        Dim s As String
        If Not System.IO.File.Exists(pastaprojeto + "\configs\config_" + pproj + ".ini") Then
            MsgBox("Projeto " + pproj + " não existe!")
            Exit Sub
        End If

        pprojeto = pproj
        dprojeto = dproj
        novoprojeto = texto
        ' form1 opens the project named in projeto.
        projeto = pproj
        Dim frm As New form1
        nform = frm
        frm.ControlBox = False
        frm.TopLevel = False
        frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        frm.Dock = DockStyle.Fill
        frm.Visible = True
        Dim img = mostrasplash(pproj)
        Dim s1 = INIRead(sPath, pprojeto, "caption", "", False, False)

        s = INIRead(sPath, pproj, "isweb")
        If s = "True" Then
            Dim Process As New Process
            Process.StartInfo.WorkingDirectory = Application.StartupPath
            Process.StartInfo.Arguments = modo + "/" + pproj + "/login=" + LoginName + "/pass=" + ssenha
            Process.StartInfo.FileName = "quavinocubo.exe"
            Process.Start()
            Exit Sub
        End If
        ' The old form is removed and disposed before the new one is added, so Controls.Item(0)
        ' below is always the new form.
        If FluentDesignFormContainer1.Controls.Count > 0 Then
            Dim velho = FluentDesignFormContainer1.Controls.Item(0)
            FluentDesignFormContainer1.Controls.RemoveAt(0)
            velho.Dispose()
        End If
        visivel()
        opcoes(pproj)
        If modo <> "desenv" Then
            AccordionControl1.OptionsMinimizing.State = DevExpress.XtraBars.Navigation.AccordionControlState.Normal
        End If
        SplashScreenManager.ShowSkinSplashScreen(img, s1, "", "", "Iniciando...", frm, True, True, True)

        FluentDesignFormContainer1.Controls.Add(frm)
        FluentDesignFormContainer1.Controls.Item(0).Dock = System.Windows.Forms.DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Adds the open project to the favorites of the current LoginName. Nothing happens if the
    ''' project is already stored in tfavoritos. Single quotes are doubled so that names containing
    ''' apostrophes stay inside the SQL literals.
    ''' </summary>
    Private Sub clique2(ByVal sender As Object, ByVal e As EventArgs)
        If pprojeto <> "" Then


            Dim sql As String
            Dim reader As Object
            sql = "Select * from tfavoritos where empresa='" + Replace(LoginName, "'", "''") + "' and projeto='" + Replace(pprojeto, "'", "''") + "'"
            Dim a = oconexao(xxstring, "sqlite", "sqlite", "", "")
            reader = ExecutaSQLDataReader(sql, xxstring, "sqlite", False, a, "")
            Dim achou As Boolean
            ' A single row is enough to treat the project as a duplicate, and the reader is closed
            ' on both paths.
            achou = reader.read()
            If achou Then
                MsgBox("Projeto já está adicionado!")
                reader.close()

                Exit Sub
            End If
            reader.close()

            If MsgBox("Confirma a inclusão como favorito do projeto: " + dprojeto, vbYesNo) = MsgBoxResult.Yes Then
                Dim texto As New TextBox
                texto.Text = "Insert into tfavoritos (projeto,descricao,empresa) values ('" + Replace(pprojeto, "'", "''") + "','" + Replace(dprojeto, "'", "''") + "','" + Replace(LoginName, "'", "''") + "')"
                ' ExecutaSQLScalar on the open project form reads the SQL from the TextBox's Text.
                Call nform.ExecutaSQLScalar(texto, xxstring, "", "sqlite", Nothing, "")

                ' The new menu element gets the same Tag and handler as the other project
                ' elements, so clicking it opens the project through clique.
                Dim el As New DevExpress.XtraBars.Navigation.AccordionControlElement
                el.Text = dprojeto
                el.Tag = pprojeto
                el.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
                Me.mfavoritos.Elements.Add(el)
                AddHandler el.Click, AddressOf clique
                MsgBox("Favorito adicionado", , pprojeto)
            End If
        Else
            MsgBox("Abra um projeto primeiro!")
        End If

    End Sub
    ''' <summary>
    ''' Deletes the open project from the current login's favorites. Instead of removing the element
    ''' here, it calls monta so the menu is built again.
    ''' </summary>
    Private Sub clique2r(ByVal sender As Object, ByVal e As EventArgs)
        If pprojeto <> "" Then


            If MsgBox("Confirma a exclusão do favorito: " + dprojeto + " ?", vbYesNo) = MsgBoxResult.Yes Then
                Dim texto As New TextBox
                texto.Text = "delete from tfavoritos where empresa='" + Replace(LoginName, "'", "''") + "' and projeto='" + Replace(pprojeto, "'", "''") + "'"
                nform.ExecutaSQLScalar(texto, xxstring, "", "sqlite", Nothing, "")


                monta()
                MsgBox("Favorito removido", , pprojeto)
            End If
        Else
            MsgBox("Abra um projeto primeiro!")
        End If

    End Sub

End Class
