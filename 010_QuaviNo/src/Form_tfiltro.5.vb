Imports System.IO
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a preset period chosen in ComboBox1 into a start date in pick1 and an end date in
    ''' pick2; indexes outside 0 to 5 leave both pickers untouched. Any failure, including a date
    ''' the pickers reject, is caught below and shown as a calendar-limit message instead of
    ''' propagating.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try

            ' Logs pick1's value as it was before this change, together with the newly chosen
            ' index, so the log records both the old start date and the new choice.
            form1.grava_log("pick1-combobox1", pick1.Value, ComboBox1.SelectedIndex, "")

            Select Case ComboBox1.SelectedIndex
                Case 0 ' dia
                    ' Going through ToShortDateString and back to Date drops the time of day, so
                    ' both pickers get midnight of today.
                    pick1.Value = Now.ToShortDateString
                    pick2.Value = Now.ToShortDateString
                Case 1 ' Ontem
                    pick1.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                    pick2.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                Case 2 ' semana
                    Dim i As Integer
                    Dim d As Integer
                    Dim da As Date

                    ' i is the week length. Later it cancels out of the start offset, which
                    ' reduces to 1 - Weekday, and it gives the end offset 7 - Weekday.
                    i = 7 ' Periodo em Dias
                    d = Microsoft.VisualBasic.Day(Now)

                    If 1 = 1 Then

                        ' Weekday with Sunday as day 1 gives the Sunday-to-Saturday week. Example:
                        ' on a Wednesday, Weekday is 4, so the start moves 1 - 4 = -3 days to
                        ' Sunday and the end moves 7 - 4 = 3 days to Saturday.
                        Dim ini = i - Weekday(Now, FirstDayOfWeek.Sunday)

                        ' Unlike the day presets, this keeps the current time of day on the start
                        ' date because Now is not truncated.
                        pick1.Value = DateAdd(DateInterval.Day, i - Weekday(Now, FirstDayOfWeek.Sunday) - i + 1, Now)

                        da = DateAdd(DateInterval.Day, ini, Now)
                        ' The week's Saturday can lie beyond pick2's allowed range, so it is
                        ' clamped to MaxDate before assignment.
                        If da > pick2.MaxDate Then
                            da = pick2.MaxDate
                        End If
                        pick2.Value = da
                    End If
                Case 3 'este mes
                    Dim dfim As String
                    Dim dini As String
                    Dim lo As Integer
                    ' Sets February's length by divisibility by 4 alone. The result is used only
                    ' as the last day of February in the month table below.
                    If Year(Now) Mod 4 = 0 Then
                        lo = 29
                    Else
                        lo = 28
                    End If
                    ' Days per month, indexed by Month - 1. For example, March reads Mes(2) = 31.
                    Dim Mes() As Object = {
                    31, lo, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    dfim = DateSerial(Year(Now), Month(Now), Mes(Month(Now) - 1))
                    ' The dates are held as strings. DateSerial coerces "01" to day 1, and CDate
                    ' converts back for the limit comparisons.
                    dini = DateSerial(Year(Now), Month(Now), "01")

                    ' Each end of the range is clamped to the corresponding picker limit so that
                    ' assigning Value stays within the picker's range.
                    If CDate(dini) < pick1.MinDate Then
                        dini = pick1.MinDate
                    End If

                    pick1.Value = FormatDateTime(CDate(dini), DateFormat.ShortDate)
                    If CDate(dfim) > pick2.MaxDate Then
                        dfim = pick2.MaxDate
                    End If

                    pick2.Value = FormatDateTime(CDate(dfim), DateFormat.ShortDate)
                Case 4 'ano
                    Dim dfim As String
                    Dim dini As String

                    ' Whole calendar year from 1 January to 31 December, clamped to the picker
                    ' limits in the same way as the month preset.
                    dfim = DateSerial(Year(Now), "12", "31")
                    dini = DateSerial(Year(Now), "01", "01")

                    If CDate(dini) < pick1.MinDate Then
                        dini = pick1.MinDate
                    End If

                    If CDate(dfim) > pick2.MaxDate Then
                        dfim = pick2.MaxDate
                    End If


                    pick2.Value = FormatDateTime(CDate(dfim), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(dini), DateFormat.ShortDate)
                ' Covers the twelve complete months before the current one and excludes the
                ' current month.
                Case 5 ' Ultimos 12 meses:

                    Dim dfim As String
                    Dim dini As String
                    Dim lo As Integer
                    If Year(Now) Mod 4 = 0 Then
                        lo = 29
                    Else
                        lo = 28
                    End If

                    Dim Mes() As Object = {31, lo, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    ' Example: in March the reference month is February, so dfim becomes
                    ' February's last day from the table.
                    dfim = (Now.AddMonths(-1))

                    dfim = DateSerial(Year(dfim), Month(dfim), Mes(Month(dfim) - 1))

                    ' Going back 11 months from that last day lands in March of the previous year.
                    ' DateSerial then snaps it to day 1, giving exactly twelve whole months.
                    dini = CDate(dfim).AddMonths(-11)

                    dini = DateSerial(Year(dini), Month(dini), "01")
                    If CDate(dini) < pick1.MinDate Then
                        dini = pick1.MinDate
                    End If

                    If CDate(dfim) > pick2.MaxDate Then
                        dfim = pick2.MaxDate
                    End If

                    pick2.Value = FormatDateTime(CDate(dfim), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(dini), DateFormat.ShortDate)
            End Select

        Catch ex As Exception

            ' Every exception in the handler ends here with the same localized message, whatever
            ' its actual cause.
            MessageBox.Show(Form.ActiveForm, acha_idioma("A data inicial e final nao podem exceder os limites do calendário!", Nothing, 0), Module1.projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds cascading filter B from filter A's current selection. It shows B only when the
    ''' rebuilt list has rows and disables B when the list is empty, but it never hides B.
    ''' </summary>
    Sub verifica_filtro_b()
        ' Nothing is rebuilt while form1.emcarga is True.
        If form1.emcarga = True Then Exit Sub

        If vtem("filtrob") = True Then
            ' The query comes from the INI key first. The .memo file read by le is used only when
            ' the INI value is blank.
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtrob", "", False, False)
            If Trim(qu) = "" Then qu = le("filtrob")

            ' Queries without a "#tfiltro" token (matched case-insensitively) leave the list
            ' untouched, because they have nothing to cascade on.
            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                ' Replace uses its default binary comparison here, so the placeholder must be
                ' written exactly in lowercase as "#tfiltroa#". It receives listbox3a's EditValue.
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)
                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3b.Enabled = True
                    ' The old selection is cleared before refilling, because it may not exist in
                    ' the new result.
                    listbox3b.EditValue = ""

                    monta_list(listbox3b, qu, "", "b", "", tfiltrob)

                    tfiltrob.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtrob", "", False, False)

                    ' Assumes monta_list has set a DataSource that implements IListSource. Its row
                    ' count decides whether the filter is shown or disabled.
                    If CType(listbox3b.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltrob.Visible = True
                        listbox3b.Visible = True
                    Else
                        listbox3b.Enabled = False
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same cascade as filter B, but filter C's query may use the A and B selections.
    ''' </summary>
    Sub verifica_filtro_c()
        If form1.emcarga = True Then Exit Sub

        If vtem("filtroc") = True Then
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtroc", "", False, False)
            If Trim(qu) = "" Then qu = le("filtroc")

            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                ' Placeholders are substituted from the current EditValue of each upstream list.
                ' Filters B and C should therefore already reflect the user's choices before this
                ' runs.
                qu = Replace(qu, "#tfiltrob#", listbox3b.EditValue)
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)

                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3c.Enabled = True
                    listbox3c.EditValue = ""

                    monta_list(listbox3c, qu, "", "c", "", tfiltroc)

                    tfiltroc.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtroc", "", False, False)

                    If CType(listbox3c.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltroc.Visible = True
                        listbox3c.Visible = True
                    Else
                        listbox3c.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same cascade for filter D, driven by the A, B and C selections.
    ''' </summary>
    Sub verifica_filtro_d()
        If form1.emcarga = True Then Exit Sub

        If vtem("filtrod") = True Then
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtrod", "", False, False)
            If Trim(qu) = "" Then qu = le("filtrod")

            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                qu = Replace(qu, "#tfiltroc#", listbox3c.EditValue)
                qu = Replace(qu, "#tfiltrob#", listbox3b.EditValue)
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)
                Dim v3 As String = listbox3.EditValue
                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3d.Enabled = True
                    listbox3d.EditValue = ""

                    monta_list(listbox3d, qu, "", "d", "", tfiltrod)

                    tfiltrod.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtrod", "", False, False)

                    If CType(listbox3d.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltrod.Visible = True
                        listbox3d.Visible = True
                    Else
                        listbox3d.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the contents of the project's .memo file for the given filter name, from
    ''' TXTs\&lt;projeto&gt;\&lt;projeto&gt;_&lt;fil&gt;.memo.
    ''' </summary>
    Function le(ByVal fil As String) As String

        Dim s = form1.pastaprojeto & "\TXTs\" & Module1.projeto
        Dim sconteudo As String
        Dim a = s & "\" & Module1.projeto & "_" & fil & ".memo"

        Try
            ' If the file is not in the project subfolder, the subfolder is created and a file of
            ' the same name directly under TXTs is moved into it. Any error during this step is
            ' silently ignored.
            If IO.File.Exists(a) = False Then
                If Directory.Exists(s) = False Then
                    Directory.CreateDirectory(s)
                End If

                If IO.File.Exists(form1.pastaprojeto & "\TXTs\" & Module1.projeto & "_" & fil & ".memo") = True Then
                    IO.File.Move(form1.pastaprojeto & "\TXTs\" & Module1.projeto & "_" & fil & ".memo", form1.pastaprojeto & "\TXTs\" & Module1.projeto & "\" & Module1.projeto & "_" & fil & ".memo")
                End If
            End If


        Catch ex As Exception

        End Try

        le = ""

        If IO.File.Exists(a) = True Then

            Dim objReader As New System.IO.StreamReader(a)
            ' Each line is wrapped in spaces, so text split across lines does not run together.
            ' Lines "a" and "b" become " a   b ".
            Do While objReader.Peek() <> -1
                sconteudo = sconteudo & " " & objReader.ReadLine() & " "
            Loop
            objReader.Close()
        End If
        ' When the file does not exist, sconteudo was never assigned and the function returns
        ' Nothing rather than the empty string set above. Callers that pass the result through
        ' Trim get an empty string.
        Return (sconteudo)
    End Function

    ''' <summary>
    ''' Same cascade for filter E, driven by the selections in A through D.
    ''' </summary>
    Sub verifica_filtro_e()
        If form1.emcarga = True Then Exit Sub

        If vtem("filtroe") = True Then
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtroe", "", False, False)
            If Trim(qu) = "" Then qu = le("filtroe")

            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                qu = Replace(qu, "#tfiltrod#", listbox3d.EditValue)
                qu = Replace(qu, "#tfiltroc#", listbox3c.EditValue)
                qu = Replace(qu, "#tfiltrob#", listbox3b.EditValue)
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)
                Dim v3 As String = listbox3.EditValue
                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3e.Enabled = True
                    listbox3e.EditValue = ""

                    monta_list(listbox3e, qu, "", "e", "", tfiltroe)

                    tfiltroe.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtroe", "", False, False)

                    If CType(listbox3e.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltroe.Visible = True
                        listbox3e.Visible = True
                    Else
                        listbox3e.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    Sub verifica_filtro_f()
        If form1.emcarga = True Then Exit Sub
        vtfiltrof = listbox3f.Text

        monta_status()
        verifica_filtro_i()
        verifica_filtro_j()

        If vtem("filtrof") = True Then
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtrof", "", False, False)
            If Trim(qu) = "" Then qu = le("filtrof")

            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                qu = Replace(qu, "#tfiltroe#", listbox3e.EditValue)
                qu = Replace(qu, "#tfiltrod#", listbox3d.EditValue)
                qu = Replace(qu, "#tfiltroc#", listbox3c.EditValue)
                qu = Replace(qu, "#tfiltrob#", listbox3b.EditValue)
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)
                Dim v3 As String = listbox3.EditValue
                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3f.Enabled = True
                    listbox3f.EditValue = ""


                    ' The list is built with the "h" tag, and its caption below comes from the
                    ' nome_filtroh key, while the query keys use filtrof.
                    monta_list(listbox3f, qu, "", "h", "", tfiltrof)

                    tfiltrof.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtroh", "", False, False)

                    If CType(listbox3f.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltrof.Visible = True
                        listbox3f.Visible = True
                    Else
                        listbox3f.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves filter I's text to vtfiltroi, refreshes the status, then cascades to filter J before
    ''' rebuilding I's own list from the selections in A through F.
    ''' </summary>
    Sub verifica_filtro_i()

        If form1.emcarga = True Then Exit Sub

        vtfiltroi = listbox3i.Text

        monta_status()

        verifica_filtro_j()

        If vtem("filtroi") = True Then
            Dim qu As String = INIRead(form1.sPath, Module1.projeto, "query_filtroi", "", False, False)
            If Trim(qu) = "" Then qu = le("filtroi")

            If Trim(qu) <> "" AndAlso InStr(LCase(qu), "#tfiltro") > 0 Then

                qu = Replace(qu, "#tfiltrof#", listbox3f.EditValue)
                qu = Replace(qu, "#tfiltroe#", listbox3e.EditValue)
                qu = Replace(qu, "#tfiltrod#", listbox3d.EditValue)
                qu = Replace(qu, "#tfiltroc#", listbox3c.EditValue)
                qu = Replace(qu, "#tfiltrob#", listbox3b.EditValue)
                qu = Replace(qu, "#tfiltroa#", listbox3a.EditValue)
                Dim v3 As String = listbox3.EditValue
                qu = form1.repc(form1.repq(qu), "", Nothing, Nothing)

                If Trim(qu) <> "" Then
                    listbox3i.Enabled = True
                    listbox3i.EditValue = ""

                    monta_list(listbox3i, qu, "", "i", "", tfiltroi)

                    tfiltroi.Text = INIRead(form1.sPath, Module1.projeto, "nome_filtroi", "", False, False)

                    If CType(listbox3i.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltroi.Visible = True
                        listbox3i.Visible = True
                    Else
                        listbox3i.Enabled = False
                    End If
                End If
            End If
        End If

    End Sub

End Class
