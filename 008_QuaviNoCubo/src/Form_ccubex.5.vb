' Handles the toolbar and menu actions of a cube-analysis form that holds up to four pivot-cube
' controls, each on its own tab page. dcube1n maps the selected tab to its cube control, and most
' handlers go through it, so an action applies to whichever tab is active. Appearance and axis
' choices are saved to the INI file at vpath, in a section named after the cube control. Several
' handlers set the shared vgauge field to that name first. novaaba reveals a hidden tab and loads
' its cube file, while other handlers pass export, sort, scenario and cube-building requests to
' config, form1 and dialog forms.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a background color (tipo "corfundo") or a font color (tipo "corl") for
    ''' one region of the current cube, named by local; any other tipo does nothing. The value saved
    ''' earlier pre-seeds the dialog. On OK the color is applied to the matching style and saved
    ''' back under backcolor_ or forecolor_ plus local. A local with no matching case, such as
    ''' "cubo", changes no style but is still written to the INI.
    ''' </summary>
    Sub apar(ByVal tipo As String, ByVal local As String)
        ' The INI section for this color is the current cube's name, and vgauge is shared form
        ' state, so it is refreshed here instead of relying on an earlier call.
        vgauge = dcube1n(Me).Name
        Dim colorDlg As ColorDialog
        colorDlg = New ColorDialog
        Select Case tipo
            Case "corfundo"
                Dim cornova As String = INI.INIRead(vpath, vgauge, "backcolor_" & local, "", False, False)
                If cornova <> "" Then
                    ' The stored value is tried first as hex with a leading #, then as a color
                    ' name. If both fail, the exceptions are swallowed and the dialog opens with
                    ' its default color.
                    Try
                        colorDlg.Color = System.Drawing.ColorTranslator.FromHtml("#" + cornova)
                    Catch ex As Exception
                        Try
                            colorDlg.Color = System.Drawing.Color.FromName(cornova)
                        Catch ex2 As Exception

                        End Try
                    End Try
                End If
                If colorDlg.ShowDialog = DialogResult.OK Then
                    Dim cor = colorDlg.Color
                    ' ToArgb includes the alpha byte, so for an opaque color Hex yields eight
                    ' digits, AARRGGBB, and the slices at 3, 5 and 7 skip the alpha. Example: pure
                    ' red gives FFFF0000, so r=255, g=0, b=0.
                    Dim cor_hex = Hex(cor.ToArgb)
                    Dim r As Byte = CByte("&H" & Mid(cor_hex, 3, 2))
                    Dim g As Byte = CByte("&H" & Mid(cor_hex, 5, 2))
                    Dim b As Byte = CByte("&H" & Mid(cor_hex, 7, 2))
                    Select Case local
                        Case "dimativas"             '' na celula tem borda, no pivot não tem.
                            ' RGB packs red into the low byte, so pure red becomes 255 and pure
                            ' blue becomes 16711680.
                            dcube1n(Me).DimTitleStyle.BkColor = RGB(r, g, b)
                        Case "diminativas"
                            dcube1n(Me).DimTitleInactiveStyle.BkColor = RGB(r, g, b)
                        Case "titulo"
                            dcube1n(Me).TitleSettings.BkColor = RGB(r, g, b)
                        Case "valores"
                            dcube1n(Me).FactsHeading.BkColor = RGB(r, g, b)
                        Case "filtrovalores"
                            dcube1n(Me).FactsList.BkColor = RGB(r, g, b)
                        Case "filtroconteudo"
                            dcube1n(Me).DimFilter.BkColor = RGB(r, g, b)
                    End Select
                    ' The full eight-digit hex string, alpha included, is saved, and that same
                    ' string seeds the dialog on the next call.
                    INI.INIWrite(vpath, vgauge, "backcolor_" & local, cor_hex, False)
                End If
            ' Same flow as the background branch, but it reads and writes forecolor_ keys and sets
            ' FontColor instead of BkColor.
            Case "corl"
                Dim cornova As String = INI.INIRead(vpath, vgauge, "forecolor_" & local, "", False, False)
                If cornova <> "" Then
                    Try
                        colorDlg.Color = System.Drawing.ColorTranslator.FromHtml("#" + cornova)
                    Catch ex As Exception
                        Try
                            colorDlg.Color = System.Drawing.Color.FromName(cornova)
                        Catch ex2 As Exception

                        End Try
                    End Try
                End If
                If colorDlg.ShowDialog = DialogResult.OK Then
                    Dim cor = colorDlg.Color
                    Dim cor_hex = Hex(cor.ToArgb)
                    Dim r As Byte = CByte("&H" & Mid(cor_hex, 3, 2))
                    Dim g As Byte = CByte("&H" & Mid(cor_hex, 5, 2))
                    Dim b As Byte = CByte("&H" & Mid(cor_hex, 7, 2))
                    Select Case local
                        Case "dimativas"             '' na celula tem borda, no pivot não tem.
                            dcube1n(Me).DimTitleStyle.FontColor = RGB(r, g, b)
                        Case "diminativas"
                            dcube1n(Me).DimTitleInactiveStyle.FontColor = RGB(r, g, b)
                        Case "titulo"
                            dcube1n(Me).TitleSettings.FontColor = RGB(r, g, b)
                        Case "valores"
                            dcube1n(Me).FactsHeading.FontColor = RGB(r, g, b)
                        Case "filtrovalores"
                            dcube1n(Me).FactsList.FontColor = RGB(r, g, b)
                        Case "filtroconteudo"
                            dcube1n(Me).DimFilter.FontColor = RGB(r, g, b)
                    End Select
                    INI.INIWrite(vpath, vgauge, "forecolor_" & local, cor_hex, False)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Converts a six-digit RRGGBB string to a comma-separated decimal triple; for example,
    ''' "FF8000" gives "255,128,0", and characters past the sixth are ignored. On a malformed string
    ''' the parse error is shown in a message box and the function returns Nothing, since it
    ''' declares no return type.
    ''' </summary>
    Function HexToRGB(ByVal HexColor As String)
        Try
            Dim RedColor As Byte = CByte("&H" + Mid(HexColor, 1, 2))
            Dim GreenColor As Byte = CByte("&H" + Mid(HexColor, 3, 2))
            Dim BlueColor As Byte = CByte("&H" + Mid(HexColor, 5, 2))
            Return (CStr(RedColor) + "," + CStr(GreenColor) + "," + CStr(BlueColor))
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Serializes a font with the invariant culture so the text does not depend on regional
    ''' settings; FontFromString is its inverse.
    ''' </summary>
    Public Shared Function FontToString(ByVal font As Font) As String
        Dim fc As New FontConverter
        Return fc.ConvertToInvariantString(font)
    End Function

    ''' <summary>
    ''' Parses text in the form FontToString produces; nothing is caught here, so a parse failure
    ''' reaches the caller.
    ''' </summary>
    Public Shared Function FontFromString(ByVal str As String) As Font
        Dim fc As New FontConverter
        Return DirectCast(fc.ConvertFromInvariantString(str), Font)
    End Function

    Private Sub ValoresconteúdoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        afonte("valores")
    End Sub

    ''' <summary>
    ''' Returns the cube control on the selected tab of frm: tabs 0 to 3 map to dcube1, dcube1a,
    ''' dcube1b and dcube1c. Any other index matches no case and the result is Nothing, so callers
    ''' that read .Name on it would fail.
    ''' </summary>
    Public Function dcube1n(frm As Form_ccubex) As AxCCubeX4.AxContourCubeX
        Select Case frm.TabControl1.SelectedTabPageIndex()
            Case 0
                dcube1n = frm.dcube1
            Case 1
                dcube1n = frm.dcube1a
            Case 2
                dcube1n = frm.dcube1b
            Case 3
                dcube1n = frm.dcube1c
        End Select
    End Function

    Private Sub NovaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        novaaba()
    End Sub

    ''' <summary>
    ''' Both the Nova item and ToolStripMenuItem208 open a new tab through novaaba.
    ''' </summary>
    Private Sub ToolStripMenuItem201_Click(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem.Click, ToolStripMenuItem208.Click
        novaaba()
    End Sub

    ''' <summary>
    ''' Reveals the first hidden tab page of the form hosted in form1's current tab, with at most
    ''' four pages visible. It then selects that page and, if the page's cube has a saved file,
    ''' loads it.
    ''' </summary>
    Sub novaaba()
        Dim frm = New Form_ccubex
        ' The form worked on is the Form_ccubex control found by name in form1's active tab page,
        ' and every later step uses frm rather than Me.
        frm = form1.TabControl1.TabPages(form1.tabpp).Controls.Item("form_ccubex")
        Dim numpage = 0
        Dim num As Integer
        ' The count of visible pages is checked against the limit, then the first hidden page is
        ' the next page to show. Example: pages 0 and 2 visible gives page 1.
        For num = 0 To frm.TabControl1.TabPages.Count - 1
            If frm.TabControl1.TabPages(num).PageVisible Then
                numpage = numpage + 1
            End If
        Next
        ' With four pages already visible, the user is warned and nothing changes.
        If numpage = 4 Then
            MsgBox("Atenção, máximo de 4 páginas ativas atingido, não é possivel criar nova página!")
            Exit Sub
        End If
        For num = 0 To frm.TabControl1.TabPages.Count - 1
            If Not frm.TabControl1.TabPages(num).PageVisible Then
                numpage = num
                Exit For
            End If
        Next
        frm.TabControl1.TabPages(numpage).PageVisible = True
        frm.TabControl1.SelectedTabPageIndex = numpage
        ' dcube1n reads the selected page of the form passed in, here frm.
        Dim objcubo As AxCCubeX4.AxContourCubeX = frm.dcube1n(frm)
        Dim objnome = objcubo.Name
        ' The cube's internal name, read from nomeinterno in its INI section, names both the
        ' folder and the file. Example: ni = vendas gives caminhocubo\vendas\vendas.cub.
        Dim ni As String = INI.INIRead(vpath, objnome, "nomeinterno", "", False, False)
        Dim caminhocubofile = form1.caminhocubo & "\" & ni & "\" & ni & ".cub"
        ' When the file is missing, the page is still shown but no cube is loaded.
        If File.Exists(caminhocubofile) Then
            vgauge = objcubo.Name
            ' The control is deactivated while its source type is switched to a MicroCube file and
            ' the file is loaded, then it is reactivated; vgauge holds this cube's name before
            ' form1.afteropen runs.
            objcubo.Active = False
            objcubo.Cube.DataSourceType = CCubeX4.TxCCubeDSType.xcdt_MicroCube
            objcubo.Enabled = True
            objcubo.Cube.Load(caminhocubofile)
            objcubo.Active = True
            form1.afteropen()
        End If
    End Sub

    ''' <summary>
    ''' Hides the selected page only while more than one page is visible, so this handler never
    ''' hides the last visible tab.
    ''' </summary>
    Private Sub ToolStripMenuItem202_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem202.Click, removerToolStripMenuItem.Click
        Dim visiveis As Integer = 0
        For Each pg As XtraTabPage In TabControl1.TabPages
            If pg.PageVisible Then visiveis += 1
        Next
        If visiveis > 1 Then TabControl1.TabPages(TabControl1.SelectedTabPageIndex).PageVisible = False
    End Sub

    Private Sub ToolStripMenuItem62_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem62.Click
        novaaba()
    End Sub

    Private Sub ToolStripMenuItem63_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem63.Click
        ' Delegates to the remove handler, keeping its check that at least one page stays visible.
        ToolStripMenuItem202_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem117_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem117.Click
        novaaba()
    End Sub

    Private Sub ToolStripMenuItem118_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem118.Click
        ToolStripMenuItem202_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Looks up the current cube's internal name and hands it to form_campos with an empty
    ''' selection, then shows the trend dialog modally.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem60.Click, ToolStripButton44.Click, ToolStripMenuItem75.Click, ToolStripMenuItem169.Click, ToolStripButton12.Click, AnálisedetendênciaToolStripMenuItem.Click, ToolStripButton28.Click
        Dim ni As String = INI.INIRead(vpath, dcube1n(Me).Name, "nomeinterno", "", False, False)
        form_campos.ni = ni
        form_campos.selecionados = ""
        form_tendenciacubo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sorting is passed to config with a key naming the axis; note that ToolStripButton9.Click is
    ''' handled here, not by the trend handler named after it above.
    ''' </summary>
    Private Sub OrdenarPorLinhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripButton41.Click, ToolStripButton57.Click, ToolStripMenuItem73.Click, OrdenarporLinhaToolStripMenuItem.Click, ToolStripButton9.Click, ToolStripButton25.Click, ToolStripMenuItem130.Click
        config("ordenarlinha")
    End Sub

    Private Sub OrdenarPorColunaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripButton42.Click, ToolStripButton58.Click, ToolStripMenuItem74.Click, OrdenarporColunaToolStripMenuItem.Click, ToolStripButton10.Click, ToolStripButton26.Click, ToolStripMenuItem131.Click
        config("ordenarcoluna")
    End Sub

    Private Sub CorrelaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripButton45.Click, ToolStripMenuItem76.Click, ToolStripMenuItem170.Click, ToolStripButton13.Click, CorrelaçãoToolStripMenuItem.Click, ToolStripButton29.Click
        frelacao.ShowDialog()
    End Sub

    Private Sub RemoverToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Hides the selected page without counting how many are visible.
        TabControl1.TabPages(TabControl1.SelectedTabPageIndex).PageVisible = False
    End Sub

    ''' <summary>
    ''' The export handlers pass a format key (html, word, pdf, excel, csv or txt) to config, and
    ''' several menu items share one handler through their Handles lists.
    ''' </summary>
    Private Sub ToolStripMenuItem172_Click(sender As Object, e As EventArgs) Handles HTMLToolStripMenuItem.Click, ToolStripMenuItem135.Click
        config("html")
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs)
        config("html")
    End Sub

    Private Sub ToolStripMenuItem78_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem78.Click
        config("html")
    End Sub

    Private Sub ToolStripMenuItem106_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem106.Click
        config("html")
    End Sub

    Private Sub WordToolStripMenuItem_Click_2(sender As Object, e As EventArgs)
        config("word")
    End Sub

    Private Sub ToolStripMenuItem173_Click(sender As Object, e As EventArgs) Handles WordToolStripMenuItem.Click, ToolStripMenuItem136.Click
        config("word")
    End Sub

    Private Sub ToolStripMenuItem79_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem79.Click
        config("word")
    End Sub

    Private Sub ToolStripMenuItem107_Click(sender As Object, e As EventArgs)
        config("word")
    End Sub

    Private Sub ToolStripMenuItem174_Click(sender As Object, e As EventArgs) Handles PDFToolStripMenuItem.Click, ToolStripMenuItem137.Click
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs)
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem80_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem80.Click
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem108_Click(sender As Object, e As EventArgs)
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem175_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click, ToolStripMenuItem138.Click
        config("excel")
    End Sub

    Private Sub ToolStripMenuItem26_Click(sender As Object, e As EventArgs)
        config("excel")
    End Sub

    Private Sub ToolStripMenuItem81_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem81.Click
        config("excel")
    End Sub

    Private Sub ToolStripMenuItem109_Click(sender As Object, e As EventArgs)
        config("excel")
    End Sub

    ''' <summary>
    ''' The manual Excel export goes through exportamanual instead of config.
    ''' </summary>
    Private Sub ToolStripMenuItem176_Click(sender As Object, e As EventArgs) Handles ExcelmanualToolStripMenuItem.Click, ToolStripMenuItem139.Click
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem27_Click(sender As Object, e As EventArgs)
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem82_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem82.Click
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem110_Click(sender As Object, e As EventArgs)
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem177_Click(sender As Object, e As EventArgs) Handles CSVToolStripMenuItem.Click, ToolStripMenuItem140.Click
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs)
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem83_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem83.Click
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem111_Click(sender As Object, e As EventArgs)
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem178_Click(sender As Object, e As EventArgs) Handles TextoToolStripMenuItem.Click, ToolStripMenuItem141.Click
        config("txt")
    End Sub

    Private Sub ToolStripMenuItem29_Click(sender As Object, e As EventArgs)
        config("txt")
    End Sub

    Private Sub ToolStripMenuItem84_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem84.Click
        config("txt")
    End Sub

    Private Sub ToolStripMenuItem112_Click(sender As Object, e As EventArgs)
        config("txt")
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        salvar_cenario()
    End Sub

    Private Sub ToolStripButton14_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Dim browser As Process = New Process()
        ' The help-video address is read from the project section of the INI at spath, and a blank
        ' or whitespace-only value falls back to the built-in address.
        Dim linkvideos As String = INI.INIRead(spath, projeto, "video_cubo", "", False, False)
        If Trim(linkvideos) <> "" Then
            browser.StartInfo.FileName = linkvideos
        Else
            browser.StartInfo.FileName = "https://youtu.be/fM6VoCSlnXk"
        End If
        browser.Start()
    End Sub

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        ' The button toggles its own checked state, which becomes the vertical-axis tree mode and
        ' is saved under the vaxis key of the cube's section.
        ToolStripButton15.Checked = Not ToolStripButton15.Checked
        dcube1n(Me).VAxis.TreeMode = ToolStripButton15.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "vaxis", dcube1n(Me).VAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton31_Click(sender As Object, e As EventArgs) Handles ToolStripButton31.Click
        ' This handler flips ToolStripButton5 rather than ToolStripButton31 and applies that
        ' state; ToolStripButton47 and ToolStripButton63 follow the same pattern.
        ToolStripButton5.Checked = Not ToolStripButton5.Checked
        dcube1n(Me).VAxis.TreeMode = ToolStripButton5.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "vaxis", dcube1n(Me).VAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton47_Click(sender As Object, e As EventArgs) Handles ToolStripButton47.Click
        ToolStripButton5.Checked = Not ToolStripButton5.Checked
        dcube1n(Me).VAxis.TreeMode = ToolStripButton5.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "vaxis", dcube1n(Me).VAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton63_Click(sender As Object, e As EventArgs)
        ToolStripButton5.Checked = Not ToolStripButton5.Checked
        dcube1n(Me).VAxis.TreeMode = ToolStripButton5.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "vaxis", dcube1n(Me).VAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton64_Click(sender As Object, e As EventArgs)
        ' Horizontal-axis counterpart: the state comes from ToolStripButton13 and is saved under
        ' haxis. ToolStripButton32 and ToolStripButton48 share this pattern, while
        ' ToolStripButton16 toggles itself.
        ToolStripButton13.Checked = Not ToolStripButton13.Checked
        dcube1n(Me).HAxis.TreeMode = ToolStripButton13.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "haxis", dcube1n(Me).HAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        ToolStripButton16.Checked = Not ToolStripButton16.Checked
        dcube1n(Me).HAxis.TreeMode = ToolStripButton16.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "haxis", dcube1n(Me).HAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton32_Click(sender As Object, e As EventArgs) Handles ToolStripButton32.Click
        ToolStripButton13.Checked = Not ToolStripButton13.Checked
        dcube1n(Me).HAxis.TreeMode = ToolStripButton13.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "haxis", dcube1n(Me).HAxis.TreeMode, False)
    End Sub

    Private Sub ToolStripButton48_Click(sender As Object, e As EventArgs) Handles ToolStripButton48.Click
        ToolStripButton13.Checked = Not ToolStripButton13.Checked
        dcube1n(Me).HAxis.TreeMode = ToolStripButton13.Checked
        INI.INIWrite(vpath, dcube1n(Me).Name, "haxis", dcube1n(Me).HAxis.TreeMode, False)
    End Sub

    ''' <summary>
    ''' Opens Form_bi modally. After it closes, the handler clears the tab page tabp, reloads the
    ''' main form through carrega_sql, empties its grid rows and resets indelete. The three handlers
    ''' below repeat the same sequence.
    ''' </summary>
    Private Sub ToolStripMenuItem155_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm As Form_bi
        frm = New Form_bi
        frm.ShowDialog()
        tabp.Controls.Clear()
        form1.carrega_sql("sim", "novo", "", False, "", "")
        form1.dtv.Rows.Clear()
        form1.indelete = False
    End Sub

    Private Sub SairToolStripMenuItem_Click_2(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm As Form_bi
        frm = New Form_bi
        frm.ShowDialog()
        tabp.Controls.Clear()
        form1.carrega_sql("sim", "novo", "", False, "", "")
        form1.dtv.Rows.Clear()
        form1.indelete = False
    End Sub

    Private Sub ToolStripMenuItem51_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm As Form_bi
        frm = New Form_bi
        frm.ShowDialog()
        tabp.Controls.Clear()
        form1.carrega_sql("sim", "novo", "", False, "", "")
        form1.dtv.Rows.Clear()
        form1.indelete = False
    End Sub

    Private Sub ToolStripMenuItem103_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm As Form_bi
        frm = New Form_bi
        frm.ShowDialog()
        tabp.Controls.Clear()
        form1.carrega_sql("sim", "novo", "", False, "", "")
        form1.dtv.Rows.Clear()
        form1.indelete = False
    End Sub

    Private Sub SairToolStripMenuItem_Click_3(sender As Object, e As EventArgs)
        ' If the command line contains criacubo, the build runs without asking and vgauge is set
        ' to the current cube first. Otherwise the user must confirm, and vgauge keeps whatever
        ' value it already had.
        If InStr(commandline, "criacubo") = 0 Then
            If MessageBox.Show(ActiveForm, "Atenção, esse procedimento poderá levar alguns minutos, deseja continuar?", projeto,
                MessageBoxButtons.YesNo) = DialogResult.Yes Then
                form1.cria_cubo(0)
            End If
        Else
            vgauge = dcube1n(Me).Name
            form1.cria_cubo(0)
        End If
    End Sub

    Private Sub ToolStripMenuItem51_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem51.Click, sairtoolStripMenuItem.Click
        criar()
    End Sub

    ''' <summary>
    ''' Builds the cube through form1.cria_cubo(0) with the same branching as the handler above; it
    ''' is reached from ToolStripMenuItem51 and sairtoolStripMenuItem.
    ''' </summary>
    Sub criar()
        If InStr(commandline, "criacubo") = 0 Then
            If MessageBox.Show(ActiveForm, "Atenção, esse procedimento poderá levar alguns minutos, deseja continuar?", projeto,
               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                form1.cria_cubo(0)
            End If
        Else
            vgauge = dcube1n(Me).Name
            form1.cria_cubo(0)
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation logic, wired to ToolStripMenuItem103.
    ''' </summary>
    Private Sub ToolStripMenuItem103_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem103.Click
        If InStr(commandline, "criacubo") = 0 Then
            If MessageBox.Show(ActiveForm, "Atenção, esse procedimento poderá levar alguns minutos, deseja continuar?", projeto,
               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                form1.cria_cubo(0)
            End If
        Else
            vgauge = dcube1n(Me).Name
            form1.cria_cubo(0)
        End If
    End Sub

    Private Sub ToolStripMenuItem155_Click_1(sender As Object, e As EventArgs)
        If InStr(commandline, "criacubo") = 0 Then
            If MessageBox.Show(ActiveForm, "Atenção, esse procedimento poderá levar alguns minutos, deseja continuar?", projeto,
               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                form1.cria_cubo(0)
            End If
        Else
            vgauge = dcube1n(Me).Name
            form1.cria_cubo(0)
        End If
    End Sub

    ''' <summary>
    ''' Sets vgauge and builds a scenario dialog bound to the current cube. It then clears the entry
    ''' in form1.cenario indexed by tabpp and tabpi before showing the dialog modally; the three
    ''' handlers below do the same.
    ''' </summary>
    Private Sub ToolStripButton1_Click_2(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm = New form_cenarios(dcube1n(Me))
        form1.cenario(form1.tabpp, form1.tabpi) = ""
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm = New form_cenarios(dcube1n(Me))
        form1.cenario(form1.tabpp, form1.tabpi) = ""
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton33_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm = New form_cenarios(dcube1n(Me))
        form1.cenario(form1.tabpp, form1.tabpi) = ""
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripButton49_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim frm = New form_cenarios(dcube1n(Me))
        form1.cenario(form1.tabpp, form1.tabpi) = ""
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The font-color handlers pass corl with a region key to apar, and the corfundo handlers
    ''' further down set background colors the same way.
    ''' </summary>
    Private Sub DimensõesAtivasToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem87.Click, ToolStripMenuItem181.Click, ToolStripMenuItem144.Click
        apar("corl", "dimativas")
    End Sub

    Private Sub DimensõesInativasToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem88.Click, ToolStripMenuItem182.Click, ToolStripMenuItem145.Click
        apar("corl", "diminativas")
    End Sub

    ''' <summary>
    ''' cubo matches no case in apar, so this only stores the chosen color under forecolor_cubo.
    ''' </summary>
    Private Sub CuboToolStripMenuItem_Click(sender As Object, e As EventArgs)
        apar("corl", "cubo")
    End Sub

    Private Sub TituloToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem90.Click, ToolStripMenuItem184.Click, ToolStripMenuItem146.Click
        apar("corl", "titulo")
    End Sub

    Private Sub FiltroValoresToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem36.Click, ToolStripMenuItem91.Click, ToolStripMenuItem185.Click, ToolStripMenuItem147.Click
        apar("corl", "filtrovalores")
    End Sub

    Private Sub FiltroConteúdoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem37.Click, ToolStripMenuItem92.Click, ToolStripMenuItem186.Click, ToolStripMenuItem148.Click
        apar("corl", "filtroconteudo")
    End Sub

    Private Sub DimensõesAtivasToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem39.Click, ToolStripMenuItem94.Click, ToolStripMenuItem188.Click, ToolStripMenuItem150.Click
        apar("corfundo", "dimativas")
    End Sub

    Private Sub DimensõesInativasToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem40.Click, ToolStripMenuItem95.Click, ToolStripMenuItem189.Click, ToolStripMenuItem151.Click
        apar("corfundo", "diminativas")
    End Sub

    Private Sub TituloToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem41.Click, ToolStripMenuItem96.Click, ToolStripMenuItem190.Click, ToolStripMenuItem152.Click
        apar("corfundo", "titulo")
    End Sub

    Private Sub CuboToolStripMenuItem1_Click_1(sender As Object, e As EventArgs)
        ' As with the font variant, cubo changes no style and only saves backcolor_cubo.
        apar("corfundo", "cubo")
    End Sub

End Class
