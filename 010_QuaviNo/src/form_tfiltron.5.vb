' Sets the two date pickers from a preset choice and rebuilds a chain of dependent filter lists on
' the form. The preset handler derives a start and an end from the current date and clamps each
' end to its picker's limits before assigning it. Each verifica_filtro method takes a query from
' the INI key query_filtroX or, if that is blank, from a memo file read by le. It puts the current
' values of the earlier lists into the #tfiltroX# placeholders and refills its own list through
' monta_list. Every such method returns at once while form1.emcarga or emcancela is set, so the
' chain stays idle during loading or cancelling.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps the preset index to a range: 0 today, 1 yesterday, 2 the Sunday-to-Saturday week, 3
    ''' this month, 4 this year, 5 the last twelve whole months. The old pick1 value and the new
    ''' index are logged first. Any exception while building or assigning a date lands in the catch
    ''' and shows the calendar-limits message, and a picker that had not yet been assigned keeps its
    ''' value.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            grava_log("pick1-combobox1", pick1.Value, ComboBox1.SelectedIndex, "")
            Select Case ComboBox1.SelectedIndex
                Case 0
                    ' ToShortDateString drops the time of day, so both ends become midnight of
                    ' today once the text is converted back to a date.
                    pick1.Value = Now.ToShortDateString
                    pick2.Value = Now.ToShortDateString
                Case 1
                    pick1.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                    pick2.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                Case 2
                    Dim maxlim, dia As Integer, numdias
                    'semana corrente
                    ' get the very first date in the week containing today
                    dia = Microsoft.VisualBasic.Day(Now)
                    maxlim = 7
                    numdias = maxlim - Weekday(Now, FirstDayOfWeek.Sunday)
                    ' The offset reduces to 1 - Weekday, which counts back to Sunday. On a Monday
                    ' Weekday is 2, so the start is one day earlier, and on a Sunday it is 1, so
                    ' the start is today. Unlike cases 0 and 1, the start keeps the time of day of
                    ' Now.
                    pick1.Value = DateAdd(DateInterval.Day, maxlim - Weekday(Now, FirstDayOfWeek.Sunday) - maxlim + 1, Now)
                    Dim ff As Date
                    ' The end date is Now plus numdias days. On a Wednesday, numdias is 3, so
                    ' the end is that week's Saturday.
                    ff = DateAdd(DateInterval.Day, numdias, Now)
                    ' The end is clamped so the assignment stays within the picker's upper limit
                    ' when that week's Saturday lies beyond it.
                    If ff > pick2.MaxDate Then
                        ff = pick2.MaxDate
                    End If
                    pick2.Value = ff
                Case 3
                    'mes corrente
                    Dim fev As Integer
                    ' February gets 29 days whenever the year divides evenly by 4.
                    If Microsoft.VisualBasic.Year(Now) Mod 4 = 0 Then
                        fev = 29
                    Else
                        fev = 28
                    End If
                    ' Days per month, indexed by Month - 1. February takes its length from fev.
                    Dim dias() = {31, fev, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    Dim ini As String
                    Dim Final As String
                    ' The end is the month's last day. In April Month is 4 and dias(3) is 30, so
                    ' Final is April 30. DateSerial returns a Date that is stored as text in Final
                    ' and turned back with CDate for the comparisons below.
                    Final = DateSerial(Microsoft.VisualBasic.Year(Now), Microsoft.VisualBasic.Month(Now), dias(Microsoft.VisualBasic.Month(Now) - 1))
                    ini = DateSerial(Microsoft.VisualBasic.Year(Now), Microsoft.VisualBasic.Month(Now), "01")
                    ' Each end is clamped to its picker's limit before assignment, so a month that
                    ' reaches past a limit is narrowed to that limit.
                    If CDate(ini) < pick1.MinDate Then ini = pick1.MinDate
                    pick1.Value = FormatDateTime(CDate(ini), DateFormat.ShortDate)
                    If CDate(Final) > pick2.MaxDate Then Final = pick2.MaxDate
                    pick2.Value = FormatDateTime(CDate(Final), DateFormat.ShortDate)
                Case 4
                    Dim ini As String
                    Dim Final As String
                    ' Covers January 1 to December 31 of the current year with the same clamping
                    ' as the month case, but here pick2 is assigned before pick1.
                    Final = DateSerial(Microsoft.VisualBasic.Year(Now), "12", "31")
                    ini = DateSerial(Microsoft.VisualBasic.Year(Now), "01", "01")
                    If CDate(ini) < pick1.MinDate Then
                        ini = pick1.MinDate
                    End If
                    If CDate(Final) > pick2.MaxDate Then
                        Final = pick2.MaxDate
                    End If
                    pick2.Value = FormatDateTime(CDate(Final), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(ini), DateFormat.ShortDate)
                Case 5
                    'ano ultimos 12 meses
                    Dim fev As Integer
                    If Microsoft.VisualBasic.Year(Now) Mod 4 = 0 Then
                        fev = 29
                    Else
                        fev = 28
                    End If
                    Dim dias() = {31, fev, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    Dim ini As String
                    Dim Final As String
                    ' The end is the last day of the previous month. With Now in January, Final is
                    ' December 31 of the prior year, whose 31 days do not depend on fev. February
                    ' is the end month only when Now is in March of the same year, so the year fev
                    ' was computed for matches.
                    Final = Now.AddMonths(-1)
                    Final = DateSerial(Microsoft.VisualBasic.Year(Final), Microsoft.VisualBasic.Month(Final), dias(Microsoft.VisualBasic.Month(CDate(Final)) - 1))
                    ' Going back eleven months from that end and snapping to day 1 gives twelve
                    ' whole months. With Now in March, Final is the last day of February and ini
                    ' is March 1 of the previous year.
                    ini = CDate(Final).AddMonths(-11)
                    ini = DateSerial(Microsoft.VisualBasic.Year(ini), Microsoft.VisualBasic.Month(ini), "01")
                    If CDate(ini) < pick1.MinDate Then
                        ini = pick1.MinDate
                    End If
                    If CDate(Final) > pick2.MaxDate Then
                        Final = pick2.MaxDate
                    End If
                    pick2.Value = FormatDateTime(CDate(Final), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(ini), DateFormat.ShortDate)
            End Select
        Catch ex As Exception
            ' The message text goes through acha_idioma and is shown with projeto as the title,
            ' whichever step in the try failed.
            MessageBox.Show(Form.ActiveForm, acha_idioma("A data inicial e final nao podem exceder os limites do calendário!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds listbox3b from a query that can depend on the value chosen in listbox3a.
    ''' </summary>
    Public Sub verifica_filtro_b()
        If form1.emcarga Or emcancela Then Exit Sub
        If vtem("filtrob") Then
            Dim qrt As String
            ' The INI entry wins, and the memo read by le is used only when that entry is blank.
            ' Trim of Nothing gives an empty string, so a missing memo also stops at the next
            ' check.
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtrob", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtrob")
            If Trim(qrt) <> "" Then
                ' Only queries that contain a #tfiltro placeholder are run. This check ignores
                ' case, and so does the Replace below.
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    ' After substitution the text goes through form1.repq and then form1.repc, and
                    ' a blank result from them leaves the list untouched.
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3b.Enabled = True
                        ' The selection is cleared before refilling so a value from the previous
                        ' item set does not carry over.
                        listbox3b.EditValue = ""
                        monta_list(listbox3b, qrt, "", "b", "", tfiltrob)
                        tfiltrob.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtrob", "", False, False)
                        ' DataSource must implement IListSource for this cast, and the row count
                        ' decides whether label and list are shown. An empty result only disables
                        ' the list and does not hide it, so a list shown earlier stays visible but
                        ' disabled.
                        If CType(listbox3b.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltrob.Visible = True
                            listbox3b.Visible = True
                        Else
                            listbox3b.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as verifica_filtro_b, for listbox3c, with the values of listbox3b and listbox3a
    ''' available as placeholders.
    ''' </summary>
    Public Sub verifica_filtro_c()
        If form1.emcarga Or emcancela Then Exit Sub
        If vtem("filtroc") Then
            Dim qrt As String
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtroc", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtroc")
            If Trim(qrt) <> "" Then
                ' A query with no #tfiltro placeholder is not reloaded here, so a list that does
                ' not depend on earlier choices keeps its items.
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    qrt = Replace(qrt, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3c.Enabled = True
                        listbox3c.EditValue = ""
                        monta_list(listbox3c, qrt, "", "c", "", tfiltroc)
                        tfiltroc.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtroc", "", False, False)
                        If CType(listbox3c.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltroc.Visible = True
                            listbox3c.Visible = True
                        Else
                            listbox3c.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps for listbox3d, with c, b and a as placeholders.
    ''' </summary>
    Public Sub verifica_filtro_d()
        If form1.emcarga Or emcancela Then Exit Sub
        If vtem("filtrod") Then
            Dim qrt As String
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtrod", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtrod")
            If Trim(qrt) <> "" Then
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    ' The placeholders differ from one another, so the order of these replacements
                    ' does not change the result. A count of -1 replaces every occurrence, and
                    ' CompareMethod.Text ignores case.
                    qrt = Replace(qrt, "#tfiltroc#", listbox3c.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    Dim filtrodvl As String = listbox3.EditValue
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3d.Enabled = True
                        listbox3d.EditValue = ""
                        monta_list(listbox3d, qrt, "", "d", "", tfiltrod)
                        tfiltrod.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtrod", "", False, False)
                        If CType(listbox3d.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltrod.Visible = True
                            listbox3d.Visible = True
                        Else
                            listbox3d.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the memo file for the given filter key as one line, read from
    ''' pastaprojeto\TXTs\projeto\projeto_fil.memo.
    ''' </summary>
    Function le(fil As String) As String


        Dim file As String = pastaprojeto & "\TXTs\" & projeto

        Dim texto As String
        Dim arquivoQ As String
        arquivoQ = file & "\" & projeto & "_" & fil & ".memo"
        Try
            ' When the memo is not in the project subfolder, the folder is created and a memo of
            ' the same name lying directly in TXTs is moved into it, so the read below finds it at
            ' arquivoQ. Any IO failure in this step is ignored and reading continues.
            If IO.File.Exists(arquivoQ) = False Then
                If IO.Directory.Exists(file) = False Then
                    Call IO.Directory.CreateDirectory(file)
                End If
                If IO.File.Exists(pastaprojeto & "\TXTs\" & projeto & "_" & fil & ".memo") = True Then 'passa memos 
                    IO.File.Move(pastaprojeto & "\TXTs\" & projeto & "_" & fil & ".memo", pastaprojeto & "\TXTs\" & projeto & "\" & projeto & "_" & fil & ".memo") 'renomeia corrigindo o caminho
                End If
            End If
        Catch ex As Exception
        End Try

        ' This empty value is overwritten at the end with texto, which stays Nothing when the file
        ' is missing or has no lines. Callers pass the result through Trim, which treats Nothing
        ' as empty.
        le = ""

        If IO.File.Exists(arquivoQ) Then

            Dim reader As New IO.StreamReader(arquivoQ)

            ' Lines are joined with one space so a multi-line query becomes one line: 'SELECT a'
            ' and 'FROM t' give 'SELECT a FROM t'. The texto check keeps a leading blank line from
            ' adding a space at the start.
            While reader.Peek() <> -1
                If texto <> "" Then
                    texto = texto + " "
                End If
                texto = texto + reader.ReadLine()
            End While

            reader.Close()
        End If
        le = texto

    End Function
    ''' <summary>
    ''' Same steps for listbox3e, with d, c, b and a as placeholders.
    ''' </summary>
    Public Sub verifica_filtro_e()
        If form1.emcarga Or emcancela Then Exit Sub
        If vtem("filtroe") Then
            Dim qrt As String
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtroe", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtroe")
            If Trim(qrt) <> "" Then
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    qrt = Replace(qrt, "#tfiltrod#", listbox3d.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroc#", listbox3c.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    Dim filtrodvl As String = listbox3.EditValue
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3e.Enabled = True
                        listbox3e.EditValue = ""
                        monta_list(listbox3e, qrt, "", "e", "", tfiltroe)
                        tfiltroe.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtroe", "", False, False)
                        If CType(listbox3e.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltroe.Visible = True
                            listbox3e.Visible = True
                        Else
                            listbox3e.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the b to e methods, this one acts before the vtem check. It copies listbox3f.Text
    ''' into vtfiltrof, refreshes the status and runs the i and j filters, so these steps happen
    ''' even when filtrof is not configured.
    ''' </summary>
    Public Sub verifica_filtro_f()
        If form1.emcarga Or emcancela Then Exit Sub
        vtfiltrof = listbox3f.Text
        monta_status()
        ' verifica_filtro_i itself calls verifica_filtro_j, so j runs twice each time this method
        ' gets past the opening check.
        verifica_filtro_i()
        verifica_filtro_j()
        If vtem("filtrof") Then
            Dim qrt As String
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtrof", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtrof")
            If Trim(qrt) <> "" Then
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    qrt = Replace(qrt, "#tfiltroe#", listbox3e.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrod#", listbox3d.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroc#", listbox3c.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    Dim filtrodvl As String = listbox3.EditValue
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3f.Enabled = True
                        ' vtfiltrof was taken before this clear, so it keeps the text that was
                        ' chosen before the list was refilled.
                        listbox3f.EditValue = ""
                        monta_list(listbox3f, qrt, "", "h", "", tfiltrof)
                        tfiltrof.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtroh", "", False, False)
                        If CType(listbox3f.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltrof.Visible = True
                            listbox3f.Visible = True
                        Else
                            listbox3f.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records listbox3i.Text in vtfiltroi, refreshes the status and runs verifica_filtro_j before
    ''' rebuilding listbox3i. Its query can take f, e, d, c, b and a as placeholders.
    ''' </summary>
    Public Sub verifica_filtro_i()
        If form1.emcarga Or emcancela Then Exit Sub
        vtfiltroi = listbox3i.Text
        monta_status()
        verifica_filtro_j()
        If vtem("filtroi") Then
            Dim qrt As String
            qrt = INI.INIRead(Module1.sPath, Module1.projeto, "query_filtroi", "", False, False)
            If Trim(qrt) = "" Then qrt = le("filtroi")
            If Trim(qrt) <> "" Then
                If InStr(LCase(qrt), "#tfiltro") > 0 Then
                    qrt = Replace(qrt, "#tfiltrof#", listbox3f.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroe#", listbox3e.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrod#", listbox3d.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroc#", listbox3c.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    qrt = Replace(qrt, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)
                    Dim filtrodvl As String = listbox3.EditValue
                    qrt = form1.repc(form1.repq(qrt), "", Nothing, Nothing)
                    If Trim(qrt) <> "" Then
                        listbox3i.Enabled = True
                        ' vtfiltroi was read before this clear, so the saved text remains after
                        ' the rebuild even though the list no longer shows a selection.
                        listbox3i.EditValue = ""
                        monta_list(listbox3i, qrt, "", "i", "", tfiltroi)
                        tfiltroi.Text = INI.INIRead(Module1.sPath, Module1.projeto, "nome_filtroi", "", False, False)
                        If CType(listbox3i.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltroi.Visible = True
                            listbox3i.Visible = True
                        Else
                            listbox3i.Enabled = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
