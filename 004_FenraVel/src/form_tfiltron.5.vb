Imports DevExpress.XtraEditors.Controls

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CONTROLE"


    ''' <summary>
    ''' Fills the pick1 (start) and pick2 (end) date editors with a preset range chosen by
    ''' ComboBox1's index. Dates come from Now, so the range follows the clock at the moment of
    ''' selection. Indexes outside 0 to 5, including -1 when nothing is selected, leave both editors
    ''' unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try

            Dim valor As Integer
            valor = ComboBox1.SelectedIndex
            Select Case valor
                Case 0
                    ' Index 0: today as both start and end.
                    pick1.EditValue = Now.ToShortDateString
                    pick2.EditValue = Now.ToShortDateString
                Case 1
                    ' Index 1: yesterday as both start and end.
                    pick1.EditValue = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                    pick2.EditValue = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                Case 2
                    ' Index 2: the current week from Sunday to Saturday. Weekday(Now, vbSunday)
                    ' gives 1 for Sunday through 7 for Saturday, so on a Wednesday (4) x = 3.
                    ' These editors get full DateTime values with the time of day, not short date
                    ' strings as in the other cases.
                    Dim wd As Integer = 7
                    Dim d As Integer = DateAndTime.Day(Now)
                    Dim x = wd - Weekday(Now, vbSunday)
                    ' The offset simplifies to 1 - Weekday. On a Wednesday that is -2, two days
                    ' back, which is a Monday. On a Sunday it is 0.
                    pick1.EditValue = DateAdd(DateInterval.Day, wd - Weekday(Now, vbSunday) - wd + 1, Now)
                    pick2.EditValue = DateAdd(DateInterval.Day, x, Now)
                Case 3
                    ' Index 3: the current calendar month, from day 1 to the month's last day.
                    Dim fev As Integer
                    Dim maior As String
                    ' Verifique se o ano é bissexto.
                    If Year(Now) Mod 4 = 0 Then
                        fev = 29
                    Else
                        fev = 28
                    End If
                    ' Holds the days in each month, with February set to 29 whenever the year
                    ' divides by 4.
                    Dim arrMeses() = {31, fev, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    ' Month(Now) - 1 turns the 1-based month into the 0-based array index. For
                    ' month 4 it picks arrMeses(3) = 30, so the end is day 30.
                    maior = DateSerial(Year(Now), Month(Now), arrMeses(Month(Now) - 1))
                    pick2.EditValue = FormatDateTime(maior, DateFormat.ShortDate)
                    Dim menor As String = DateSerial(Year(Now), Month(Now), "01")
                    pick1.EditValue = FormatDateTime(menor, DateFormat.ShortDate)
                Case 4
                    ' Index 4: the whole current year, from day 1 of month 1 to day 31 of month
                    ' 12.
                    Dim maior As String = DateSerial(Year(Now), "12", "31")
                    Dim menor As String = DateSerial(Year(Now), "01", "01")
                    pick2.EditValue = FormatDateTime(maior, DateFormat.ShortDate)
                    pick1.EditValue = FormatDateTime(menor, DateFormat.ShortDate)
                Case 5
                    ' Index 5: the last twelve complete months, ending on the last day of the
                    ' previous month.
                    Dim fev As Integer
                    ' Verifique se o ano é bissexto.
                    If Year(Now) Mod 4 = 0 Then
                        fev = 29
                    Else
                        fev = 28
                    End If
                    Dim arrMeses() = {31, fev, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    ' Moves one month back from today. The DateSerial call below then snaps that
                    ' month to its last day. When the current month is 3, Result becomes the last
                    ' day of month 2, and the February length uses the leap rule above for that
                    ' year.
                    Dim Result As String = Now.AddMonths(-1)
                    Result = DateSerial(Year(Result), Month(Result), arrMeses(Month(Result) - 1))
                    ' Going 11 months back from the end month and snapping to day 1 covers twelve
                    ' whole months. With an end in month 2, the start is day 1 of month 3 of the
                    ' previous year.
                    Dim menor2 As String = CDate(Result).AddMonths(-11)
                    menor2 = DateSerial(Year(menor2), Month(menor2), "01")
                    pick2.EditValue = FormatDateTime(Result, DateFormat.ShortDate)
                    pick1.EditValue = FormatDateTime(menor2, DateFormat.ShortDate)
            End Select

        Catch ex As Exception
            ' Any failure in the date arithmetic or conversions lands here. It shows the localized
            ' calendar-limit message over the active form.
            MessageBox.Show(Form.ActiveForm, acha_idioma("A data inicial e final nao podem exceder os limites do calendário!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
#End Region


    ''' <summary>
    ''' Rebuilds the second cascading filter list (listbox3b) from a query that depends on the value
    ''' chosen in listbox3a.
    ''' </summary>
    Public Sub verifica_filtro_b()
        ' Does nothing while the form is loading or a cancel is in progress, so lists are not
        ' rebuilt mid-operation.
        If nform.emcarga Or emcancela Then Exit Sub
        If Not vtem("filtrob") Then Exit Sub
        ' The query text comes first from the query_filtrob key in the project's INI section. If
        ' that is blank, it comes from the filter's memo file read by le.
        Dim t As String = INIRead(sPath, projeto, "query_filtrob", "", False, False)
        If Trim(t) = "" Then
            t = le("filtrob")
        End If
        If Trim(t) = "" Then Exit Sub
        ' Only queries containing a #tfiltro placeholder are rebuilt here, matched
        ' case-insensitively through LCase. Queries with no dependency on earlier filters are left
        ' as they were.
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub

        ' CompareMethod.Text makes the placeholder match case-insensitive. -1 replaces every
        ' occurrence.
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)

        ' The text goes through nform.repq and then nform.repc before use. If the result is blank,
        ' the list is left untouched.
        t = nform.repc(nform.repq(t), "", Nothing, Nothing)

        If Trim(t) = "" Then Exit Sub
        listbox3b.Enabled = True

        ' Clears the current selection before monta_list repopulates the list, so no stale value
        ' from the old data stays selected.
        listbox3b.EditValue = ""


        monta_list(listbox3b, t, "", "b", "", tfiltrob)


        tfiltrob.Text = INIRead(sPath, projeto, "nome_filtrob", "", False, False)
        ' When the new data source has rows, the label and list are shown. With no rows the list
        ' is only disabled, and its visibility stays as it was.
        If listbox3b.Properties.DataSource.GetList.Count > 0 Then
            tfiltrob.Visible = True
            listbox3b.Visible = True
        Else
            listbox3b.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Same cascade step for listbox3c. It substitutes the values of lists a and b.
    ''' </summary>
    Public Sub verifica_filtro_c()
        If nform.emcarga Or emcancela Then Exit Sub

        If Not vtem("filtroc") Then Exit Sub

        Dim t As String = INIRead(sPath, projeto, "query_filtroc", "", False, False)
        If Trim(t) = "" Then
            t = le("filtroc")
        End If
        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub


        ' Placeholders are replaced from the nearest earlier list back to the first one.
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)

        t = nform.repc(nform.repq(t), "", Nothing, Nothing)

        If Trim(t) = "" Then Exit Sub
        listbox3c.Enabled = True

        listbox3c.EditValue = ""


        monta_list(listbox3c, t, "", "c", "", tfiltroc)


        tfiltroc.Text = INIRead(sPath, projeto, "nome_filtroc", "", False, False)
        If listbox3c.Properties.DataSource.GetList.Count > 0 Then
            tfiltroc.Visible = True
            listbox3c.Visible = True
        Else
            listbox3c.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Same cascade step for listbox3d. It substitutes the values of lists a through c.
    ''' </summary>
    Public Sub verifica_filtro_d()
        If nform.emcarga Or emcancela Then Exit Sub
        If Not vtem("filtrod") Then Exit Sub

        Dim t As String = INIRead(sPath, projeto, "query_filtrod", "", False, False)
        If Trim(t) = "" Then
            t = le("filtrod")
        End If

        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub


        t = Replace(t, "#tfiltroc#", CStr(listbox3c.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)


        Dim texto As String = CStr(listbox3.EditValue)


        t = nform.repc(nform.repq(t), "", Nothing, Nothing)


        If Trim(t) = "" Then Exit Sub
        listbox3d.Enabled = True

        listbox3d.EditValue = ""


        monta_list(listbox3d, t, "", "d", "", tfiltrod)



        tfiltrod.Text = INIRead(sPath, projeto, "nome_filtrod", "", False, False)

        If listbox3d.Properties.DataSource.GetList.Count > 0 Then
            tfiltrod.Visible = True
            listbox3d.Visible = True
        Else
            listbox3d.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Returns the query text stored in the memo file named after the project and the given filter
    ''' key.
    ''' </summary>
    Function le(ByVal fil As String) As String
        Dim texto As String
        Dim memotmp As String
        ' The memo lives in a per-project subfolder under TXTs.
        Dim pastaprojetotmp As String = pastaprojeto & "\TXTs\" & projeto
        memotmp = pastaprojetotmp & "\" & projeto & "_" & fil & ".memo"

        Try
            ' If the memo is not yet in the subfolder, the subfolder is created. A memo with the
            ' same name found directly under TXTs is moved into it. Any IO error here is
            ' swallowed, and reading then proceeds with whatever exists.
            If Not System.IO.File.Exists(memotmp) Then
                If Not System.IO.Directory.Exists(pastaprojetotmp) Then
                    System.IO.Directory.CreateDirectory(pastaprojetotmp)
                End If
                If System.IO.File.Exists(pastaprojeto & "\TXTs\" & projeto & "_" & fil & ".memo") Then
                    System.IO.File.Move(pastaprojeto & "\TXTs\" & projeto & "_" & fil & ".memo", pastaprojeto & "\TXTs\" & projeto & "\" & projeto & "_" & fil & ".memo")
                End If
            End If
        Catch ex As Exception
        End Try


        ' Joins all lines with single spaces, so a multi-line query becomes one line.
        If System.IO.File.Exists(memotmp) Then
            Dim objReader As New System.IO.StreamReader(memotmp)
            Do While objReader.Peek() <> -1
                If texto <> "" Then
                    texto = texto & " "
                End If
                texto = texto & objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ' When the file is missing, texto was never assigned and Nothing is returned. The callers'
        ' Trim(t) = "" checks treat that as empty.
        Return texto
    End Function
    ''' <summary>
    ''' Same cascade step for listbox3e. It substitutes the values of lists a through d.
    ''' </summary>
    Public Sub verifica_filtro_e()
        If nform.emcarga Or emcancela Then Exit Sub
        If Not vtem("filtroe") Then Exit Sub

        Dim t As String = INIRead(sPath, projeto, "query_filtroe", "", False, False)

        If Trim(t) = "" Then
            t = le("filtroe")
        End If


        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub


        t = Replace(t, "#tfiltrod#", CStr(listbox3d.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroc#", CStr(listbox3c.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)
        Dim texto As String = CStr(listbox3.EditValue)
        t = nform.repc(nform.repq(t), "", Nothing, Nothing)
        If Trim(t) = "" Then Exit Sub
        listbox3e.Enabled = True

        listbox3e.EditValue = ""


        monta_list(listbox3e, t, "", "e", "", tfiltroe)



        tfiltroe.Text = INIRead(sPath, projeto, "nome_filtroe", "", False, False)


        If listbox3e.Properties.DataSource.GetList.Count > 0 Then
            tfiltroe.Visible = True
            listbox3e.Visible = True
        Else
            listbox3e.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Cascade step for listbox3f. It also drives the lists that depend on it.
    ''' </summary>
    Public Sub verifica_filtro_f()
        If nform.emcarga Or emcancela Then Exit Sub
        ' Records the current text of listbox3f and refreshes the status display. It then rebuilds
        ' lists i and j before this list's own query is checked. That part runs even when filtrof
        ' is not configured, and i and j see the value listbox3f holds on entry.
        vtfiltrof = listbox3f.Text
        monta_status()
        verifica_filtro_i()
        verifica_filtro_j()
        If Not vtem("filtrof") Then Exit Sub

        Dim t As String = INIRead(sPath, projeto, "query_filtrof", "", False, False)
        If Trim(t) = "" Then
            t = le("filtrof")
        End If
        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub

        ' Substitutes the values of lists a through e.
        t = Replace(t, "#tfiltroe#", CStr(listbox3e.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrod#", CStr(listbox3d.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroc#", CStr(listbox3c.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)
        Dim texto As String = CStr(listbox3.EditValue)
        t = nform.repc(nform.repq(t), "", Nothing, Nothing)
        If Trim(t) = "" Then Exit Sub
        listbox3f.Enabled = True

        listbox3f.EditValue = ""


        monta_list(listbox3f, t, "", "h", "", tfiltrof)


        tfiltrof.Text = INIRead(sPath, projeto, "nome_filtroh", "", False, False)

        If listbox3f.Properties.DataSource.GetList.Count > 0 Then
            tfiltrof.Visible = True
            listbox3f.Visible = True
        Else
            listbox3f.Enabled = False

        End If


    End Sub
    ''' <summary>
    ''' Cascade step for listbox3i. It records its text, refreshes the status, and rebuilds list j
    ''' before its own query is handled.
    ''' </summary>
    Public Sub verifica_filtro_i()
        If nform.emcarga Or emcancela Then Exit Sub
        vtfiltroi = listbox3i.Text
        monta_status()

        verifica_filtro_j()
        If Not vtem("filtroi") Then Exit Sub


        Dim t As String = INIRead(sPath, projeto, "query_filtroi", "", False, False)
        If Trim(t) = "" Then
            t = le("filtroi")
        End If
        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub

        ' Substitutes the values of lists f back to a.
        t = Replace(t, "#tfiltrof#", CStr(listbox3f.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroe#", CStr(listbox3e.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrod#", CStr(listbox3d.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroc#", CStr(listbox3c.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)
        Dim texto As String = CStr(listbox3.EditValue)
        t = nform.repc(nform.repq(t), "", Nothing, Nothing)

        If Trim(t) = "" Then Exit Sub
        listbox3i.Enabled = True

        listbox3i.EditValue = ""


        monta_list(listbox3i, t, "", "i", "", tfiltroi)


        tfiltroi.Text = INIRead(sPath, projeto, "nome_filtroi", "", False, False)

        If listbox3i.Properties.DataSource.GetList.Count > 0 Then
            tfiltroi.Visible = True
            listbox3i.Visible = True
        Else
            listbox3i.Enabled = False

        End If


    End Sub
    ''' <summary>
    ''' Last cascade step, for listbox3j. It is called from both verifica_filtro_f and
    ''' verifica_filtro_i.
    ''' </summary>
    Public Sub verifica_filtro_j()
        If nform.emcarga Or emcancela Then Exit Sub
        If Not vtem("filtroj") Then Exit Sub

        Dim t As String = INIRead(sPath, projeto, "query_filtroj", "", False, False)
        If Trim(t) = "" Then
            t = le("filtroj")
        End If
        If Trim(t) = "" Then Exit Sub
        If InStr(LCase(t), "#tfiltro") <= 0 Then Exit Sub


        ' Substitutes i and then e back to a. No #tfiltrof# replacement is made here.
        t = Replace(t, "#tfiltroi#", CStr(listbox3i.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroe#", CStr(listbox3e.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrod#", CStr(listbox3d.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroc#", CStr(listbox3c.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltrob#", CStr(listbox3b.EditValue), 1, -1, CompareMethod.Text)
        t = Replace(t, "#tfiltroa#", CStr(listbox3a.EditValue), 1, -1, CompareMethod.Text)
        Dim texto As String = CStr(listbox3.EditValue)
        t = nform.repc(nform.repq(t), "", Nothing, Nothing)
        If Trim(t) = "" Then Exit Sub
        listbox3j.Enabled = True

        listbox3j.EditValue = ""


        ' Repopulates listbox3j with tag "j". The label below is read from nome_filtroj.
        monta_list(listbox3j, t, "", "j", "", tfiltroj)


        tfiltroj.Text = INIRead(sPath, projeto, "nome_filtroj", "", False, False)

        If listbox3j.Properties.DataSource.GetList.Count > 0 Then
            tfiltroj.Visible = True
            listbox3j.Visible = True
        Else
            listbox3j.Enabled = False

        End If


    End Sub

End Class
