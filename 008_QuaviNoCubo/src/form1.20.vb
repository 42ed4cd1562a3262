' Places and configures a PictureBox image control on the current tab page, and handles a menu
' action that opens the Form_bi dialog in development mode. load_imagem first picks the tab's ini
' folder and wires the control's context menu, handlers and saved position. It then loads an image
' path from layout.ini, which a matching rule in the control's _sinal.ini file can replace. Last
' it applies size mode, size, back color and parent. ToolStripMenuItem16_Click pauses both timers
' around the dialog and restarts them through le_timer.
Imports System.IO.File
Imports System.Threading
Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports CCubeX4.Interop
Imports CCubeX4_XL.Interop
Imports System.Net.Mail
Imports System.Runtime.CompilerServices
Partial Public Class form1
    Inherits System.Windows.Forms.Form


    Public Sub load_imagem(nome As String, gauge As PictureBox)
        Try
            ' The default folder comes from the selected tab index plus one, so index 0 gives
            ' "Tabpage1". A positive number from acha_tabn replaces it, and any failure there
            ' keeps the default.
            Dim tv As String = "Tabpage" + Trim(TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim tabn As Integer = Trim(acha_tabn(tabp.Text))
                If tabn > 0 Then
                    tv = "Tabpage" + Trim(tabn)
                End If
            Catch ex As Exception
            End Try

            Dim cam As String = pastaprojeto + "\" + pasta + "\ini\" + tv + "\layout.ini"
            idioma(ContextMenuStrip5_image, gtela)
            gauge.ContextMenuStrip = ContextMenuStrip5_image
            AddCommonHandlers(gauge)
            becomeSuperControl(gauge)
            MoveToIniPosition(gauge)
            Try
                ' The image path is read from the "value" key of the section named after the
                ' control. An empty result leaves the current image unchanged.
                Dim pat As String = repc(repq(INIRead(cam, gauge.Name, "value", "", False, False)), "")
                If pat <> "" Then
                    If System.IO.File.Exists(pat) Then
                        gauge.Load(pat)
                    Else
                        gauge.Load("imagem_nao_encontrada.jpg")
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ActiveForm, acha_idioma("Imagem nao existe!", Nothing, 0))
            End Try
            Try
                Dim camcfg = pastaprojeto + "\" + pasta + "\ini\" + tv + "\" + nome + "_sinal.ini"
                If System.IO.File.Exists(camcfg) Then
                    Using fichario As New System.IO.StreamReader(camcfg)
                    While fichario.Peek() <> -1
                        mens = fichario.ReadLine
                        ' Each rule line holds query;min;max;image. For example,
                        ' "q;10;20;c:\a.png" loads c:\a.png when q returns 15. Any exception ends
                        ' the rule scan without a message.
                        Dim temp() As String = Split(mens, ";")
                        If Trim(temp(0)) <> "" Then
                            Dim va As Double = ExecutaSQLScalar(repc(repq(temp(0)), ""), xstring(""), "", "", Nothing)
                            ' The range is inclusive. The first matching line ends the scan
                            ' through saida, even when its image field is empty.
                            If (va >= executaini(repc(temp(1), ""))) And (va <= executaini(repc(temp(2), ""))) Then

                                Dim pat As String = temp(3)
                                If pat <> "" Then
                                    If System.IO.File.Exists(pat) Then
                                        gauge.Load(pat)
                                        GoTo saida
                                    Else
                                        gauge.Load("imagem_nao_encontrada.jpg")
                                        GoTo saida
                                    End If

                                End If
                                GoTo saida

                            End If
                        End If
                    End While
saida:
                    End Using
                End If
            Catch ex As Exception

            End Try

            ' When "esticar" is true the mode is Normal, so the image is not scaled. Otherwise it
            ' is Zoom. The trimmed string is converted to Boolean.
            If Trim(INIRead(cam, gauge.Name, "esticar", "False", False, False)) Then
                gauge.SizeMode = PictureBoxSizeMode.Normal
            Else
                gauge.SizeMode = PictureBoxSizeMode.Zoom
            End If

            ' Width and height are applied only when their keys are present. Each string is
            ' converted implicitly to an integer.
            Dim num As String = INIRead(cam, gauge.Name, "width", "", False, False)
            If num <> "" Then
                gauge.Width = num
            End If

            num = INIRead(cam, gauge.Name, "height", "", False, False)
            If num <> "" Then
                gauge.Height = num
            End If
            Try
                gauge.BackColor = tabp.BackColor
            Catch ex As Exception

            End Try

            ' With a "parent" key, the control is moved to tabp, then into any Panel on tabp whose
            ' name matches case-insensitively. If no Panel matches, it stays on tabp.
            num = INIRead(cam, gauge.Name, "parent", "", False, False)
            If num <> "" Then
                gauge.Parent = tabp
                For Each Controle As Control In tabp.Controls
                    If LCase(Controle.Name) = LCase(num) And TypeOf Controle Is Panel Then
                        gauge.Parent = Controle
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ActiveForm, "Erro(imagem): " & ex.Message)
        End Try
    End Sub


    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        If modo = "desenv" Then

            ' Both timers stay off while the dialog is open. le_timer runs at the end in every
            ' mode.
            Timer1.Enabled = False
            Timer2.Enabled = False


            Dim tabp1 As New Form_ccubex
            Dim tabp2 As Form_ccubex = tabp.Controls("form_ccubex")
            ' The name returned by dcube1n is stored in the shared vgauge before the dialog opens.
            vgauge = tabp2.dcube1n(tabp2).Name
            Dim conf1 As New Form_bi
            conf1.ShowDialog()
            conf1.Dispose()
            tabp1.Dispose()
            ' If indelete is True after the dialog, every control on tabp is removed. The flag is
            ' then reset on every path.
            If indelete = True Then
                tabp.Controls.Clear()
                indelete = False
            End If
        End If
        indelete = False
        le_timer()

    End Sub

End Class
