' Builds the business-intelligence cube view for the current tab page from that tab's layout.ini,
' and hosts the tab-control mouse and design-mode helpers of the main form. layouts reads sections
' bi_0 to bi_5 and, for each section that has a left key, creates or reuses a borderless
' Form_ccubex inside the page tabp. It then hides its features according to the INI flags,
' translates its menus, and offers to build the cube file if it is missing. Next it loads the .cub
' file, opens up to four saved scenarios and replays the filters from filtros.txt. Shared form
' state (vpath, vgauge, emcarga, cenario, the tt step counter) links these steps, and vgauge must
' hold the cube's section name before each INIRead that uses it.
Imports System.IO
Imports CCubeX4
Imports AxCCubeX4

Imports FirebirdSql.Data.FirebirdClient

Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports Devart.Data.Universal
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the selected tab page from its layout.ini; the cube control's Name doubles as the
    ''' INI section key, so every later lookup reads the section that named the cube. Of the
    ''' optional arguments only tip is read here: "sim" lets the creation block run even when a
    ''' control named form_ccubex is already present.
    ''' </summary>
    Public Sub layouts(ByVal cnome As String, Optional ByVal tip As String = "", Optional ByVal bitipo As String = "", Optional ByVal tplan As String = "", Optional ByVal id As String = "", Optional ByVal varre As String = "", Optional ByVal vcombo As Boolean = False, Optional ByVal paren As String = "", Optional ByVal llist As Boolean = True, Optional ByVal lecombo As String = "", Optional ByVal vcenario As String = "")
        'tip = sim, cria novo form; tip = "" só abre novo layout no mesmo form

        monta_db(vpath)
        TabControl1.Top = 60
        ' tt is a progress marker only; its last value is printed in the error message at the end,
        ' so a failure report shows how far the layout got.
        Dim tt As Integer = 0

        Try
            ' Guard against re-entry: once emcarga is set below, a second call returns at once, as
            ' does any call while vnenhuma is True.
            If emcarga = True Or vnenhuma = True Then
                Exit Sub
            End If
            emcarga = True
            Dim vw As String = ""

            ' Default folder name from the selected page index, plus one: index 0 gives
            ' "Tabpage1".
            Dim vtab As String = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
            Try
                ' The number acha_tabn returns for the current page's text replaces the
                ' index-based name when positive; any failure in this lookup is swallowed and the
                ' index-based name stays.
                Dim vtp As Integer = Trim(acha_tabn(Module1.tabp.Text))
                If vtp > 0 Then
                    vtab = "Tabpage" & Trim(vtp)
                End If
            Catch ex As Exception
            End Try
            ' Example: pastaprojeto "C:\P", pasta "X" and tab 2 give
            ' C:\P\X\ini\Tabpage2\layout.ini.
            vpath = pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout.ini"
            tt = 1
            tt = 5

            ' fech records whether any filter line from filtros.txt was replayed; it is tested
            ' again in the layout step near the end.
            vw = "" : Dim fech As Boolean = False

            ' Scans the fixed sections bi_0 through bi_5; each one with a left value is processed
            ' in turn by both the cube block and the status block below.
            For i = 0 To 5

                Dim vni As String = INIRead(vpath, "bi_" & Trim(i), "nomeinterno", "", False, False)
                ' A section without nomeinterno falls back to "bi_1", which then names the cube
                ' folder and file.
                If vni = "" Then
                    vni = "bi_" & 1
                End If
                vw = INIRead(vpath, "bi_" & Trim(i), "left", "", False, False)
                ' Because vni can no longer be empty here, this test reduces to whether the
                ' section has a non-empty left key.
                If Not (Trim(vw) <> "" And Trim(vni) = "") AndAlso Trim(vw) <> "" Then
                    grava_log("ni= ", vni)
                    tt = 6
                    ' Enters when the page has no child named form_ccubex or tip is "sim"; even
                    ' then the loop below reuses any Form_ccubex already on the page instead of
                    ' making a second one.
                    If tabp.Controls("form_ccubex") Is Nothing Or tip = "sim" Then
                        'deve ser form_ccubex e não pode ser aba por ja ter cdi 
                        Dim ponteiro As Integer = 0
                        Dim np As Integer = 0
                        ' Finds an existing cube form among the page's controls; ponteiro = 2
                        ' marks reuse and later suppresses the "sgerarcubo" build prompt.
                        For Each uunit In tabp.Controls
                            If TypeOf uunit Is Form_ccubex Then
                                Dim f = CType(uunit, Form_ccubex)
                                ' vgauge takes the name of the cube control that dcube1n reports
                                ' for the found form, so later INI reads use that cube's section.
                                vgauge = (CType(uunit, Form_ccubex)).dcube1n(f).Name
                                ponteiro = 2
                                Exit For
                            End If
                            np = np + 1
                        Next
                        ' No cube form on the page: the design-mode context menu is attached or
                        ' cleared, then a new form is built.
                        If ponteiro = 0 Then
                            If modo = "desenv" Then
                                idioma(ContextMenuStrip8bii, "BI")
                                tabp.ContextMenuStrip = ContextMenuStrip8bii
                            Else
                                tabp.ContextMenuStrip = Nothing
                                TabControl1.ContextMenuStrip = Nothing
                            End If
                            'cria form e seta propriedades
                            Dim f As Form_ccubex = New Form_ccubex
                            ' TopLevel must be False before a form can be parented inside another
                            ' control; Dock Fill makes it cover the whole tab page.
                            f.TopLevel = False
                            f.Visible = True
                            f.FormBorderStyle = FormBorderStyle.None
                            f.Dock = DockStyle.Fill
                            f.Parent = tabp
                            ' The project-wide "exportar" setting, when exactly "True", hides the
                            ' four export drop-downs and the two export menu items.
                            If Trim(INIRead(pconfig(), projeto, "exportar", "", False, False)) = "True" Then
                                f.ToolStripDropDownButton1.Visible = False
                                f.ToolStripDropDownButton2.Visible = False
                                f.ToolStripDropDownButton3.Visible = False
                                f.ToolStripDropDownButton4.Visible = False
                                f.ExportarToolStripMenuItem.Visible = False
                                f.ToolStripMenuItem22.Visible = False
                            End If
                            ' Each of the four tool strips and menu strips is translated, matching
                            ' the four cube views on the form.
                            idioma(f.ToolStrip1, "BI")
                            idioma(f.ToolStrip2, "BI")
                            idioma(f.ToolStrip3, "BI")
                            idioma(f.ToolStrip4, "BI")
                            idioma(f.MenuStrip1, "BI")
                            idioma(f.MenuStrip2, "BI")
                            idioma(f.MenuStrip3, "BI")
                            idioma(f.MenuStrip4, "BI")
                            tabp.Controls.Add(f)

                            ' The new form's four cube controls are all named after this section
                            ' (for example "bi_2"), so vgauge lookups read bi_2 whatever view is
                            ' active.
                            vgauge = "bi_" & Trim(i)
                            AddHandler f.MouseDown, AddressOf MouseDownWithoutMove
                            AddHandler f.MouseMove, AddressOf Control_MouseMove
                            tt = 7
                            f.dcube1.Name = vgauge
                            f.dcube1a.Name = vgauge
                            f.dcube1b.Name = vgauge
                            f.dcube1c.Name = vgauge

                            ' Each feature flag below hides its button on all four tool strips
                            ' (and the matching menu items), so the same feature stays off in
                            ' every view.
                            If INIRead(vpath, vgauge, "tendencianao", "", False, False) = "True" Then
                                f.ToolStripButton12.Visible = False
                                f.ToolStripButton28.Visible = False
                                f.ToolStripButton44.Visible = False
                                f.ToolStripButton60.Visible = False
                                f.AnálisedetendênciaToolStripMenuItem.Visible = False
                                f.ToolStripMenuItem20.Visible = False
                                f.ToolStripMenuItem75.Visible = False
                                f.ToolStripMenuItem169.Visible = False
                            End If
                            If INIRead(vpath, vgauge, "correlacaonao", "", False, False) = "True" Then
                                f.ToolStripButton13.Visible = False
                                f.ToolStripButton29.Visible = False
                                f.ToolStripButton45.Visible = False
                                f.ToolStripButton61.Visible = False
                                f.ToolStripMenuItem21.Visible = False
                                f.ToolStripMenuItem76.Visible = False
                                f.ToolStripMenuItem170.Visible = False
                                f.CorrelaçãoToolStripMenuItem.Visible = False
                            End If
                            If INIRead(vpath, vgauge, "tutorialnao", "", False, False) = "True" Then
                                f.ToolStripButton14.Visible = False
                                f.ToolStripButton30.Visible = False
                                f.ToolStripButton46.Visible = False
                                f.ToolStripButton62.Visible = False
                            End If
                            If INIRead(vpath, vgauge, "treeviewnao", "", False, False) = "True" Then
                                f.ToolStripButton15.Visible = False
                                f.ToolStripButton16.Visible = False
                                f.ToolStripButton31.Visible = False
                                f.ToolStripButton32.Visible = False
                                f.ToolStripButton47.Visible = False
                                f.ToolStripButton48.Visible = False
                                f.ToolStripButton63.Visible = False
                                f.ToolStripButton64.Visible = False
                            End If
                            If INIRead(vpath, vgauge, "graficonao", "", False, False) = "True" Then
                                f.ToolStripButton65.Visible = False
                                f.ToolStripButton67.Visible = False
                                f.ToolStripButton69.Visible = False
                                f.ToolStripButton72.Visible = False
                            End If

                            tt = 8
                            ' With login enabled, the user's row is read from the users table; the
                            ' login name has single quotes doubled before being put into the SQL
                            ' text.
                            If blogin = True Then
                                Dim sqluser1 = "Select * from " & sqlu & " where usuario='" & Replace(GlobalVariables.LoginName, "'", "''") & "'"
                                Dim conn1 = oconexao(conexaou, , tipou)
                                Dim tbuser1 = ExecutaSQLDataReader(sqluser1, conexaou, tipou, False, conn1)
                                If tbuser1.read Then
                                    ' Only the value "S" in lerbase acts: it hides
                                    ' sairtoolStripMenuItem; any other value or a missing row
                                    ' leaves it visible.
                                    Select Case Null(tbuser1.item("lerbase"))
                                        Case "S"
                                            f.sairtoolStripMenuItem.Visible = False
                                    End Select
                                End If
                                ' The reader is closed before its connection.
                                tbuser1.close() : conn1.close()
                            End If
                        Else
                            ' Reusing the existing form: all its inner tab pages except the first
                            ' (index 0) are hidden, and vgauge is taken from dcube1's name.
                            Dim f As Form_ccubex = CType(tabp.Controls.Item("form_ccubex"), Form_ccubex)
                            Dim lote1x As AxContourCubeX = f.dcube1n(f)

                            For i2x As Integer = 1 To f.TabControl1.TabPages.Count - 1
                                f.TabControl1.TabPages(i2x).PageVisible = False
                            Next
                            vgauge = CType(tabp.Controls.Item("form_ccubex"), Form_ccubex).dcube1.Name
                        End If
                        ' From here the form is always looked up by the control name form_ccubex,
                        ' both for a newly added form and for a reused one.
                        Dim frmcubo As Form_ccubex = CType(tabp.Controls.Item("form_ccubex"), Form_ccubex)
                        Dim lote1 As AxContourCubeX = frmcubo.dcube1n(frmcubo)

                        tt = 9

                        frmcubo.dcube1n(frmcubo).Dock = DockStyle.Fill
                        WindowState = FormWindowState.Maximized
                        ' The four network-related menu items appear only when the project has a
                        ' caminhorede path set.
                        If Trim(INIRead(spath, projeto, "caminhorede")) = "" Then
                            frmcubo.ToolStripMenuItem1.Visible = False : frmcubo.ToolStripMenuItem132.Visible = False
                            frmcubo.ToolStripMenuItem133.Visible = False : frmcubo.ToolStripMenuItem142.Visible = False
                        Else
                            frmcubo.ToolStripMenuItem1.Visible = True : frmcubo.ToolStripMenuItem132.Visible = True
                            frmcubo.ToolStripMenuItem133.Visible = True : frmcubo.ToolStripMenuItem142.Visible = True
                        End If
                        ' gerarcubo = "True" hides the cube-generation menu items; any other value
                        ' shows them again, so a reused form is reset either way.
                        If Trim(INIRead(vpath, vgauge, "gerarcubo")) = "True" Then
                            frmcubo.sairtoolStripMenuItem.Visible = False
                            frmcubo.ToolStripMenuItem51.Visible = False : frmcubo.ToolStripMenuItem103.Visible = False
                            frmcubo.ToolStripMenuItem15.Visible = False
                        Else
                            frmcubo.sairtoolStripMenuItem.Visible = True
                            frmcubo.ToolStripMenuItem51.Visible = True : frmcubo.ToolStripMenuItem103.Visible = True
                            frmcubo.ToolStripMenuItem15.Visible = True
                        End If

                        tt = 10
                        ' Existing captions are passed through acha_idioma, replacing each text
                        ' with its lookup result.
                        frmcubo.sairtoolStripMenuItem.Text = acha_idioma(frmcubo.sairtoolStripMenuItem.Text)
                        frmcubo.InformaçõesToolStripMenuItem.Text = acha_idioma(frmcubo.InformaçõesToolStripMenuItem.Text)
                        frmcubo.ToolStripMenuItem158.Text = acha_idioma(frmcubo.ToolStripMenuItem158.Text)
                        frmcubo.ToolStripMenuItem51.Text = acha_idioma(frmcubo.ToolStripMenuItem51.Text)
                        frmcubo.ToolStripMenuItem9.Text = acha_idioma(frmcubo.ToolStripMenuItem9.Text)
                        frmcubo.ToolStripMenuItem103.Text = acha_idioma(frmcubo.ToolStripMenuItem103.Text)
                        frmcubo.ToolStripMenuItem64.Text = acha_idioma(frmcubo.ToolStripMenuItem64.Text)
                        frmcubo.ToolStripMenuItem155.Text = acha_idioma(frmcubo.ToolStripMenuItem155.Text)

                        frmcubo.ToolStripButton2.Text = acha_idioma(frmcubo.ToolStripButton2.Text)
                        frmcubo.ToolStripButton18.Text = acha_idioma(frmcubo.ToolStripButton18.Text)
                        frmcubo.ToolStripButton34.Text = acha_idioma(frmcubo.ToolStripButton34.Text)
                        frmcubo.ToolStripButton50.Text = acha_idioma(frmcubo.ToolStripButton50.Text)
                        frmcubo.ToolStripButton4.Text = acha_idioma(frmcubo.ToolStripButton4.Text)
                        frmcubo.ToolStripButton20.Text = acha_idioma(frmcubo.ToolStripButton20.Text)
                        frmcubo.ToolStripButton36.Text = acha_idioma(frmcubo.ToolStripButton36.Text)
                        frmcubo.ToolStripButton52.Text = acha_idioma(frmcubo.ToolStripButton52.Text)

                        ' Cube file path: caminhocubo "C:\C" with vni "bi_1" gives
                        ' C:\C\bi_1\bi_1.cub.
                        Dim caminhocubo1 As String = caminhocubo & "\" & vni & "\" & vni & ".cub"
                        Dim vcmd() = Split(commandline, "/")
                        ' With sgerarcubo set, the build prompt appears only for a newly created
                        ' form, only when gerarcubo is not "True" and only outside menu mode;
                        ' cria_cubo(0) runs on Yes.
                        If Trim(INIRead(vpath, vgauge, "sgerarcubo")) = "True" And ponteiro = 0 Then
                            If Not Trim(INIRead(vpath, vgauge, "gerarcubo")) = "True" Then
                                If Not vmenu Then
                                    If MessageBox.Show(Form.ActiveForm, acha_idioma("O cubo deve ser criado e poderá demorar alguns minutos, deseja fazer agora?"), projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                        cria_cubo(0)
                                    End If
                                End If
                            End If
                        Else
                            ' Otherwise the prompt depends on the file: it shows when the .cub
                            ' file is missing and either gerarcubo is not "True" or the mode is
                            ' "desenv".
                            If (Not File.Exists(caminhocubo1)) AndAlso (Not Trim(INIRead(vpath, vgauge, "gerarcubo")) = "True" Or modo = "desenv") Then
                                If Not vmenu Then
                                    If MessageBox.Show(Form.ActiveForm, acha_idioma("O cubo deve ser criado e poderá demorar alguns minutos, deseja fazer agora?"), projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                        cria_cubo(0)
                                    End If
                                End If
                            End If
                        End If

                        tt = 11
                        ' The cube control is shown only while it is active; vgauge is refreshed
                        ' from its name before the scenario and filter keys are read.
                        lote1.Visible = lote1.Active
                        vgauge = lote1.Name

                        Dim cen As String = repq(INIRead(vpath, vgauge, "cen_abrir", "", False, False))
                        ' The control is deactivated before the data source type is switched to
                        ' MicroCube and the file is loaded, then reactivated and shown.
                        If File.Exists(caminhocubo1) Then
                            frmcubo.dcube1n(frmcubo).Active = False
                            frmcubo.dcube1n(frmcubo).Cube.DataSourceType = TxCCubeDSType.xcdt_MicroCube
                            frmcubo.dcube1n(frmcubo).Enabled = True
                            frmcubo.dcube1n(frmcubo).Cube.Load(caminhocubo1)
                            frmcubo.dcube1n(frmcubo).Active = True
                            frmcubo.dcube1n(frmcubo).Visible = True


                            tt = 110
                            lote1.Visible = lote1.Active
                            ' A command line containing "criacubo" skips scenarios and filters,
                            ' leaving the freshly loaded cube as it is.
                            If InStr(commandline, "criacubo") = 0 Then
                                ' The scenario slot for this tab is cleared first, so it holds
                                ' only a scenario actually opened below.
                                cenario(tabpp, tabpi) = ""
                                If Trim(cen) <> "" Then
                                    cenario(tabpp, tabpi) = cen
                                    Form_ccubex.abre(, cen)
                                End If
                                Dim cen2 As String = repq(INIRead(vpath, vgauge, "cen_abrir2", "", False, False))
                                ' cen_abrir2 to cen_abrir4 each open in a new inner tab, but only
                                ' when different from cen_abrir; they are not compared with each
                                ' other. Example: A, A, B opens A in the current tab and B in one
                                ' new tab.
                                If Trim(cen2) <> "" And Trim(cen2) <> Trim(cen) Then
                                    Form_ccubex.novaaba()
                                    cenario(tabpp, tabpi) = cen2
                                    Form_ccubex.abre(frmcubo, cen2)
                                End If
                                Dim cen3 As String = repq(INIRead(vpath, vgauge, "cen_abrir3", "", False, False))
                                If Trim(cen3) <> "" And Trim(cen3) <> Trim(cen) Then
                                    Form_ccubex.novaaba()
                                    cenario(tabpp, tabpi) = cen3
                                    Form_ccubex.abre(frmcubo, cen3)
                                End If
                                Dim cen4 As String = repq(INIRead(vpath, vgauge, "cen_abrir4", "", False, False))
                                If Trim(cen4) <> "" And Trim(cen4) <> Trim(cen) Then
                                    Form_ccubex.novaaba()
                                    cenario(tabpp, tabpi) = cen4
                                    Form_ccubex.abre(frmcubo, cen4)
                                End If
                                ' afteropen runs once after all scenarios for this section are
                                ' open.
                                afteropen()

                                tt = 12
                                Dim arq4 As String
                                ' filtros.txt holds one filter per line as dimension,values,flag,
                                ' for example Regiao,'Sul;Norte',False.
                                arq4 = caminhocubo & "\" & vni & "\filtros.txt"
                                If (File.Exists(arq4)) Then
                                    Dim MyFile1 As System.IO.StreamReader = New StreamReader(arq4, System.Text.Encoding.Default)
                                    Try
                                    Dim txt As String = ""
                                    Do While MyFile1.Peek <> -1
                                        txt = MyFile1.ReadLine()
                                        If Trim(txt) <> "" Then
                                            Dim sp2() As String = Split(txt, ",")
                                            ' Each dimension is reset and then given xfo_FilterAll
                                            ' before the listed values are applied one by one.
                                            lote1.Cube.Dims(Trim(sp2(0))).Filter(TxFilterOperation.xfo_Reset)
                                            lote1.Cube.Dims(Trim(sp2(0))).Filter(TxFilterOperation.xfo_FilterAll)
                                            fech = True

                                            ' The value field goes through repq and repc, then
                                            ' loses its single quotes; 'Sul;Norte' becomes
                                            ' Sul;Norte and splits into two values.
                                            Dim conc As String = Trim(Replace(repc(repq(sp2(1)), ""), "'", ""))

                                            If Not (LCase(Trim(conc)) = "todos" And Trim(sp2(2)) = "True") Then
                                                Dim vc() As String = conc.Split(";")
                                                Dim vai As Integer = vc.Length
                                                For i4 As Integer = 0 To vai - 1
                                                    Try
                                                        ' A value the dimension cannot take is skipped
                                                        ' silently so the remaining values are still
                                                        ' applied.
                                                        lote1.Cube.Dims(Trim(sp2(0))).FilterValue(vc(i4), False)
                                                    Catch ex As Exception
                                                    End Try
                                                Next
                                                ' esconderfil = "True" sets HideWhenOutside on the
                                                ' view dimension; an error there is shown but does
                                                ' not stop the filter loop.
                                                If Trim(INIRead(vpath, vgauge, "esconderfil", "", False, False)) = "True" Then
                                                    Dim tdv = lote1.Dims(Trim(sp2(0)))
                                                    Try
                                                        tdv.HideWhenOutside = 1
                                                    Catch ex As Exception
                                                        MsgBox(ex.Message)
                                                    End Try
                                                End If
                                                ' Apply runs once per filter line, after all of that
                                                ' line's values are set.
                                                lote1.Cube.DimensionsFilter.Apply()
                                            End If
                                        End If
                                    Loop
                                    Finally
                                        ' Closing in Finally releases the file even when a
                                        ' dimension name in the file makes the loop throw.
                                        MyFile1.Close()
                                    End Try
                                End If
                            End If
                        End If

                        tt = 13
                        pnNavBar.Visible = False : nav = False
                        If File.Exists(caminhocubo1) Then
                            Dim dtcria As String
                            ' The file's last write time is used as the cube update time and is
                            ' turned into text by the implicit Date to String conversion.
                            dtcria = System.IO.File.GetLastWriteTime(caminhocubo1)
                            frmcubo.Label1.Text = acha_idioma("Cubo atualizado em: ") & dtcria
                        End If
                    End If
                    ' The page's context menu is reset after every section that has a left key,
                    ' whichever branch ran above.
                    If modo = "desenv" Then
                        idioma(ContextMenuStrip8bii, "BI")
                        tabp.ContextMenuStrip = ContextMenuStrip8bii
                    Else
                        tabp.ContextMenuStrip = Nothing
                        TabControl1.ContextMenuStrip = Nothing
                    End If
                End If

                tt = 14
                ' Status and layout pass, again only for sections with a left value.
                If Trim(vw) <> "" Then

                    ' Unless mfiltro is "True" (in design mode, always), the filter form is shown,
                    ' monta_status is called and the form is hidden again.
                    If Not Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) = "True" Or modo = "desenv" Then
                        Form_tfiltro.Show()
                        Form_tfiltro.monta_status()
                        Form_tfiltro.Hide()
                    End If
                    ' Appends to the existing status text instead of replacing it, so each
                    ' qualifying section adds its own scenario segment.
                    statusfiltros.Text = statusfiltros.Text & acha_idioma(Trim(" Cenário ativo: ")) & cenario(tabpp, tabpi)
                    statusfiltros.Visible = True

                    Dim vm As String = repq(INIRead(vpath, vgauge, "value", "", False, False))

                    ' A value containing "_memo" is replaced by the text of the section's .memo
                    ' file, lines joined with leading spaces: lines "select a" and "from t" give "
                    ' select a from t".
                    If InStr(LCase(vm), "_memo") > 0 Then
                        Dim arqmemo As String = ""
                        arqmemo = pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".memo"
                        If File.Exists(arqmemo) Then
                            Dim vi As String
                            Dim MyFile As System.IO.StreamReader = New StreamReader(arqmemo)
                            vm = ""
                            ' Read in all the text from the file.
                            Do While MyFile.Peek <> -1
                                vi = MyFile.ReadLine()
                                vm = vm & " " & vi
                            Loop
                            MyFile.Close()
                        Else
                            ' Without the .memo file the text falls back to "Select * from " plus
                            ' the project name.
                            vm = "Select * from " & projeto
                        End If
                    End If

                    tt = 15
                    ' The navigation bar is hidden and disabled while a cube layout is on the
                    ' page.
                    pnNavBar.Visible = False
                    NavBarControl1.Enabled = False

                    If Not fech = True And Not InStr(vm, "#") > 0 And Not Trim(INIRead(vpath, vgauge, "smenu", "", False, False)) = "True" And 0 Then
                        TabControl1.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
                        WindowState = FormWindowState.Maximized
                        MaximizeBox = True
                        RetornarTelaNormal.Visible = True
                        If Not tabp.Controls("form_ccubex") Is Nothing Then
                            Dim frmcubo As Form_ccubex = CType(tabp.Controls.Item("form_ccubex"), Form_ccubex)
                            TabControl1.Height = Me.Height
                            frmcubo.Height = TabControl1.Height - 100
                            frmcubo.Width = TabControl1.Width
                            frmcubo.Dock = DockStyle.None

                        End If
                    Else
                        ' The tab control is brought forward, the cube form is docked to fill the
                        ' page, and tcheia(1) is called.
                        TabControl1.BringToFront()
                        If Not tabp.Controls("form_ccubex") Is Nothing Then
                            CType(tabp.Controls.Item("form_ccubex"), Form_ccubex).Dock = DockStyle.Fill
                        End If
                        tcheia(1)
                    End If

                End If

            Next


        Catch ex As Exception
            ' On any failure both timers are stopped before the message, so they do not keep
            ' firing against a half-built page.
            Timer1.Stop()
            Timer2.Stop()
            ' A COM "class not registered" error gets its own message naming regsvr32 and the cube
            ' OCX; every other error reports the page name and the last tt step.
            If InStr(LCase(ex.Message), "class not registered") > 0 Then
                MsgBox("Cubo não registrado. Favor rodar o comando no prompt: Regsvr32.exe ccubex40.ocx")
            Else
                MessageBox.Show(Form.ActiveForm, "Erro(3) " & tabp.Name & ": pos=" & Trim(tt) & " " & ex.Message)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Right-click on the tab strip opens the tab context menu at the cursor, only in "desenv"
    ''' mode.
    ''' </summary>
    Private Sub TabControl1_MouseUp(sender As Object, e As MouseEventArgs) Handles TabControl1.MouseUp
        If e.Button = MouseButtons.Right And modo = "desenv" Then
            ContextMenuStrip8_tab.Show(Control.MousePosition)
        End If

    End Sub
    ''' <summary>
    ''' ctl is untyped and is cast to Control only in "desenv" mode, where a non-Control argument
    ''' makes the cast throw; in other modes the call does nothing.
    ''' </summary>
    Private Sub becomeSuperControl(ByVal ctl)
        'torna contole super control
        If modo = "desenv" Then
            SuperControl.MakeItSupercontrol(CType(ctl, Control))
        End If
    End Sub
End Class
