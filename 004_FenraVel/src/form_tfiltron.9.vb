' Keeps the filter form's status summary, saved filter values and hover target in step with its
' controls. The hover handlers record the last list under the pointer in the shared field
' rightcontrol. monta_status may hide the date and period controls according to INI settings, then
' builds a summary of the visible filters; selection changes and the OK and Apply actions call it.
' Apply checks and commits the dates, saves the filters if configured, hides the form and may
' reload data through nform. salva_filtros writes each visible control's value to the INI under a
' key that can carry the login.
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Each hover handler stores the hovered control in rightcontrol, so code that later reads that
    ''' field works on the last list the pointer rested on.
    ''' </summary>
    Private Sub listbox3_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3a_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3b_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3c_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3d_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3e_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3f_MouseHover(sender As Object, e As EventArgs)
        rightcontrol = sender
    End Sub
    ''' <summary>
    ''' One handler serves both listbox3i and listbox3j through its Handles clause.
    ''' </summary>
    Private Sub listbox3i_MouseHover(sender As Object, e As EventArgs) Handles listbox3j.MouseHover, listbox3i.MouseHover
        rightcontrol = sender
    End Sub
    ''' <summary>
    ''' Exits with Nothing when emcancela is True. Every caller in this file ignores the returned
    ''' string, so on those paths the visibility changes below are what takes effect.
    ''' </summary>
    Function monta_status() As String
        If emcancela = True Then
            Exit Function
        End If

        Dim result As String
        Dim status1 As String
        Dim status2 As String
        status1 = ""
        ' Controls are hidden only when mfiltro is not "True", or always in desenv mode.
        If Trim(INIRead(sPath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then

            ' The key uses the selected tab index plus one: on the first tab (index 0) the key is
            ' "tabpages1_pfinal", and "True" there hides the end-of-range controls.
            If Trim(INIRead(sPath, projeto, "tabpages" & Trim(Trim((nform.TabControl1.SelectedTabPageIndex + 1))) & "_pfinal", "", False, False)) = "True" Then
                ListBox2.Visible = False
                pick2.Visible = False
                Label2.Visible = False
            End If
            Dim i As Integer
            i = acha_tabn(nform.TabControl1.SelectedTabPage.Text)
            If i >= 0 Then
                ' This key uses acha_tabn's result minus one: a result of 3 reads
                ' "tabpages2_pinicial". A negative result skips the check.
                If Trim(INIRead(sPath, projeto, "tabpages" & Trim(i - 1) & "_pinicial", "", False, False)) = "True" Then
                    ListBox1.Visible = False
                    pick1.Visible = False
                    pick2.Visible = False
                    ListBox2.Visible = False
                    Label1.Visible = False
                    Label2.Visible = False
                    ComboBox1.Visible = False
                End If
            End If

        End If


        ' The date picker takes priority over ListBox1 for the start value, and the same holds for
        ' the end value, giving "start a end".
        If pick1.Visible Then
            status1 = pick1.Text
        Else
            If ListBox1.Visible Then
                status1 = ListBox1.Text
            End If
        End If


        If pick2.Visible Then
            status1 = status1 & " a " & pick2.Text
        Else
            If ListBox2.Visible Then
                status1 = status1 & " a " & ListBox2.Text
            End If
        End If


        status2 = ""
        If tfiltro.Visible Then
            Dim w() As String
            ' Splitting on commas gives at least one element even for an empty text, so w(0) below
            ' is always valid.
            w = Split(snull(listbox3.Text, ""), ",")
            Dim mcount
            mcount = listbox3.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltro.Text & " Todos"
            Else
                status2 = status2 & tfiltro.Text & w(0) & "..."
            End If
        End If

        ' Unlike the first list, the later lists also need their vtfiltro value set, and it
        ' must not be "Selecione..".
        If tfiltroa.Visible And vtfiltroa <> "" And vtfiltroa <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3a.Text, ""), ",")
            Dim mcount
            mcount = listbox3a.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltroa.Text & " Todos"
            Else
                status2 = status2 & tfiltroa.Text & w(0) & "..."
            End If
        End If

        If tfiltrob.Visible And vtfiltrob <> "" And vtfiltrob <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3b.Text, ""), ",")
            Dim mcount
            mcount = listbox3b.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltrob.Text & " Todos"
            Else
                status2 = status2 & tfiltrob.Text & w(0) & "..."
            End If
        End If

        If tfiltroc.Visible And vtfiltroc <> "" And vtfiltroc <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3c.Text, ""), ",")
            Dim mcount
            mcount = listbox3c.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltroc.Text & " Todos"
            Else
                status2 = status2 & tfiltroc.Text & w(0) & "..."
            End If
        End If

        If tfiltrod.Visible And vtfiltrod <> "" And vtfiltrod <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3d.Text, ""), ",")
            Dim mcount
            mcount = listbox3d.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltrod.Text & " Todos"
            Else
                status2 = status2 & tfiltrod.Text & w(0) & "..."
            End If
        End If

        If tfiltroe.Visible And vtfiltroe <> "" And vtfiltroe <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3e.Text, ""), ",")
            Dim mcount
            mcount = listbox3e.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltroe.Text & " Todos"
            Else
                status2 = status2 & tfiltroe.Text & w(0) & "..."
            End If
        End If

        If tfiltrof.Visible And vtfiltrof <> "" And vtfiltrof <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3f.Text, ""), ",")
            Dim mcount
            mcount = listbox3f.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltrof.Text & " Todos"
            Else
                status2 = status2 & tfiltrof.Text & w(0) & "..."
            End If
        End If

        ' The i and j lists follow the same pattern; their results are appended in this fixed
        ' order after a to f.
        If tfiltroi.Visible And vtfiltroi <> "" And vtfiltroi <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3i.Text, ""), ",")
            Dim mcount
            mcount = listbox3i.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltroi.Text & " Todos"
            Else
                status2 = status2 & tfiltroi.Text & w(0) & "..."
            End If
        End If


        If tfiltroj.Visible And vtfiltroj <> "" And vtfiltroj <> "Selecione.." Then
            Dim w() As String
            w = Split(snull(listbox3j.Text, ""), ",")
            Dim mcount
            mcount = listbox3j.Properties.Items.Count

            If mcount = w.Count And mcount > 0 Then
                status2 = status2 & tfiltroj.Text & " Todos"
            Else
                status2 = status2 & tfiltroj.Text & w(0) & "..."
            End If
        End If
        ' Each non-empty free-text box adds its own ", F.Livre: " segment, so both can appear.
        If TextBox1.Visible And TextBox1.Text <> "" Then
            status2 = status2 & ", F.Livre: " & TextBox1.Text
        End If
        If TextBox2.Visible And TextBox2.Text <> "" Then
            status2 = status2 & ", F.Livre: " & TextBox2.Text
        End If

        ' The localized prefix is added only when there is a date or period part.
        If Trim(status1) <> "" Then
            status1 = acha_idioma("Filtros: ", Nothing, 0) & status1
        End If

        ' Joined with one space, so with no date part the result starts with a space.
        result = status1 & " " & status2

        Return result
    End Function

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Skipped while nform is loading. Otherwise it refreshes the status and runs the dependent
        ' filter checks, from the first list through _e.
        If nform.emcarga = True Then Exit Sub
        monta_status()
        verifica_filtro()
        verifica_filtro_a()
        verifica_filtro_b()
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        ' A change to the end period only refreshes the status.
        monta_status()
    End Sub

    Private Sub EsconderToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Hide()
    End Sub

    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        ' The Using block disposes the modal dialog when it closes. Filters are reloaded through
        ' nform only after it returns.
        Using nfiltro As New form4fn

            nfiltro.ShowDialog()
        End Using
        nform.recarrega_filtros(0)
    End Sub

    Private Sub OKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OKToolStripMenuItem.Click
        ' OK saves and hides without reloading data. When mesmoano is "True", both pickers must be
        ' in the same year, or the form stays open with focus on the start date.
        If Trim(INIRead(sPath, projeto, "mesmoano", "", False, False)) = "True" Then

            ' Year() reads the EditValue, not text the user typed and has not yet committed.
            If Year(pick1.EditValue) <> Year(pick2.EditValue) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If

        monta_status()

        If INIRead(sPath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If


        Me.Hide()
    End Sub

    Private Sub AplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarToolStripMenuItem.Click
        ' This check runs before the typed dates are committed below, so it compares the previous
        ' EditValues.
        If Trim(INIRead(sPath, projeto, "mesmoano", "", False, False)) = "True" Then

            If Year(pick1.EditValue) <> Year(pick2.EditValue) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If


        Try
            ' Typed start text that differs from EditValue is committed only when IsDate accepts
            ' it. Any exception shows a message and aborts the whole apply.
            If pick1.Visible = True And pick1.EditValue <> pick1.Text Then
                If IsDate(pick1.Text) = True Then
                    pick1.EditValue = CDate(pick1.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox("Data inicial Inválida!")
            Exit Sub
        End Try

        Try
            ' The end date has no IsDate check, so text that does not parse makes CDate throw, and
            ' the catch aborts with a message. Empty text leaves EditValue unchanged.
            If pick2.Visible = True And pick2.EditValue <> pick2.Text And pick2.Text <> "" Then
                pick2.EditValue = CDate(pick2.Text)
            End If
        Catch ex As Exception
            MsgBox("Data final Inválida!")
            Exit Sub
        End Try
        ' Filters are saved before the status is rebuilt and the form is hidden.
        If INIRead(sPath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If


        monta_status()



        Me.Hide()

        ' Starts True. Any PictureBox on tabp whose section in vpath has arelatorio "True" clears
        ' it, which skips the carrega_sql call at the end.
        Dim oficial_exporta As Boolean = True

        For Each c As System.Windows.Forms.Control In tabp.Controls
            If TypeOf c Is PictureBox Then
                Dim thisvis As System.Windows.Forms.PictureBox = c
                If Trim(INIRead(vpath, thisvis.Name, "arelatorio")) = "True" Then
                    oficial_exporta = False
                End If
            End If
        Next
        ' Same condition as the visibility block in monta_status, plus recarregar_filtro must be
        ' "True".
        If Trim(INIRead(sPath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
            If INIRead(sPath, projeto, "recarregar_filtro", "", False, False) = "True" Then
                carrega_filtros()
            End If
        End If

        If oficial_exporta = True Then
            nform.carrega_sql("sim", "", "sim", True, "", "", "", True)
        End If
    End Sub
    ''' <summary>
    ''' Keys are the control name, an underscore and a suffix. With identidade "sim" and xlogin
    ''' "u1", the key is "listbox3_u1"; otherwise the key ends in "_" and is shared by all users.
    ''' Only visible controls are written, so hidden ones keep their previously stored values.
    ''' </summary>
    Sub salva_filtros()
        Dim sufixo As String
        sufixo = ""
        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            sufixo = nform.xlogin
        End If

        If listbox3.Visible Then
            ' Checked lists save EditValue, while ListBox1 and ListBox2 below save their Text.
            INIWrite(sPath, projeto, "listbox3_" & sufixo, listbox3.EditValue, False)
        End If

        If listbox3a.Visible Then
            INIWrite(sPath, projeto, "listbox3a_" & sufixo, listbox3a.EditValue, False)
        End If

        If listbox3b.Visible Then
            INIWrite(sPath, projeto, "listbox3b_" & sufixo, listbox3b.EditValue, False)
        End If
        If listbox3c.Visible Then
            INIWrite(sPath, projeto, "listbox3c_" & sufixo, listbox3c.EditValue, False)
        End If
        If listbox3d.Visible Then
            INIWrite(sPath, projeto, "listbox3d_" & sufixo, listbox3d.EditValue, False)
        End If
        If listbox3e.Visible Then
            INIWrite(sPath, projeto, "listbox3e_" & sufixo, listbox3e.EditValue, False)
        End If
        If listbox3f.Visible Then
            INIWrite(sPath, projeto, "listbox3f_" & sufixo, listbox3f.EditValue, False)
        End If
        If listbox3i.Visible Then
            INIWrite(sPath, projeto, "listbox3i_" & sufixo, listbox3i.EditValue, False)
        End If
        If listbox3j.Visible Then
            INIWrite(sPath, projeto, "listbox3j_" & sufixo, listbox3j.EditValue, False)
        End If

        If TextBox1.Visible Then
            INIWrite(sPath, projeto, "textbox1_" & sufixo, TextBox1.Text, False)
        End If

        If TextBox2.Visible Then
            INIWrite(sPath, projeto, "textbox2_" & sufixo, TextBox2.Text, False)
        End If

        If ListBox1.Visible Then
            INIWrite(sPath, projeto, "listbox1_" & sufixo, ListBox1.Text, False)
        End If

        If ListBox2.Visible Then
            INIWrite(sPath, projeto, "listbox2_" & sufixo, ListBox2.Text, False)
        End If

        If pick1.Visible Then

            INIWrite(sPath, projeto, "pick1_" & sufixo, pick1.EditValue, False)
        End If

        If pick2.Visible Then
            INIWrite(sPath, projeto, "pick2_" & sufixo, pick2.EditValue, False)
        End If

    End Sub
End Class
