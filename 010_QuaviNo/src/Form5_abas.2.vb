' Moves a numbered tab page to a new position in a project, and also handles the form's save,
' exit, new and delete menu items. The move button checks the target, takes a backup, calls mover,
' then relaunches quavino.exe and closes the main form so the project is reloaded from disk. mover
' parks the source tab's folders and config keys under an "_old" suffix and calls amove once per
' tab in between, shifting each by one slot. It then renames the parked tab into the freed slot
' and repoints references to it in the other tabs' files. This order keeps every rename target
' free when it runs.
Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.DashboardWin
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.DataAccess.ObjectBinding
Imports System.Deployment.Application
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Core.Drawing
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Repository
Imports System.EnterpriseServices.CompensatingResourceManager
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel.ButtonsPaintStyle
Imports DevExpress.LookAndFeel.DefaultLookAndFeel
Imports DevExpress.XtraScheduler
Imports System.Data.SqlClient
Imports DevExpress.DashboardWin.Bars
Imports DevExpress.DashboardCommon
Imports Microsoft.AnalysisServices
Imports DevExpress.DataAccess.ConnectionParameters
Imports System.Drawing.Printing

Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Mid from position 9 drops the first eight characters, so text such as "Tabpages3" yields
        ' "3". A non-numeric remainder makes the click do nothing.
        Dim cd As String = Mid(textbox1.Text, 9)
        If IsNumeric(cd) = True Then
            ' The ComboBox holds the source tab in the same format, so equal numbers mean the tab
            ' would move onto itself.
            If Val(Mid(ComboBox1.Text, 9)) = Val(cd) Then
                MsgBox("Você não pode mover para a mesma aba!", MsgBoxStyle.Critical)
                Exit Sub
            ElseIf Not Directory.Exists(form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Val(cd)) Then
                MsgBox("A aba de destino não existe!", MsgBoxStyle.Critical)
                Exit Sub
            Else
                If MsgBox("Atenção, você moverá a tabpage: " & TextBox2.Text & " para a posição " & textbox1.Text & ", confirma? (um backup será realizado e após o procedimento, o projeto será reaberto!)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The backup is taken before mover touches any folder or config file.
                    form1.backup(1, "", False, False)
                    mover(cd)
                    ' Starts a new instance with the current command line in the project folder,
                    ' then closes form1 so the reordered tabs are loaded fresh.
                    Dim App1 As New Process()
                    App1.StartInfo.WorkingDirectory = form1.pastaprojeto
                    App1.StartInfo.Arguments = Command()
                    App1.StartInfo.FileName = "quavino.exe"
                    App1.Start()
                    form1.Close()
                End If
            End If
        End If

    End Sub

    Sub mover(dest As String)
        ' Removing every "s" turns ComboBox text like "Tabpages3" into the folder name "Tabpage3".
        ' a and b are the live folder and its parking name, and c and d are the same pair under
        ' cenarios.
        Dim a As String = form1.pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim b As String = form1.pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"
        Dim c As String = form1.pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim d As String = form1.pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"
        ' Leftover "_old" folders are removed first because Directory.Move fails when the
        ' destination already exists.
        If Directory.Exists(b) Then
            Directory.Delete(b, True)
        End If
        If Directory.Exists(d) Then
            Directory.Delete(d, True)
        End If

        ' Parking the source under _old frees its number so the shift loop can move a neighbour
        ' into it. The scenario copy is moved only if it exists.
        Directory.Move(a, b)
        If Directory.Exists(c) Then
            Directory.Move(c, d)
        End If
        ' push is the source tab number and pull is the destination.
        Dim push As Integer = Mid(ComboBox1.Text, 9)
        Dim pull As Integer = Val(dest)
        Try

            Dim arquivo As String = form1.pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(arquivo) Then
                Dim linhas As String() = File.ReadAllLines(arquivo, Encoding.Default)
                Dim i As Integer = 0
                While i <= linhas.Length - 1
                    ' Source keys (tabpagesN_... or tabpagesN=) get the _old suffix so amove,
                    ' which skips lines containing _old, leaves them alone. With push 3,
                    ' "Tabpages3_cor=1" becomes "Tabpages3_old_cor=1".
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(push) & "_") > 0 Or InStr(LCase(linhas(i)), "tabpages" & Trim(push) & "=") > 0 Then
                        ' Replace is case-sensitive here, so two calls cover the capitalized and
                        ' lowercase spellings that the lowercased InStr test finds.
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(push), "Tabpages" & Trim(push) & "_old")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(push), "tabpages" & Trim(push) & "_old")
                    End If
                    i += 1
                End While
                System.IO.File.WriteAllLines(arquivo, linhas, Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar config: " & ex.Message)
        End Try

        ' With push 5 and pull 2, the calls are amove(4,5), amove(3,4) and amove(2,3). With push 2
        ' and pull 5, they are amove(3,2), amove(4,3) and amove(5,4). Working outward from the
        ' freed slot keeps each target folder empty when it is moved into.
        If pull < push Then
            For x = push - 1 To pull Step -1
                amove(x, x + 1)
            Next
        Else
            For x = push + 1 To pull
                amove(x, x - 1)
            Next
        End If
        Try
            Dim arquivo As String = form1.pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(arquivo) Then
                Dim linhas As String() = File.ReadAllLines(arquivo, Encoding.Default)
                Dim i As Integer = 0
                While i <= linhas.Length - 1
                    ' With the in-between keys renumbered, the parked keys take the destination
                    ' number. With push 3 and pull 1, "Tabpages3_old_cor" becomes "Tabpages1_cor".
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(push) & "_old") > 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(push) & "_old", "Tabpages" & Trim(pull))
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(push) & "_old", "tabpages" & Trim(pull))
                    End If
                    i += 1
                End While
                System.IO.File.WriteAllLines(arquivo, linhas, Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar tabpages: " & ex.Message)
        End Try
        Dim aa As String = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(dest)
        Dim bb As String = form1.pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(dest)


        ' The shift loop has emptied the destination slot. The scenario move may fail silently
        ' because the source may have had no scenario copy.
        Directory.Move(b, aa)
        Try
            Directory.Move(d, bb)
        Catch ex As Exception

        End Try

        ' The tab count read from the ini is a string, and it converts implicitly to Integer as
        ' the loop bound.
        Dim tabpages As String = INI.INIRead(form1.sPath, projeto, "tabpages")
        Dim falhou As Boolean = False

        For k As Integer = 1 To tabpages
            Try
                ' Every other tab's files are scanned for references to the old number and pointed
                ' at the new one. The moved tab itself is skipped.
                If k <> pull Then
                    Dim diretorio As String = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(k)
                    Dim di As New IO.DirectoryInfo(diretorio)
                    Dim matchingFiles As Object = di.EnumerateFiles("*.*").Select(Function(it) it)

                    For Each fi As FileInfo In matchingFiles
                        Dim lil As String() = File.ReadAllLines(fi.FullName, System.Text.Encoding.Default)
                        Dim truefalse As Boolean = False

                        For i = 0 To lil.Length - 1
                            If InStr(LCase(lil(i)), "tabpages" & Trim(push) & "_") > 0 Or InStr(LCase(lil(i)), "tabpages" & Trim(push) & "=") > 0 Then
                                ' The lookahead requires "_" or "=" right after the number, so
                                ' push 3 does not match "tabpages31". ${1} keeps the original case
                                ' of "tabpages". With pull 1, "Tabpages3=x" becomes "Tabpages1=x".
                                lil(i) = System.Text.RegularExpressions.Regex.Replace(lil(i), "(?i)(tabpages)" & Trim(push) & "(?=[_=])", "${1}" & Trim(pull))
                                truefalse = True
                            End If
                        Next
                        ' A file is rewritten only when at least one of its lines changed.
                        If truefalse = True Then
                            System.IO.File.WriteAllLines(fi.FullName, lil, Encoding.Default)
                        End If
                    Next
                End If
            Catch ex As Exception
                ' A failure in one tab does not stop the loop. It only suppresses the final
                ' success message.
                falhou = True
                MsgBox("Erro ao alterar referências da Tabpage" & Trim(k) & ": " & ex.Message)
            End Try
        Next

        If Not falhou Then
            MsgBox("Procedimento concluído com sucesso, o projeto será reaberto", MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Shifts one tab from slot g to slot gh: its live folder, its scenario copy if present, the
    ''' Tabpage references in its layout.ini, and its config keys. Only the first folder move can
    ''' raise to mover; every later step swallows its errors.
    ''' </summary>
    Sub amove(g As Integer, gh As Integer)
        Dim a As String = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(g)
        Dim b As String = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh)
        Directory.Move(a, b)
        Try
            Dim aa As String = form1.pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(g)
            Dim bb As String = form1.pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(gh)
            Directory.Move(aa, bb)
        Catch ex As Exception

        End Try

        Try
            Dim arquivo As String = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh) & "\layout.ini"
            If File.Exists(arquivo) Then
                Dim linhas As String() = File.ReadAllLines(arquivo, Encoding.Default)
                Dim i As Integer = 0
                While i <= linhas.Length - 1
                    ' The layout file matches "tabpage" without the s, which is the folder-style
                    ' name, unlike the config keys below.
                    If InStr(LCase(linhas(i)), "tabpage" & Trim(g)) > 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpage" & Trim(g), "Tabpage" & Trim(gh))
                        linhas(i) = Replace(linhas(i), "tabpage" & Trim(g), "tabpage" & Trim(gh))
                    End If
                    i += 1
                End While
                System.IO.File.WriteAllLines(arquivo, linhas, Encoding.Default)
            End If
        Catch ex As Exception

        End Try

        Try
            Dim arquivo As String = form1.pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(arquivo) Then
                Dim linhas As String() = File.ReadAllLines(arquivo, Encoding.Default)
                Dim i As Integer = 0
                While i <= linhas.Length - 1
                    ' Lines containing _old are skipped, so the parked source tab keeps its keys
                    ' until mover gives them the destination number.
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(g) & "_") > 0 And InStr(LCase(linhas(i)), "_old") = 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(g) & "_", "Tabpages" & Trim(gh) & "_")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(g) & "_", "tabpages" & Trim(gh) & "_")
                    End If
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(g) & "=") > 0 And InStr(LCase(linhas(i)), "_old") = 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(g) & "=", "Tabpages" & Trim(gh) & "=")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(g) & "=", "tabpages" & Trim(gh) & "=")
                    End If
                    i += 1
                End While
                System.IO.File.WriteAllLines(arquivo, linhas, Encoding.Default)
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
        ' After saving, Panel5 is disabled only when the per-user _check14 flag reads "True". The
        ' New menu item re-enables it under the same flag.
        If Trim(INI.INIRead(form1.sPath, projeto, GlobalVariables.LoginName & "_check14", "False", False, False)) = "True" Then
            Panel5.Enabled = False
        End If

    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    Private Sub NovaToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem1.Click

        ' Under the same per-user flag, Panel5 is unlocked before nova prepares a new entry.
        If Trim(INI.INIRead(form1.sPath, projeto, GlobalVariables.LoginName & "_check14", "False", False, False)) = "True" Then
            Panel5.Enabled = True
        End If
        nova()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' Deletes the tab selected in ComboBox1, then closes the form.
        excluir(ComboBox1.Text)
        Me.Close()
    End Sub
End Class
