' Edits the filter choices for the main form and mirrors them as a summary in form1.statusfiltros.
' monta_status rebuilds that summary from whichever date pickers, list boxes, checked lists and
' free-text boxes are visible, and every change path (selection events, OK, Apply, restore on
' load) ends by calling it. salva_filtros and le_filtros store and reload the same controls as INI
' keys, and salva_original snapshots their texts so ToolStripMenuItem1 can roll them back.
' acerta_local stacks the visible filter rows and sizes the panel and form to fit. The emcancela
' flag must be set while restoring so the controls' change events do not rebuild the status from
' half-restored values.
Imports DevExpress.XtraEditors.Controls

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checked-list hover handler stores the control under the pointer in the shared
    ''' rightcontrol field, so other code in the class can act on the list that was last hovered.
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
    ''' Produces "date-range part" + " " + "list-filter part". The range comes from pick1/pick2 when
    ''' shown, otherwise from ListBox1/ListBox2, joined by " a ". Skipped entirely while emcancela
    ''' is True, so restoring values does not repaint the status mid-way.
    ''' </summary>
    Sub monta_status()
        If Not emcancela Then
            Dim xs As String = ""
            ' The per-tab hiding rules are applied only when "mfiltro" is not "True", or always in
            ' "desenv" mode. The key uses the 1-based tab number: with tab index 0 selected it
            ' reads "tabpages1_pfinal" and "tabpages1_pinicial".
            If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                If Trim(INIRead(spath, projeto, "tabpages" + Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) + "_pfinal", "", False, False)) = "True" Then
                    ListBox2.Visible = False
                    pick2.Visible = False
                    Label2.Visible = False
                End If
                ' "_pinicial" hides both range ends and ComboBox1, so xs stays empty and the
                ' "Filtros: " prefix is later left out.
                If Trim(INIRead(spath, projeto, "tabpages" + Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) + "_pinicial", "", False, False)) = "True" Then
                    ListBox1.Visible = False
                    pick1.Visible = False
                    pick2.Visible = False
                    ListBox2.Visible = False
                    Label1.Visible = False
                    Label2.Visible = False
                    ComboBox1.Visible = False
                End If
            End If
            If pick1.Visible Then
                xs = (pick1.Text)
            Else
                If ListBox1.Visible Then xs = (ListBox1.Text)
            End If
            If pick2.Visible Then
                xs = (xs) + " a " + pick2.Text
            Else
                If ListBox2.Visible Then xs = (xs) + " a " + ListBox2.Text
            End If
            Dim xt As String = ""
            If tfiltro.Visible Then
                Dim x = Split(snull((listbox3.Text), ""), ",")
                Dim xcont = listbox3.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltro.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltro.Text) + (x(0)) + "..."
                End If
            End If
            ' Unlike the first list, the extra lists are summarised only when their stored value
            ' is set and is not the "Selecione.." placeholder; le_filtros fills these vtfiltro
            ' values.
            If tfiltroa.Visible And vtfiltroa <> "" And vtfiltroa <> "Selecione.." Then
                Dim x = Split(snull((listbox3a.Text), ""), ",")
                Dim xcont = listbox3a.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltroa.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltroa.Text) + x(0) + "..."
                End If
            End If
            If tfiltrob.Visible And vtfiltrob <> "" And vtfiltrob <> "Selecione.." Then
                Dim x = Split(snull((listbox3b.Text), ""), ",")
                Dim xcont = listbox3b.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltrob.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltrob.Text) + x(0) + "..."
                End If
            End If
            If tfiltroc.Visible And vtfiltroc <> "" And vtfiltroc <> "Selecione.." Then
                Dim x = Split(snull((listbox3c.Text), ""), ",")
                Dim xcont = listbox3c.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltroc.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltroc.Text) + x(0) + "..."
                End If
            End If
            If tfiltrod.Visible And vtfiltrod <> "" And vtfiltrod <> "Selecione.." Then
                Dim x = Split(snull((listbox3d.Text), ""), ",")
                Dim xcont = listbox3d.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltrod.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltrod.Text) + x(0) + "..."
                End If
            End If
            If tfiltroe.Visible And vtfiltroe <> "" And vtfiltroe <> "Selecione.." Then
                Dim x = Split(snull((listbox3e.Text), ""), ",")
                Dim xcont = listbox3e.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltroe.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltroe.Text) + x(0) + "..."
                End If
            End If
            If tfiltrof.Visible And vtfiltrof <> "" And vtfiltrof <> "Selecione.." Then
                Dim x = Split(snull((listbox3f.Text), ""), ",")
                Dim xcont = listbox3f.Properties.Items.Count
                If (xcont = x.Count) And xcont > 0 Then
                    xt = xt + (tfiltrof.Text) + " Todos"
                Else
                    xt = (xt) + (tfiltrof.Text) + x(0) + "..."
                End If
            End If
            ' Both free-text boxes use the same ", F.Livre: " label, so two filled boxes show two
            ' such entries.
            If TextBox1.Visible And TextBox1.Text <> "" Then
                xt = xt + ", F.Livre: " + TextBox1.Text
            End If
            If TextBox2.Visible And TextBox2.Text <> "" Then
                xt = xt + ", F.Livre: " + TextBox2.Text
            End If
            ' The translated prefix is added only when a range was built; the status always gets
            ' the separating space, even when both parts are empty.
            If Trim(xs) <> "" Then xs = acha_idioma("Filtros: ", Nothing, 0) + xs
            form1.statusfiltros.Text = xs + " " + xt
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        monta_status()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        monta_status()
    End Sub

    Private Sub EsconderToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Hide()
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so form1 reloads its filters only after the extra-filters dialog
    ''' closes.
    ''' </summary>
    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        Form4f.ShowDialog()
        form1.recarrega_filtros()
    End Sub

    Private Sub OKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OKToolStripMenuItem.Click
        ' When "mesmoano" is "True", a range spanning two years is refused and focus returns to
        ' the start date; nothing is saved or hidden.
        If Trim(INIRead(spath, projeto, "mesmoano", "", False, False)) = "True" Then
            If Year(pick1.Value) <> Year(pick2.Value) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If
        monta_status()
        ' Choices are persisted only when "sfiltro" is "True"; the status is rebuilt before saving
        ' either way.
        If INIRead(spath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If
        Hide()
    End Sub

    ''' <summary>
    ''' Same checks and saving as OK, but it also reruns form1's query with the new filters before
    ''' hiding.
    ''' </summary>
    Private Sub AplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarToolStripMenuItem.Click
        If Trim(INIRead(spath, projeto, "mesmoano", "", False, False)) = "True" Then
            If Year(pick1.Value) <> Year(pick2.Value) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If
        monta_status()
        If INIRead(spath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If
        form1.carrega_sql("sim", "", "sim", True, "", "")
        Hide()
    End Sub

    ''' <summary>
    ''' Each visible control is written to its own key, suffixed with the user's login when
    ''' "identidade" is "sim" and with no suffix otherwise. Hidden controls keep whatever was stored
    ''' before. Dates are written with CStr, so they are read back with IsDate/CDate.
    ''' </summary>
    Sub salva_filtros()
        Dim xlogin = ""
        If Trim(INIRead(spath, projeto, "identidade", "", False, False)) = "sim" Then xlogin = form1.xlogin
        If listbox3.Visible Then INIWrite(spath, projeto, "listbox3_" + xlogin, listbox3.EditValue, False)
        If listbox3a.Visible Then INIWrite(spath, projeto, "listbox3a_" + xlogin, listbox3a.EditValue, False)
        If listbox3b.Visible Then INIWrite(spath, projeto, "listbox3b_" + xlogin, listbox3b.EditValue, False)
        If listbox3c.Visible Then INIWrite(spath, projeto, "listbox3c_" + xlogin, listbox3c.EditValue, False)
        If listbox3d.Visible Then INIWrite(spath, projeto, "listbox3d_" + xlogin, listbox3d.EditValue, False)
        If listbox3e.Visible Then INIWrite(spath, projeto, "listbox3e_" + xlogin, listbox3e.EditValue, False)
        If listbox3f.Visible Then INIWrite(spath, projeto, "listbox3f_" + xlogin, listbox3f.EditValue, False)

        If TextBox1.Visible Then INIWrite(spath, projeto, "textbox1_" + xlogin, TextBox1.Text, False)
        If TextBox2.Visible Then INIWrite(spath, projeto, "textbox2_" + xlogin, TextBox2.Text, False)
        If ListBox1.Visible Then INIWrite(spath, projeto, "listbox1_" + xlogin, ListBox1.Text, False)
        If ListBox2.Visible Then INIWrite(spath, projeto, "listbox2_" + xlogin, ListBox2.Text, False)
        If pick1.Visible Then INIWrite(spath, projeto, "pick1_" + xlogin, CStr(pick1.Value), False)
        If pick2.Visible Then INIWrite(spath, projeto, "pick2_" + xlogin, CStr(pick2.Value), False)
    End Sub

    ''' <summary>
    ''' Reads back the keys salva_filtros writes, using the same login suffix rule, so the two must
    ''' stay in step.
    ''' </summary>
    Sub le_filtros()
        Dim xlogin = ""
        If Trim(INIRead(spath, projeto, "identidade", "", False, False)) = "sim" Then xlogin = form1.xlogin
        If listbox3.Visible Then
            listbox3.EditValue = INIRead(spath, projeto, "listbox3_" + xlogin)
            ' Text is set from the same value so the displayed text matches the restored
            ' selection.
            listbox3.Text = listbox3.EditValue
        End If
        If listbox3a.Visible Then
            listbox3a.EditValue = INIRead(spath, projeto, "listbox3a_" + xlogin)
            listbox3a.Text = listbox3a.EditValue
        End If
        If listbox3b.Visible Then
            listbox3b.EditValue = INIRead(spath, projeto, "listbox3b_" + xlogin)
            listbox3b.Text = listbox3b.EditValue
        End If
        If listbox3c.Visible Then
            listbox3c.EditValue = INIRead(spath, projeto, "listbox3c_" + xlogin)
            listbox3c.Text = listbox3c.EditValue
        End If
        If listbox3d.Visible Then
            listbox3d.EditValue = INIRead(spath, projeto, "listbox3d_" + xlogin)
            listbox3d.Text = listbox3d.EditValue
        End If
        If listbox3e.Visible Then
            listbox3e.EditValue = INIRead(spath, projeto, "listbox3e_" + xlogin)
            listbox3e.Text = listbox3e.EditValue
        End If
        If listbox3f.Visible Then
            listbox3f.EditValue = INIRead(spath, projeto, "listbox3f_" + xlogin)
            listbox3f.Text = listbox3f.EditValue
        End If
        If ListBox1.Visible Then ListBox1.Text = INIRead(spath, projeto, "listbox1_" + xlogin)
        If ListBox2.Visible Then ListBox2.Text = INIRead(spath, projeto, "listbox2_" + xlogin)
        ' A stored date is applied only if it parses; a missing or bad value leaves the picker as
        ' it was.
        If pick1.Visible Then
            Dim da = INIRead(spath, projeto, "pick1_" + xlogin)
            If IsDate(da) Then pick1.Value = CDate(da)
        End If
        If pick2.Visible Then
            Dim da = INIRead(spath, projeto, "pick2_" + xlogin)
            If IsDate(da) Then pick2.Value = CDate(da)
        End If

        ' The vtfiltro values are taken from every list, visible or not, and must be set before
        ' monta_status, which uses them to decide which lists to summarise.
        vtfiltro = CStr(listbox3.EditValue)
        vtfiltroa = CStr(listbox3a.EditValue)
        vtfiltrob = CStr(listbox3b.EditValue)
        vtfiltroc = CStr(listbox3c.EditValue)
        vtfiltrod = CStr(listbox3d.EditValue)
        vtfiltroe = CStr(listbox3e.EditValue)
        vtfiltrof = CStr(listbox3f.EditValue)

        ' The free-text boxes are restored whether or not they are visible, unlike the other
        ' controls.
        TextBox1.Text = INIRead(spath, projeto, "textbox1_" + xlogin)
        TextBox2.Text = INIRead(spath, projeto, "textbox2_" + xlogin)
        Call monta_status()
    End Sub

    ''' <summary>
    ''' Restores the texts snapshotted by salva_original and closes. emcancela stays True during the
    ''' assignments so the SelectedIndexChanged handlers skip monta_status.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        emcancela = True
        ListBox1.Text = listbox1s
        ListBox2.Text = listbox2s
        pick1.Text = pick1s
        pick2.Text = pick2s
        listbox3.Text = listbox3s
        listbox3a.Text = listbox3as
        listbox3b.Text = listbox3bs
        listbox3c.Text = listbox3cs
        listbox3d.Text = listbox3ds
        listbox3e.Text = listbox3es
        listbox3f.Text = listbox3fs
        emcancela = False
        Close()
    End Sub

    ''' <summary>
    ''' Must run before the user edits anything, or the restore in ToolStripMenuItem1 puts back the
    ''' edited values.
    ''' </summary>
    Sub salva_original()
        listbox1s = ListBox1.Text
        listbox2s = ListBox2.Text
        pick1s = pick1.Text
        pick2s = pick2.Text
        listbox3s = listbox3.Text
        listbox3as = listbox3a.Text
        listbox3bs = listbox3b.Text
        listbox3cs = listbox3c.Text
        listbox3ds = listbox3d.Text
        listbox3es = listbox3e.Text
        listbox3fs = listbox3f.Text
    End Sub

    ''' <summary>
    ''' pos holds pairs of Top values: column 0 for a free-text box, column 1 for its label, one row
    ''' per slot.
    ''' </summary>
    Sub acerta_local()
        Dim pos(9, 2) As String
        pos(0, 0) = "18"
        pos(0, 1) = "0"
        pos(1, 0) = "58"
        pos(1, 1) = "43"
        pos(2, 0) = "93"
        pos(2, 1) = "80"
        pos(3, 0) = "162"
        pos(3, 1) = "144"
        pos(4, 0) = "213"
        pos(4, 1) = "195"
        pos(5, 0) = "261"
        pos(5, 1) = "243"
        pos(6, 0) = "320"
        pos(6, 1) = "300"
        pos(7, 0) = "368"
        pos(7, 1) = "348"
        pos(8, 0) = "416"
        pos(8, 1) = "396"
        Dim atu As Integer = 0
        ' ultf ends as one past the position of the last hidden row among tfiltroa..tfiltrof,
        ' Label3 and Label4, and stays 1 when all are visible. atu ends as one past the last
        ' visible row, or 0 when none is visible; a hidden row does not reset it.
        ultf = 1
        If tfiltroa.Visible Then
            proximos(1, atu)
            atu = 2
        Else
            ultf = 2
        End If
        If tfiltrob.Visible Then
            proximos(2, atu)
            atu = 3
        Else
            ultf = 3
        End If
        If tfiltroc.Visible Then
            proximos(3, atu)
            atu = 4
        Else
            ultf = 4
        End If
        If tfiltrod.Visible Then
            proximos(4, atu)
            atu = 5
        Else
            ultf = 5
        End If
        If tfiltroe.Visible Then
            proximos(5, atu)
            atu = 6
        Else
            ultf = 6
        End If
        If tfiltrof.Visible Then
            proximos(6, atu)
            atu = 7
        Else
            ultf = 7
        End If
        If Label3.Visible Then
            proximos(7, atu)
            atu = 8
        Else
            ultf = 8
        End If
        If Label4.Visible Then
            proximos(8, atu)
            atu = 9
        Else
            ultf = 9
        End If
        Dim alc As Integer = 0
        ' Sets the content height from the number of used rows, e.g. atu 3 gives 230. atu 0 has no
        ' case, so alc stays 0.
        Select Case atu
            Case 9 : alc = 540
            Case 8 : alc = 490
            Case 7 : alc = 430
            Case 6 : alc = 380
            Case 5 : alc = 330
            Case 4 : alc = 280
            Case 3 : alc = 230
            Case 2 : alc = 180
            Case 1 : alc = 140
        End Select
        ' With atu 3, TextBox1 goes to row 4 (Top 213, label 195) and, if shown, TextBox2 to row 5
        ' (Top 261, label 243). atu is at most 6 here, so atu+2 stays within the table's rows
        ' 0..9.
        If TextBox1.Visible And atu <= 6 Then
            TextBox1.Top = CInt(pos(atu + 1, 0))
            Label3.Top = CInt(pos(atu + 1, 1))
            alc = TextBox1.Top
            If TextBox2.Visible Then
                TextBox2.Top = CInt(pos(atu + 2, 0))
                Label4.Top = CInt(pos(atu + 2, 1))
                alc = TextBox2.Top
                atu = atu + 2
            Else
                atu = atu + 1
            End If
        End If
        ' When only TextBox2 is shown it takes the first free slot; alc is not raised here, the
        ' height checks below cover it.
        If TextBox2.Visible And Not TextBox1.Visible And atu < 7 Then
            TextBox2.Top = CInt(pos(atu + 1, 0))
            Label4.Top = CInt(pos(atu + 1, 1))
            atu = atu + 1
        End If
        ' The panel is at least 200 high and always reaches 50 past any visible text box.
        If atu > 0 Then Panel1.Height = alc + 10 Else Panel1.Height = 200
        If Panel1.Height < 200 Then Panel1.Height = 200
        If TextBox1.Visible Then If TextBox1.Top > Panel1.Height Then Panel1.Height = (TextBox1.Top) + 50
        If TextBox2.Visible Then If TextBox2.Top > Panel1.Height Then Panel1.Height = (TextBox2.Top) + 50
        Me.Height = Panel1.Height + 10
        If Me.Height < 400 And Panel2.Visible Then Me.Height = 400
        ' The minimums for Panel2 (400) and free-text mode (532) apply in that order, and the
        ' temfiltro override comes last.
        If Me.Height < 532 And INIRead(spath, projeto, "filtrolivre", CStr(False), False, False) = "True" Then Me.Height = 532
        If Not temfiltro Then
            Panel1.Height = 200
            Me.Height = 250
        End If
        ' The final form and panel heights are stored in wult and wpult.
        wult = Me.Height
        wpult = Panel1.Height
    End Sub

    Sub proximos(atual As Integer, n As Integer)
    End Sub
End Class
