' Menu handlers for a form that hosts a ContourCubeX pivot cube, using the INI settings selected
' by vpath, vgauge and projeto. One handler writes a batch script that rebuilds the cube and
' points setup.ini at the application folder. Others reset the cube's dimension filters, copy the
' .cub file from a network folder and reload it through form1.carrega_sql, or find a dimension by
' caption and move it to another axis. The remaining items pass fixed arguments to afonte, apar
' and config.
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports System.Text
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports Devart.Data.Universal
Imports FirebirdSql.Data.FirebirdClient
Imports AxCCubeX4

Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form
    Private Sub CriarScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CriarScriptToolStripMenuItem.Click
        Dim vcria As Boolean = False
        Dim nomeinterno As String
        Dim vlinha As String
        Dim linha() As String
        Dim volume As Boolean = False
        Dim w As StreamWriter
        Dim nomeArq As String
        Dim nomeCubo As String
        Dim vodbc As String = ""
        ' Only the exact text "True", after trimming, turns on volume mode; a missing or different
        ' value keeps the bat on the quavinoapp command.
        If Trim(INIRead(vpath, vgauge, "volumes")) = "True" Then volume = True
        nomeinterno = INIRead(vpath, vgauge, "nomeinterno")
        ' Each line of odbc.txt is read as ISO-8859-1 and followed by a space, so lines "a" and
        ' "b" give "a b ". The Trim calls below remove the trailing space.
        If IO.File.Exists(form1.caminhocubo & "\" & nomeinterno & "\odbc.txt") Then
            linha = File.ReadAllLines(form1.caminhocubo & "\" & nomeinterno & "\odbc.txt", System.Text.Encoding.GetEncoding("ISO-8859-1"))
            For k As Integer = 0 To UBound(linha)
                vodbc = vodbc & linha(k) & " "
            Next
        End If
        ' The connection text is required only in volume mode. A missing odbc.txt or one with only
        ' blank lines stops the handler there, before any bat is created.
        If Trim(vodbc) = "" And volume = True Then MessageBox.Show(Form.ActiveForm, "Conexão OLEDB requerida!") : Exit Sub
        nomeArq = Application.StartupPath & "\BATs" & "\criacubo_" & nomeinterno & ".bat"
        ' Append is False, so an existing bat with the same name is replaced. It is written in the
        ' system default encoding.
        w = New StreamWriter(nomeArq, False, System.Text.Encoding.Default)
        nomeCubo = vodbc
        ' In volume mode the cube folder has any "/" turned into "\" and then each "\" doubled, so
        ' C:\cubos\x\ is written as C:\\cubos\\x\\.
        If volume Then
            'nenhuma tela pode estar com a rotina executando
            w.WriteLine("..\criadata.exe /usuario/senha/criadatacubo/" & nomeinterno & "/" & nomeinterno & "/" & Trim(nomeCubo) & "/" & Replace(Replace(form1.caminhocubo & "\" & nomeinterno & "\", "/", "\"), "\", "\\") & "//sim") ' the folder as cria_cubo passes it
        Else
            ' In VB "+" binds tighter than "&", so the tab index is incremented before
            ' concatenation: a selected index of 0 writes "criacubo:tabpage1".
            w.WriteLine("..\quavinoapp.exe cliente/" & Trim(projeto) & "/criacubo:" & Trim("tabpage" & form1.TabControl1.SelectedTabPageIndex + 1) & "/" & Trim(vgauge))
        End If

        ' Closing flushes the script to disk before the message reports its path.
        w.Close()
        ' These three setup.ini values set the log type to HTML and both paths to the startup
        ' folder, which ties in with the log_cubo.html named in the message.
        INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "log_tipo", "HTML")
        INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "path_relat", Application.StartupPath)
        INIWrite(Application.StartupPath & "\Configs\setup.ini", "Default", "path", Application.StartupPath & "\")
        MessageBox.Show(Form.ActiveForm, "Atenção, criado script em: " & ControlChars.Cr & nomeArq & ControlChars.Cr & ControlChars.Cr & " agende no agendador de tarefas do windows!" & ControlChars.Cr & " e acompanhe em log_cubo.html")

    End Sub
    Private Sub LimparTodosFiltrosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimparTodosFiltrosToolStripMenuItem.Click, LimparTodosFiltrosToolStripMenuItem1.Click, LimparTodosFiltrosToolStripMenuItem2.Click, LimparTodosFiltrosToolStripMenuItem3.Click
        Dim form As New Form_ccubex
        ' The cube comes from the control named form_ccubex on the tab page that form1.tabpp()
        ' returns, not from this instance.
        Dim cube As AxCCubeX4.AxContourCubeX = CType(form1.TabControl1.TabPages.Item(form1.tabpp()).Controls.Item("form_ccubex"), Form_ccubex).dcube1n(Me)
        Dim i As Integer
        Dim T As CCubeX4.IDimsFilter
        ' Only dimensions that currently have a filter are reset, and Apply runs after each reset,
        ' once per filtered dimension.
        For i = 0 To cube.Dims.Count - 1
            If cube.Dims(i).CubeDim.HasFilter = True Then
                T = cube.Cube.DimensionsFilter
                T.FilterAll(cube.Dims(i).Name, CCubeX4.TxFilterOperation.xfo_Reset)
                T.Apply()
            End If
        Next

        MsgBox("Filtros limpos!")

    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem142.Click, ToolStripMenuItem133.Click, ToolStripMenuItem132.Click
        ' Source and local paths both use the internal name as folder and file name. For "vendas"
        ' the source is <caminhorede>\BI\vendas\vendas.cub.
        Dim caminho As String = INIRead(spath, projeto, "caminhorede") & "\BI"
        Dim vnomecubo As String = INIRead(vpath, vgauge, "nomeinterno")
        Dim nomelocal As String = form1.caminhocubo & "\" & vnomecubo & "\" & vnomecubo & ".cub"
        Dim arquivoOrigem As String = caminho & "\" & vnomecubo & "\" & vnomecubo & ".cub"

        Try
            If File.Exists(arquivoOrigem) Then
                ' The local cube is overwritten, and the cube is then reloaded through carrega_sql
                ' only when the copy succeeds.
                File.Copy(arquivoOrigem, nomelocal, True)
                MsgBox("Cubo copiado com sucesso!")
                form1.carrega_sql("sim", "", "", False, "", "")
            Else
                MsgBox("Atenção, caminho: " & arquivoOrigem & ControlChars.Cr & "não encontrado!")
            End If
        Catch ex As Exception
            ' Any copy failure, such as a locked file or a missing local folder, is shown with the
            ' local target path.
            MsgBox("Erro ao copiar cubo: " & ex.Message & " no caminho: " & nomelocal)
        End Try

    End Sub
    Private Sub LocalizarCampoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LocalizarCampoToolStripMenuItem.Click
        Dim form As New Form_ccubex
        Dim i As Integer
        Dim cube As AxCCubeX4.AxContourCubeX = CType(form1.TabControl1.TabPages.Item(form1.tabpp()).Controls.Item("form_ccubex"), Form_ccubex).dcube1n(Me)
        ' The trimmed input is compared exactly and case-sensitively with each caption. A blank
        ' entry matches only a dimension whose caption is empty.
        Dim campo As String = InputBox(acha_idioma("Nome do campo para localizar (branco, reseta): "), acha_idioma("Localizar"))
        For i = 0 To cube.Dims.Count - 1
            If cube.Dims.Item(i).Caption() = Trim(campo) Then
                ' The user gets two yes/no prompts in turn. Yes to the first moves the field to
                ' the end of the rows (-1). No then yes moves it to the end of the columns. Two
                ' noes put it outside at position 0. Every dimension with a matching caption is
                ' asked about.
                If MsgBox("Deseja mover o campo para a linha?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                    cube.Cube.Dims.Item(i).MoveTo(CCubeX4.TxDimAxis.xda_vertical, -1)
                ElseIf MsgBox("Deseja mover o campo para a coluna?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                    cube.Cube.Dims.Item(i).MoveTo(CCubeX4.TxDimAxis.xda_horizontal, -1)
                Else
                    cube.Cube.Dims.Item(i).MoveTo(CCubeX4.TxDimAxis.xda_outside, 0)
                    MsgBox("Campo movido para primeira posição!")
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' These handlers differ only in the menu item they serve, and each passes the same fixed
    ''' arguments to a shared helper.
    ''' </summary>
    Private Sub ToolStripMenuItem195_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem195.Click
        Call afonte("valores")

    End Sub
    Private Sub ToolStripMenuItem191_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem191.Click
        Call afonte("valores")
    End Sub
    Private Sub ToolStripMenuItem46_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem46.Click
        Call afonte("valores")
    End Sub
    Private Sub ToolStripMenuItem101_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem101.Click
        Call afonte("valores")
    End Sub
    Private Sub ToolStripMenuItem102_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem102.Click
        Call apar("corl", "titulo")
    End Sub
    Private Sub ToolStripMenuItem203_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem203.Click
        Call apar("corl", "titulo")
    End Sub
    Private Sub ToolStripMenuItem196_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem196.Click
        Call apar("corl", "titulo")
    End Sub
    Private Sub ToolStripMenuItem47_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem47.Click
        Call apar("corl", "titulo")
    End Sub
    Private Sub ValoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValoresToolStripMenuItem.Click, ValoresToolStripMenuItem1.Click, ValoresToolStripMenuItem2.Click, ValoresToolStripMenuItem3.Click
        Call apar("corfundo", "valores")
    End Sub
    Private Sub ValoresToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ValoresToolStripMenuItem4.Click, ValoresToolStripMenuItem5.Click, ValoresToolStripMenuItem6.Click, ValoresToolStripMenuItem7.Click
        Call apar("corl", "valores")
    End Sub
    Private Sub ValoresToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ValoresToolStripMenuItem8.Click
    End Sub
    ''' <summary>
    ''' Forwards the "print" option to config.
    ''' </summary>
    Private Sub ToolStripMenuItem126_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem126.Click
        Call config("print")
    End Sub
End Class
