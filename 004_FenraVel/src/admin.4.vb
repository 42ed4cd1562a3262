' Builds the side accordion menu from the user's favorite projects and from the project folders
' they may open, and sends the other menu clicks to the project view held in
' FluentDesignFormContainer1. monta reads favorites from favoritos.db and the user's project names
' from menu.db. It then walks the panel sections of the admin INI file to build group elements and
' project elements, each wired to clique. Most handlers take the container's first control as a
' form1 and call one of its methods, so they act on the project open there. Some handlers stop
' that view's Timer1 and Timer2 around a modal dialog and call le_timer afterwards.
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraBars.Navigation

Partial Public Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Fills mfavoritos and mprojetos and also refills the group lists of nn.textbox6 and
    ''' np.ComboBox4. Only mfavoritos is cleared first; mprojetos is not. Groups are matched by text
    ''' against existing elements, so a group that is already there is reused rather than added
    ''' again.
    ''' </summary>
    Sub monta() 'MONTA LISTAS DE PROJETOS
        Dim fy As Boolean
        mprojetos.Visible = True
        mfavoritos.Visible = True
        mambiente.Visible = True

        Dim ordena As String = ""

        mfavoritos.Elements.Clear()

        ' Only in "desenv" mode do these two developer elements stay visible. In any other mode
        ' the users and environment sections are hidden too, which undoes the mambiente.Visible =
        ' True set just above.
        If modo = "desenv" Then
            AccordionControlElement29.Visible = True
            AccordionControlElement30.Visible = True
        Else
            AccordionControlElement29.Visible = False
            AccordionControlElement30.Visible = False

            musuarios.Visible = False
            mambiente.Visible = False

        End If


        Dim t As AccordionControlElement

        ' The add and remove favorite entries start hidden and always sit first in mfavoritos. The
        ' favorite rows read from the database are appended after them.
        t = New AccordionControlElement
        t.Text = "Adicionar projeto atual"
        t.Style = ElementStyle.Item
        t.Visible = False
        t.Name = "adfav"
        mfavoritos.Elements.Add(t)
        AddHandler t.Click, AddressOf clique2

        t = New AccordionControlElement
        t.Text = "Remover projeto atual"
        t.Visible = False
        t.Name = "rmfav"
        t.Style = ElementStyle.Item
        mfavoritos.Elements.Add(t)
        AddHandler t.Click, AddressOf clique2r


        Dim pasta As String
        Dim tipo As String
        Dim spath As String

        Try
            Dim xsql As String
            Dim conexao As Object
            ' xxstring is assigned here rather than declared locally, so the favorites connection
            ' string stays in that variable after monta returns.
            xxstring = "Provider=SQLite; Data Source =" & pastaprojeto & "\favoritos.db;Version=3;"

            ' Favorites are filtered by GlobalVariables.LoginName. Single quotes are doubled so a
            ' name such as O'Neil becomes O''Neil inside the SQL literal.
            xsql = "Select * from tfavoritos where empresa='" & Replace(GlobalVariables.LoginName, "'", "''") & "'"

            conexao = oconexao(xxstring, "sqlite", "sqlite", "", "")

            If Not conexao Is Nothing Then
                Dim drx As Object
                drx = ExecutaSQLDataReader(xsql, xxstring, "sqlite", False, conexao, "")
                ' The inner Finally closes the reader even if a row fails to load. Any exception
                ' from this block is then swallowed by the outer empty Catch, so monta goes on to
                ' build the project list.
                Try
                Do While drx.read()
                    t = New AccordionControlElement
                    ' Column 1 supplies the visible caption and column 0 the Tag. The shared
                    ' clique handler receives that Tag through the clicked element.
                    t.Text = drx(1)
                    t.Tag = drx(0)


                    t.Style = ElementStyle.Item
                    mfavoritos.Elements.Add(t)
                    AddHandler t.Click, AddressOf clique
                Loop
                Finally
                    drx.close()
                End Try
            Else
                MsgBox("Erro ao listar projetos favoritos!")
            End If

        Catch ex As Exception

        End Try

        pasta = ""
        spath = INI.INIRead(sPath1, "section", "conexaomenu", "", False, False)
        Dim projetobd As String = pastaprojeto & "\menu.db"
        spath = "Provider=SQLite;Data Source=" & projetobd & ";Version=3;"
        tipo = "sqlite"
        ' Project names here are filtered by the text in splash.textbox1, not by
        ' GlobalVariables.LoginName as the favorites query above is.
        Dim sq1 As String = "Select nomeprojeto from projetos where usuario='" & Replace(splash.textbox1.Text, "'", "''") & "'"

        Dim ccp As Object = oconexao(spath, tipo, tipo, "", "")
        If Not ccp Is Nothing Then
            Dim drp As Object
            drp = ExecutaSQLDataReader(sq1, spath, "sqlite", False, ccp, "")
            ' Joins every returned name into one comma-separated string. For example, rows
            ' "Vendas" and "Financeiro" give ordena = "Vendas,Financeiro", and that string is then
            ' passed to autorizado for each module. Unlike the favorites reader, this one has no
            ' Finally.
            Do While drp.read()
                If Trim(ordena) <> "" Then ordena = ordena & ","
                ordena = ordena & drp(0)
            Loop
            drp.close()
        Else
            MsgBox("Erro ao listar projetos!")
        End If


        ' Each combo is reset to a single empty entry. Because the empty string is already
        ' present, the duplicate check below never adds a blank group a second time.
        nn.textbox6.Items.Clear()
        nn.textbox6.Items.Add("")

        np.ComboBox4.Items.Clear()
        np.ComboBox4.Items.Add("")

        Dim iprocc As Integer
        fy = False
        iprocc = 0

        'pega painel no arquivo ini


        '------------------------------
        ' Ordena pelos grupos do projeto
        '------------------------------
        For iprocc = 0 To 300

            Dim modulo As String

            ' The INI section name is built from the index. When iprocc is 7, Trim(iprocc) yields
            ' "7", so the section read is "panel7". Indexes 0 to 300 are all probed, and sections
            ' with no modulo are skipped.
            modulo = INI.INIRead(spathadm, "panel" & Trim(iprocc), "modulo", "", False, False)

            If modulo <> "" Then
                ' A module is listed when autorizado accepts it, when xadm is "S", when the user
                ' has no project list at all, or when usite is set. In every case mmaster must be
                ' False. A module is also shown only if its folder exists under pastaprojeto.
                If (autorizado(modulo, ordena) = True Or xadm = "S" Or Trim(ordena) = "" Or usite) And mmaster = False And Trim(modulo) <> "" Then
                    pasta = modulo


                    'montar objetos na tela
                    If (Trim(pasta) <> "") Then
                        'confere se projeto existe
                        If (Directory.Exists(pastaprojeto + "\" + pasta) = True) Then
                            Dim novogrupo As Boolean

                            Dim v As String
                            Dim novonacombo As Boolean
                            Dim grupo As AccordionControlElement

                            v = INI.INIRead(spathadm, "panel" & Trim(iprocc), "grupo", "", False, False)

                            novonacombo = True
                            ' Duplicates are checked against nn.textbox6 only, and a new group is
                            ' added to both combos at once, which keeps the two lists in the same
                            ' order.
                            For iy = 0 To nn.textbox6.Items.Count - 1
                                If nn.textbox6.Items(iy) = v Then novonacombo = False : Exit For
                            Next
                            If novonacombo = True Then
                                nn.textbox6.Items.Add(v)
                                np.ComboBox4.Items.Add(v)
                            End If
                            ' Projects with no group are gathered under the placeholder caption.
                            ' No painel entry is written for them.
                            If v = "" Then
                                v = "Selecione o Projeto"
                            End If
                            novogrupo = True
                            grupo = New AccordionControlElement
                            If v <> "" Then
                                ' Records the panel index in the project's own config_<pasta>.ini,
                                ' under the section named after the folder with the key "painel".
                                ' For panel7 with folder "Vendas", config_Vendas.ini gets painel=7
                                ' under section [Vendas].
                                If v <> "Selecione o Projeto" Then INI.INIWrite(pastaprojeto + "\Configs\config_" + pasta + ".ini", pasta, "painel", Trim(iprocc), False)
                                'checa grupo existe
                                For iy = 0 To mprojetos.Elements.Count - 1
                                    ' Searches the top-level elements of mprojetos by caption. A
                                    ' match replaces the freshly created grupo, so projects with
                                    ' the same group name share one element.
                                    If mprojetos.Elements(iy).Text = v Then
                                        novogrupo = False
                                        grupo = mprojetos.Elements(iy)

                                        Exit For
                                    End If
                                Next

                                If novogrupo = True Then
                                    grupo.Text = v
                                    grupo.Name = v
                                    mprojetos.Elements.Add(grupo)

                                End If

                            End If



                            Dim w As AccordionControlElement
                            Dim wn As String

                            ' The caption comes from the project's config file and falls back to
                            ' the folder name when it is blank. The Tag always holds the folder
                            ' name that clique receives.
                            wn = INI.INIRead(pastaprojeto + "\Configs\config_" + pasta + ".ini", pasta, "caption", "", False, False)
                            If Trim(wn) = "" Then wn = pasta

                            w = New AccordionControlElement
                            w.Text = wn
                            w.Tag = pasta
                            w.Style = ElementStyle.Item
                            If v <> "" Then
                                grupo.Elements.Add(w)
                            Else
                                mprojetos.Elements.Add(w)
                            End If


                            AddHandler w.Click, AddressOf clique


                            fy = True

                        End If


                    End If

                End If
            End If

        Next

        Dim gru As String
        ' grupopadrao is read from the section named by the current projeto. It expands the child
        ' of AccordionControl1's second top-level element that carries that name. If the element
        ' is missing, the exception is ignored.
        gru = INI.INIRead(spathadm, projeto, "grupopadrao", "", False, False)
        If gru <> "" Then
            Try
                AccordionControl1.Elements(1).Elements(gru).Expanded = 1
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub musuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles musuarios.Click


        ' When user.db exists, the shared sqlu, conexaou and tipou values are pointed at that
        ' SQLite file before the dialog opens. Otherwise they keep whatever values they had
        ' before.
        If System.IO.File.Exists(pastaprojeto & "\user.db") Then
            sqlu = "UserFenraVel"
            Dim spath As String
            spath = pastaprojeto & "\user.db"
            conexaou = "Provider=SQLite; Data Source =" & spath & ";Read Uncommitted=true;"
            tipou = "sqlite"

        End If

        Dim fr As New form_usernew
        fr.Tag = ""
        fr.ShowDialog()

    End Sub

    Private Sub ajudaimagem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportarimagem.Click

        Dim f As form1

        ' f stays Nothing when the container is empty, so the call below is skipped when no
        ' project is open. The same guard appears in each handler that checks Controls.Count
        ' first.
        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.criaimagem(0, "")
        End If

    End Sub

    Private Sub ajudahtml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportarhtml.Click

        Dim f As form1

        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.Refresh()
            f.html()
        End If

    End Sub

    Private Sub ajudaimprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportarimprimir.Click

        Dim f As form1

        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.imprimir()
        End If
    End Sub

    Private Sub emailenviar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles emailenviar.Click

        Dim f As form1

        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            ' The arguments -1, "" and "" are passed unchanged to form1.email. What they select is
            ' decided there.
            f.email(-1, "", "")
        End If
    End Sub

    Private Sub emailconfigurar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles emailconfigurar.Click
        form_envia_emailn.ShowDialog()
    End Sub


    Private Sub ajudappt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportarppt.Click

        'exportar ppt


        If Trim(INI.INIRead(sPath, projeto, "tipo_ppt", "", False, False)) = "True" Then
            form_power.Show()

            Exit Sub

        End If


        Dim f As form1

        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.exportar_ppt()
        End If
    End Sub

    Private Sub pdfaba_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdfaba.Click
        'pdf aba
        Dim f As form1 = If(FluentDesignFormContainer1.Controls.Count > 0, FluentDesignFormContainer1.Controls(0), Nothing)
        If Not f Is Nothing Then
            ' The only difference from pdftodas is the first argument: an empty string here and
            ' "all" there.
            f.pdf("", 0, Nothing, False, "", "", "", "")
        End If
    End Sub

    Private Sub pdftodas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdftodas.Click
        'pdf todas abas
        Dim f As form1 = If(FluentDesignFormContainer1.Controls.Count > 0, FluentDesignFormContainer1.Controls(0), Nothing)
        If Not f Is Nothing Then
            f.pdf("all", 0, Nothing, False, "", "", "", "")
        End If
    End Sub

    Private Sub ajudaretro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exportarretro.Click

        Dim f As form1

        If FluentDesignFormContainer1.Controls.Count > 0 Then f = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.retro()
        End If


    End Sub

    Private Sub matualizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles matualizar.Click


        Dim f As form1 = If(FluentDesignFormContainer1.Controls.Count > 0, FluentDesignFormContainer1.Controls(0), Nothing)
        If Not f Is Nothing Then
            ' Manual refresh clears iniciando and updates the extract data source before atualizar
            ' runs. F5 below does the same but skips UpdateExtractDataSource.
            f.iniciando = False
            f.UpdateExtractDataSource()
            f.atualizar(True, True)
        End If
    End Sub

    Private Sub form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            Dim f As form1 = If(FluentDesignFormContainer1.Controls.Count > 0, FluentDesignFormContainer1.Controls(0), Nothing)
            If Not f Is Nothing Then
                f.iniciando = False
                f.atualizar(True, True)
            End If
        End If
    End Sub

    Private Sub mrestaurar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mrestaurar.Click

        ' Controls(0) is read without checking Count. This handler, and the others written the
        ' same way, differ in that from the guarded ones above.
        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.restaurar()

        End If
    End Sub

    Private Sub mfiltros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfiltros.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.abrefiltro()

        End If
    End Sub

    Private Sub mzoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mzoom.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.zoom()

        End If
    End Sub


    Private Sub ajudamanual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ajudamanual.Click
        Dim proc As New Process
        proc.StartInfo.FileName = "http://cloud.example:88/FenraVel"
        proc.Start()
    End Sub

    Private Sub ajudamanualweb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ajudamanualweb.Click


        ' Outside "desenv" mode this item does nothing. The working directory is set to the ajuda
        ' folder under the application path before the address is opened.
        If modo = "desenv" Then
            Dim proc As New Process
            proc.StartInfo.WorkingDirectory = Application.StartupPath + "\ajuda"
            proc.StartInfo.FileName = "http://cloud.example:88/Fenravel%20Web/default.aspx#pageid=manual-web"

            proc.Start()

        End If

    End Sub

    Private Sub ajudasuporteremoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ajudasuporteremoto.Click


        ' When the remote access program is missing, the user is asked whether to download it. On
        ' Yes, the download address is opened in the shell and the handler returns; the user must
        ' save the file to the ajuda folder and choose this item again. On No, it simply returns.
        If System.IO.File.Exists(pastaprojeto & "\ajuda\AcessoRemoto_FenraVel.exe") = False Then
            If MsgBox("Deseja fazer download de AcessoRemoto FenraVel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                MsgBox("Salve o arquivo na pasta AJUDA do sistema BI" & vbCr & "Após fazer o download, execute novamente a opção Acesso Remoto no menu ajuda!", MsgBoxStyle.Information)

                System.Diagnostics.Process.Start("https://www.vendor.example/diversos/AcessoRemoto_FenraVel.exe")
                Exit Sub
            Else

                Exit Sub
            End If

        End If


        System.Diagnostics.Process.Start(pastaprojeto & "\ajuda\AcessoRemoto_FenraVel.exe")

    End Sub

    Private Sub ajudacentrotreinamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ajudacentrotreinamento.Click

        Dim proc As New Process
        proc.StartInfo.FileName = "https://www.vendor.example/treinamento-fenravel"
        proc.Start()
    End Sub

    Private Sub editarabas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles editarabas.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.editaabas()
        End If
    End Sub

    Private Sub rodizioabas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rodizioabas.Click

        If FluentDesignFormContainer1.Controls.Count = 0 Then
            MsgBox("Você deve ter algum projeto aberto!")
            Exit Sub

        End If

        Dim tsempo As String
        Dim corig As String = ""

        ' The interval key is per user only when the project's rodiziologin setting is "True". For
        ' login "ana" the key is "rabas_ana"; otherwise it is "rabas".
        If Trim(GlobalVariables.LoginName) <> "" Then
            corig = "_" + GlobalVariables.LoginName
        Else
            corig = ""
        End If

        If INI.INIRead(sPath, projeto, "rodiziologin", "", False, False) <> "True" Then
            corig = ""
        End If

        ' The stored value is shown as the default. InputBox returns an empty string on Cancel,
        ' and that string is passed to rodizio as it is.
        tsempo = InputBox("Tempo de rodizio (em seg): ", "Tempo rodízio", INI.INIRead(sPath, projeto, "rabas" + corig, "", False, False))

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.rodizio(tsempo)


        End If


    End Sub

    Private Sub mconfiguracoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mconfiguracoes.Click


        Dim f As form1 = If(FluentDesignFormContainer1.Controls.Count > 0, FluentDesignFormContainer1.Controls(0), Nothing)
        If Not f Is Nothing Then

            ' Both timers of the open view are stopped while the np dialog is modal. On return,
            ' np.Tag says whether the project was deleted.
            f.Timer1.Enabled = False
            f.Timer2.Enabled = False
            np.ShowDialog()

            If np.Tag = "excluir" Then

                ' Only the second level of mprojetos is searched: the projects inside each group.
                ' Every element whose Tag equals pprojeto is hidden, not removed, so the menu
                ' keeps it until monta builds the menu again.
                For y = 0 To mprojetos.Elements.Count - 1
                    For y1 = 0 To mprojetos.Elements(y).Elements.Count - 1
                        If mprojetos.Elements(y).Elements(y1).Tag = pprojeto Then
                            mprojetos.Elements(y).Elements(y1).Visible = False
                        End If
                    Next

                Next y

                ' Tag is cleared so that the next time the dialog opens, it does not repeat the
                ' deletion path.
                np.Tag = ""

                ' After a deletion, the open view is taken out of the container and disposed,
                ' which leaves no project open. Its timers are not restarted.
                If FluentDesignFormContainer1.Controls.Count > 0 Then
                    Dim rc As Control = FluentDesignFormContainer1.Controls(0)
                    FluentDesignFormContainer1.Controls.RemoveAt(0)
                    rc.Dispose()

                End If

            Else


                ' When the dialog closes without a deletion, the view reloads its filters and then
                ' reads its timer settings again.
                f.recarrega_filtros(0)

                f.le_timer()

            End If

        End If

    End Sub

    Private Sub minfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles minfo.Click


        form_sobre.ShowDialog()

    End Sub

    Private Sub mconexoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mconexoes.Click
        form_conexao.ShowDialog()


    End Sub

    Private Sub mfontededados_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfontededados.Click
        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.editar_dashb(Nothing, "")
        End If

    End Sub

    Private Sub AccordionControlElement2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement2.Click

    End Sub
    Private Sub AccordionControlElement4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement4.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.CoresSériesGráfico()


        End If
    End Sub
    Private Sub AccordionControlElement5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement5.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.Comentários()

        End If
    End Sub

    Private Sub AccordionControlElement7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement7.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.fonteslabelgrafico()

        End If
    End Sub

    Private Sub AccordionControlElement8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement8.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.Limparfonteslabelgrafico()

        End If
    End Sub

    Private Sub habilitarscroll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles habilitarscroll.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.MostrarScroll()
        End If
    End Sub


    Private Sub AccordionControlElement9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement9.Click

        Dim f As form1 = FluentDesignFormContainer1.Controls(0)
        If Not f Is Nothing Then
            f.AlterarTextoCondiçãoWHER()
        End If

    End Sub

    Private Sub AccordionControlElement10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mverificarversao.Click
        ' The argument 1 is passed to verificar as it stands.
        verificar(1)
    End Sub

    Private Sub AccordionControlElement11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement11.Click
        ' Checking the project requires an open view; otherwise the user is told to open one
        ' first.
        If FluentDesignFormContainer1.Controls.Count > 0 Then
            Dim f As form1 = FluentDesignFormContainer1.Controls(0)
            If Not f Is Nothing Then
                f.verificarprojeto()


            End If
        Else
            MsgBox("Abra um projeto primeiro!")

        End If
    End Sub

    Private Sub AccordionControlElement13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement13.Click

        If FluentDesignFormContainer1.Controls.Count > 0 Then
            Dim f As form1 = FluentDesignFormContainer1.Controls(0)
            If Not f Is Nothing Then
                ' The open view's timers are stopped while the query builder is modal, and
                ' le_timer is called after the dialog closes, as in mconfiguracoes.
                f.Timer1.Enabled = False
                f.Timer2.Enabled = False
                Form16_qbuilder.ShowDialog()
                f.le_timer()

            End If
        Else
            MsgBox("Abra um projeto primeiro!")

        End If
    End Sub

    Private Sub AccordionControlElement14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement14.Click
        form_dicn.ShowDialog()
    End Sub

    Private Sub AccordionControlElement15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mlog.Click
        ' The log file name comes from the current projeto under pastaprojeto\log. For projeto
        ' "Vendas" that is log_Vendas.txt. Process.Start opens it with the file's default program,
        ' and a missing file is reported with its full path.
        If System.IO.File.Exists(pastaprojeto & "\log\log_" & projeto & ".txt") Then

            Dim p As New Process
            p.StartInfo.FileName = pastaprojeto & "\log\log_" & projeto & ".txt"
            p.Start()
        Else
            MsgBox("log não existe: " & pastaprojeto & "\log\log_" & projeto & ".txt")
        End If
    End Sub

    Private Sub AccordionControlElement16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement16.Click
        Dim f1 As form1

        f1 = FluentDesignFormContainer1.Controls(0)
        If Not f1 Is Nothing Then
            f1.CamposCalculados()
        End If
    End Sub

    Private Sub AccordionControlElement17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccordionControlElement17.Click

        form_formula.ShowDialog()

    End Sub

    Private Sub AccordionControlElement15_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mabrirchamado.Click


        Dim proc As New Process
        ' Opens the help desk address through the shell, the same way the manual and training
        ' items open theirs.
        proc.StartInfo.FileName = "http://helpdesk.example"
        proc.Start()


    End Sub
End Class
