' Collects a report's period (date pickers or list boxes), up to nine multi-select list filters
' and two free-text filters, and turns them into a one-line status summary. monta_status builds
' that summary. It can also hide period controls according to per-tab INI flags, which changes
' what salva_filtros later saves, because salva_filtros writes only visible controls. The OK and
' Apply menu items enforce an optional same-year rule, rebuild the status, save filters when
' "sfiltro" is "True", and hide the form. Apply also asks form1 to reload data unless a picture
' box on tabp is flagged "arelatorio". The hover handlers record the last list box under the
' pointer in the shared rightcontrol field.
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each hover handler stores its sender in rightcontrol, so the field always holds the list box
    ''' hovered most recently.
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
    ''' One handler serves both listbox3i and listbox3j through its Handles clause, and sender tells
    ''' them apart.
    ''' </summary>
    Private Sub listbox3i_MouseHover(sender As Object, e As EventArgs) Handles listbox3j.MouseHover, listbox3i.MouseHover
        rightcontrol = sender
    End Sub
    ''' <summary>
    ''' Returns Nothing while emcancela is set. Otherwise it returns the period text and the filter
    ''' text joined by a single space.
    ''' </summary>
    Public Function monta_status() As String
        If emcancela Then Return Nothing

        Dim pperiodo As String = ""
        Dim pfiltros As String = ""

        ' Period controls are hidden unless the project key "mfiltro" is "True", and they are
        ' always hidden in "desenv" mode. The keys are per tab, and the zero-based tab index gets
        ' 1 added, so the second tab reads "tabpages2_pfinal" and "tabpages2_pinicial".
        If Trim(INIRead(sPath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then

            ' "_pfinal" hides only the end-of-period controls, while "_pinicial" hides both ends
            ' and ComboBox1. In that second case the period text stays empty and no "Filtros: "
            ' prefix is added.
            If Trim(INIRead(sPath, projeto, "tabpages" + Trim(Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))) + "_pfinal", "", False, False)) = "True" Then
                ListBox2.Visible = False
                pick2.Visible = False
                Label2.Visible = False
            End If

            If Trim(INIRead(sPath, projeto, "tabpages" + Trim(Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))) + "_pinicial", "", False, False)) = "True" Then
                ListBox1.Visible = False
                pick1.Visible = False
                pick2.Visible = False
                ListBox2.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                ComboBox1.Visible = False
            End If
        End If

        ' A visible picker takes precedence over the list box for each end. For example, pickers
        ' showing "01/03" and "31/03" give "01/03 a 31/03". If only an end control is visible, the
        ' text starts with " a ".
        If pick1.Visible Then
            pperiodo = pick1.Text
        ElseIf ListBox1.Visible Then
            pperiodo = ListBox1.Text
        End If

        If pick2.Visible Then
            pperiodo = pperiodo + " a " + pick2.Text
        ElseIf ListBox2.Visible Then
            pperiodo = pperiodo + " a " + ListBox2.Text
        End If

        If tfiltro.Visible Then
            Dim sarrayfiltro() = Split(snull(listbox3.Text, ""), ",")
            Dim carray_filtro As Object = listbox3.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltro.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltro.Text & sarrayfiltro(0) & "..."
            End If
        End If

        ' Filters a to j are skipped when their value is empty or "Selecione..". The base
        ' filter depends only on its label being visible.
        If tfiltroa.Visible And vtfiltroa <> "" And vtfiltroa <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3a.Text, ""), ",")
            Dim carray_filtro As Object = listbox3a.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltroa.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltroa.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltrob.Visible And vtfiltrob <> "" And vtfiltrob <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3b.Text, ""), ",")
            Dim carray_filtro As Object = listbox3b.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltrob.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltrob.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltroc.Visible And vtfiltroc <> "" And vtfiltroc <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3c.Text, ""), ",")
            Dim carray_filtro As Object = listbox3c.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltroc.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltroc.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltrod.Visible And vtfiltrod <> "" And vtfiltrod <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3d.Text, ""), ",")
            Dim carray_filtro As Object = listbox3d.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltrod.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltrod.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltroe.Visible And vtfiltroe <> "" And vtfiltroe <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3e.Text, ""), ",")
            Dim carray_filtro As Object = listbox3e.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltroe.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltroe.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltrof.Visible And vtfiltrof <> "" And vtfiltrof <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3f.Text, ""), ",")
            Dim carray_filtro As Object = listbox3f.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltrof.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltrof.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltroi.Visible And vtfiltroi <> "" And vtfiltroi <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3i.Text, ""), ",")
            Dim carray_filtro As Object = listbox3i.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltroi.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltroi.Text & sarrayfiltro(0) & "..."
            End If
        End If

        If tfiltroj.Visible And vtfiltroj <> "" And vtfiltroj <> "Selecione.." Then
            Dim sarrayfiltro() = Split(snull(listbox3j.Text, ""), ",")
            Dim carray_filtro As Object = listbox3j.Properties.Items.Count
            Dim qtdecarray_filtro As Object = sarrayfiltro.Count

            If carray_filtro = qtdecarray_filtro And carray_filtro > 0 Then
                pfiltros = pfiltros + tfiltroj.Text + " Todos"
            Else
                Dim qvirgula As String = ""
                pfiltros = pfiltros + tfiltroj.Text & sarrayfiltro(0) & "..."
            End If
        End If


        ' Both free-text boxes use the same ", F.Livre: " prefix, so two entries in the summary
        ' look alike and appear in box order.
        If TextBox1.Visible And TextBox1.Text <> "" Then
            pfiltros = pfiltros + ", F.Livre: " + TextBox1.Text
        End If

        If TextBox2.Visible And TextBox2.Text <> "" Then
            pfiltros = pfiltros + ", F.Livre: " + TextBox2.Text
        End If

        ' The "Filtros: " prefix goes through acha_idioma and is added only when the period is
        ' non-blank. With no period, the returned text begins with the space from the join.
        If Trim(pperiodo) <> "" Then
            pperiodo = acha_idioma("Filtros: ", Nothing, 0) + pperiodo
        End If
        Return pperiodo + " " + pfiltros
    End Function

    ''' <summary>
    ''' Ignored while form1.emcarga is set, so changes made while the main form is loading trigger
    ''' nothing. Otherwise the status is rebuilt first and then the verifica_filtro methods run in
    ''' this fixed order. ListBox2 only rebuilds the status.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If form1.emcarga Then Exit Sub
        monta_status()
        verifica_filtro()
        verifica_filtro_a()
        verifica_filtro_b()
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        monta_status()
    End Sub

    Private Sub EsconderToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The Using block disposes the dialog once it closes, and only then does
    ''' form1.recarrega_filtros run.
    ''' </summary>
    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        Using form4f = New form4fn
            form4f.ShowDialog()
        End Using
        form1.recarrega_filtros()
    End Sub

    ''' <summary>
    ''' When "mesmoano" is "True", a start date in one year and an end date in the next year stop
    ''' the action with a message and focus on pick1. Nothing is saved and the form stays open.
    ''' Unlike "mesmoano", "sfiltro" is compared without Trim.
    ''' </summary>
    Private Sub OKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OKToolStripMenuItem.Click
        If Trim(INIRead(sPath, projeto, "mesmoano", "", False, False)) = "True" Then
            If Year(pick1.Value) <> Year(pick2.Value) Then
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

    ''' <summary>
    ''' Apply saves before calling monta_status, which is the reverse of OK. Controls that
    ''' monta_status hides during this call are therefore still written by this save.
    ''' </summary>
    Private Sub AplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarToolStripMenuItem.Click
        If Trim(INIRead(sPath, projeto, "mesmoano", "", False, False)) = "True" Then
            If Year(pick1.Value) <> Year(pick2.Value) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If
        If INIRead(sPath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If

        Dim relatorio_proximo As Boolean
        monta_status()
        Me.Hide()
        ' relatorio_proximo starts True. It turns False if any PictureBox on tabp has "arelatorio"
        ' set to "True" in its own section of the vpath INI, and only then is carrega_sql skipped.
        ' Controls that are not picture boxes are ignored.
        relatorio_proximo = True

        Dim i As Integer

        Dim picbox1 As PictureBox

        For i = 0 To tabp.Controls.Count - 1
            If TypeOf tabp.Controls(i) Is PictureBox Then
                picbox1 = tabp.Controls(i)
                If Trim(INI.INIRead(vpath, picbox1.Name, "arelatorio")) = "True" Then
                    relatorio_proximo = False
                End If
            End If
        Next

        If relatorio_proximo Then
            form1.carrega_sql("sim", "", "sim", True, "", "", "", True)
        End If

    End Sub

    ''' <summary>
    ''' Each visible control's value is written under its own key plus a login suffix, so hidden
    ''' controls keep whatever value was saved before. The suffix is form1.xlogin only when
    ''' "identidade" is "sim", which is compared with "sim" rather than "True". Otherwise the key
    ''' ends in a bare underscore, as in "listbox3_".
    ''' </summary>
    Sub salva_filtros()
        Dim pend_login As String = ""

        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            pend_login = form1.xlogin
        End If

        ' The filter list boxes save EditValue, the text boxes and ListBox1/ListBox2 save Text,
        ' and the pickers save Value.
        If listbox3.Visible Then
            INIWrite(sPath, projeto, "listbox3_" + pend_login, listbox3.EditValue, False)
        End If

        If listbox3a.Visible Then
            INIWrite(sPath, projeto, "listbox3a_" + pend_login, listbox3a.EditValue, False)
        End If

        If listbox3b.Visible Then
            INIWrite(sPath, projeto, "listbox3b_" + pend_login, listbox3b.EditValue, False)
        End If

        If listbox3c.Visible Then
            INIWrite(sPath, projeto, "listbox3c_" + pend_login, listbox3c.EditValue, False)
        End If

        If listbox3d.Visible Then
            INIWrite(sPath, projeto, "listbox3d_" + pend_login, listbox3d.EditValue, False)
        End If

        If listbox3e.Visible Then
            INIWrite(sPath, projeto, "listbox3e_" + pend_login, listbox3e.EditValue, False)
        End If

        If listbox3f.Visible Then
            INIWrite(sPath, projeto, "listbox3f_" + pend_login, listbox3f.EditValue, False)
        End If

        If listbox3i.Visible Then
            INIWrite(sPath, projeto, "listbox3i_" + pend_login, listbox3i.EditValue, False)
        End If

        If listbox3j.Visible Then
            INIWrite(sPath, projeto, "listbox3j_" + pend_login, listbox3j.EditValue, False)
        End If

        If TextBox1.Visible Then
            INIWrite(sPath, projeto, "textbox1_" + pend_login, TextBox1.Text, False)
        End If

        If TextBox2.Visible Then
            INIWrite(sPath, projeto, "textbox2_" + pend_login, TextBox2.Text, False)
        End If


        If ListBox1.Visible Then
            INIWrite(sPath, projeto, "listbox1_" + pend_login, ListBox1.Text, False)
        End If

        If ListBox2.Visible Then
            INIWrite(sPath, projeto, "listbox2_" + pend_login, ListBox2.Text, False)
        End If

        If pick1.Visible Then
            INIWrite(sPath, projeto, "pick1_" + pend_login, pick1.Value, False)
        End If

        If pick2.Visible Then
            INIWrite(sPath, projeto, "pick2_" + pend_login, pick2.Value, False)
        End If

    End Sub


End Class
