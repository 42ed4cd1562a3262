Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports Microsoft.Win32
Imports System.IO
Imports Devart.Data.Universal
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Logs the choice, then turns the selected preset into a start date in pick1 and an end date
    ''' in pick2. Where a case checks the picker limits, it moves an out-of-range date to the
    ''' nearest limit before assigning it. Any exception in any case lands in the Catch and shows
    ''' one translated error message.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' pick1.Value is read before the Select runs, so the log holds the start date from
            ' before the change together with the new preset index.
            form1.grava_log("pick1-combobox1", pick1.Value, ComboBox1.SelectedIndex, "")

            Select Case ComboBox1.SelectedIndex ' Case operador
                Case 0
                    ' Preset 0 is today. ToShortDateString is converted back to a Date on
                    ' assignment, so the time of day is dropped. Preset 1 below does the same for
                    ' yesterday.
                    pick1.Value = Now.ToShortDateString
                    pick2.Value = Now.ToShortDateString
                Case 1
                    pick1.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                    pick2.Value = DateAdd(DateInterval.Day, -1, Now).ToShortDateString
                Case 2

                    ' Preset 2 is the current week from Sunday to Saturday, with Sunday as weekday
                    ' 1. On a Wednesday, Weekday gives 4, so label2_Text = 7 - 4 = 3.
                    Dim label3_Text As Integer = 7
                    Dim diaHoje As Integer = Microsoft.VisualBasic.Day(Now)
                    Dim label2_Text As Object = label3_Text - Weekday(Now, FirstDayOfWeek.Sunday)

                    ' The start offset is (3 - 7) + 1 = -3 days, which lands on Sunday. Because
                    ' DateAdd works on Now, the time of day is kept.
                    pick1.Value = DateAdd(DateInterval.Day, ((label3_Text - Weekday(Now, FirstDayOfWeek.Sunday)) - (label3_Text)) + 1, Now)
                    ' Adding label2_Text days reaches Saturday; on a Wednesday that is Now + 3.
                    Dim t As DateTime = DateAdd(DateInterval.Day, label2_Text, Now)
                    ' Only the end date is capped here, at pick2.MaxDate, before it is assigned.
                    If t > pick2.MaxDate Then t = pick2.MaxDate
                    pick2.Value = t
                Case 3
                    ' Preset 3 is the current month. antesq is the length of February: 29 when the
                    ' year divides by 4, otherwise 28.
                    Dim antesq As Integer
                    ' ira que 29, se não 28                    
                    If DateAndTime.Year(Now) Mod 4 = 0 Then
                        antesq = 29
                    Else
                        antesq = 28
                    End If
                    ' Month lengths, indexed by month - 1. In April, i(3) = 30.
                    Dim i As Object() = {31, antesq, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    ' DateSerial builds the last day of the current month. It is held as a String
                    ' and turned back into a date with CDate before it is compared or formatted.
                    Dim ultimaData As String = DateSerial(DateAndTime.Year(Now), DateAndTime.Month(Now), CInt(i(DateAndTime.Month(Now) - 1))) 'última data
                    Dim primeiraData As String = DateSerial(DateAndTime.Year(Now), DateAndTime.Month(Now), CInt("01")) 'primeira dia do mes
                    ' The start date is raised to pick1.MinDate and the end date is lowered to
                    ' pick2.MaxDate before they are assigned.
                    If CDate(primeiraData) < pick1.MinDate Then primeiraData = pick1.MinDate
                    pick1.Value = FormatDateTime(CDate(primeiraData), DateFormat.ShortDate)
                    If CDate(ultimaData) > pick2.MaxDate Then ultimaData = pick2.MaxDate
                    pick2.Value = FormatDateTime(CDate(ultimaData), DateFormat.ShortDate)

                ' Preset 4 is the whole calendar year, 1 January to 31 December, clamped to the
                ' picker limits the same way as the month preset.
                Case 4
                    ' Current year
                    Dim ultimaData As String = DateSerial(DateAndTime.Year(Now), CInt("12"), CInt("31")) 'ultima data
                    Dim primeiraData As String = DateSerial(DateAndTime.Year(Now), CInt("01"), CInt("01")) ' primeira data
                    If CDate(primeiraData) < pick1.MinDate Then primeiraData = pick1.MinDate
                    If CDate(ultimaData) > pick2.MaxDate Then ultimaData = pick2.MaxDate

                    pick2.Value = FormatDateTime(CDate(ultimaData), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(primeiraData), DateFormat.ShortDate)

                ' Preset 5 covers twelve whole months that end with the previous month.
                Case 5

                    ' Last 12 months
                    ' ira que 29, se não 28
                    Dim antesq As Integer
                    If DateAndTime.Year(Now) Mod 4 = 0 Then
                        antesq = 29
                    Else
                        antesq = 28
                    End If
                    Dim i As Object() = {31, antesq, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                    ' Stepping back one month from Now, then taking that month's last day from the
                    ' table, gives the end of the range. In March 2024 the previous month is
                    ' February, i(1) = 29, so the end date is 29 Feb 2024.
                    Dim ultimaData As String = Now.AddMonths(-1)
                    ultimaData = DateSerial(DateAndTime.Year(CDate(ultimaData)), DateAndTime.Month(CDate(ultimaData)), CInt(i(DateAndTime.Month(CDate(ultimaData)) - 1))) 'ultima data do mes anterior
                    ' Going back 11 months from the end date and moving to day 1 gives the start.
                    ' From 29 Feb 2024 that is 29 Mar 2023, then 1 Mar 2023, so the range is March
                    ' 2023 to February 2024.
                    Dim primeiraData As String = CDate(ultimaData).AddMonths(-11)
                    primeiraData = DateSerial(DateAndTime.Year(CDate(primeiraData)), DateAndTime.Month(CDate(primeiraData)), CInt("01")) ' primeiro dia, 11 meses antes
                    If CDate(primeiraData) < pick1.MinDate Then primeiraData = pick1.MinDate
                    If CDate(ultimaData) > pick2.MaxDate Then ultimaData = pick2.MaxDate
                    pick2.Value = FormatDateTime(CDate(ultimaData), DateFormat.ShortDate)
                    pick1.Value = FormatDateTime(CDate(primeiraData), DateFormat.ShortDate)
            End Select

        Catch ex As Exception
            ' The message text goes through acha_idioma, and projeto is used as the dialog
            ' caption.
            MessageBox.Show(Form.ActiveForm, acha_idioma("A data inicial e final nao podem exceder os limites do calendário!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the second cascading filter list. It acts only when form1.emcarga is False and
    ''' vtem("filtrob") is True. The query comes from the INI key query_filtrob in section projeto,
    ''' and the memo file read by le is used when that key is blank.
    ''' </summary>
    Sub verifica_filtro_b()

        Dim texto As String
        ' checa se existe filtro b
        If form1.emcarga = False Then
            If vtem("filtrob") = True Then
                texto = INIRead(spath, projeto, "query_filtrob", "", False, False)

                If Trim(texto) = "" Then
                    texto = le("filtrob")
                End If

                If Trim(texto) <> "" Then
                    'checa se o texto depende de outro filtro
                    If InStr(LCase(texto), "#tfiltro") > 0 Then
                        ' The placeholder takes the current value of filter a, so filter a must be
                        ' filled first.
                        texto = Replace(texto, "#tfiltroa#", listbox3a.EditValue)
                        Dim listboxw As String = listbox3.EditValue
                        ' The query is rewritten by form1.repq and then form1.repc. If the result
                        ' is empty, nothing happens to the list.
                        texto = form1.repc(form1.repq(texto), "")
                        If Trim(texto) <> "" Then
                            listbox3b.Enabled = True
                            ' The old selection is cleared before monta_list refills the list, so
                            ' no value from the previous query survives.
                            listbox3b.EditValue = ""
                            monta_list(listbox3b, texto, "", "b", "", tfiltrob)
                            tfiltrob.Text = INIRead(spath, projeto, "nome_filtrob", "", False, False)
                            ' The data source must implement IListSource. With at least one row,
                            ' the caption and list are shown; with none, the list is disabled and
                            ' its visibility is left as it was.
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
        End If
    End Sub
    ''' <summary>
    ''' Same flow as filter b, for filter c. The query can also use "#tfiltrob#", so filters a and b
    ''' must already be filled.
    ''' </summary>
    Sub verifica_filtro_c()

        Dim texto As String
        ' checa se existe filtro c
        If form1.emcarga = False Then
            If vtem("filtroc") = True Then
                texto = INIRead(spath, projeto, "query_filtroc", "", False, False)

                If Trim(texto) = "" Then
                    texto = le("filtroc")
                End If

                If Trim(texto) <> "" Then
                    'checa se o texto depende de outro filtro
                    If InStr(LCase(texto), "#tfiltro") > 0 Then
                        ' Each earlier filter's current selection is substituted, starting with
                        ' the nearest one.
                        texto = Replace(texto, "#tfiltrob#", listbox3b.EditValue)
                        texto = Replace(texto, "#tfiltroa#", listbox3a.EditValue)
                        Dim listboxw As String = listbox3.EditValue
                        texto = form1.repc(form1.repq(texto), "")
                        If Trim(texto) <> "" Then
                            listbox3c.Enabled = True
                            listbox3c.EditValue = ""
                            monta_list(listbox3c, texto, "", "c", "", tfiltrob)
                            tfiltroc.Text = INIRead(spath, projeto, "nome_filtroc", "", False, False)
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
        End If
    End Sub
    ''' <summary>
    ''' Same flow for filter d. The query may refer to the values of filters a to c.
    ''' </summary>
    Sub verifica_filtro_d()

        Dim texto As String
        ' checa se existe filtro d
        If form1.emcarga = False Then
            If vtem("filtrod") = True Then
                texto = INIRead(spath, projeto, "query_filtrod", "", False, False)

                If Trim(texto) = "" Then
                    texto = le("filtrod")
                End If

                If Trim(texto) <> "" Then
                    'checa se o texto depende de outro filtro
                    If InStr(LCase(texto), "#tfiltro") > 0 Then
                        texto = Replace(texto, "#tfiltroc#", listbox3c.EditValue)
                        texto = Replace(texto, "#tfiltrob#", listbox3b.EditValue)
                        texto = Replace(texto, "#tfiltroa#", listbox3a.EditValue)
                        Dim listboxw As String = listbox3.EditValue
                        texto = form1.repc(form1.repq(texto), "")
                        If Trim(texto) <> "" Then
                            listbox3d.Enabled = True
                            listbox3d.EditValue = ""
                            monta_list(listbox3d, texto, "", "d", "", tfiltrob)
                            tfiltrod.Text = INIRead(spath, projeto, "nome_filtrod", "", False, False)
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
        End If
    End Sub
    ''' <summary>
    ''' Returns the memo file pastaprojeto\TXTs\projeto\projeto_fil.memo as a single string. If that
    ''' file is missing, the per-project folder is created. Any file with the same name directly
    ''' under TXTs is then moved into that folder.
    ''' </summary>
    Function le(fil As String) As String
        Dim ss As String

        Dim PastaMae As String = pastaprojeto + "\TXTs\" + projeto
        Dim Arquivo As String = PastaMae + "\" + projeto + "_" + fil + ".memo"
        ' Any failure while creating the folder or moving the file is ignored, and the read below
        ' still runs.
        Try
            If Not System.IO.File.Exists(Arquivo) Then
                If Not System.IO.Directory.Exists(PastaMae) Then
                    System.IO.Directory.CreateDirectory(PastaMae)
                End If

                'abaixo verifica se existe.Se sim, move para o novo local
                If System.IO.File.Exists(pastaprojeto + "\TXTs\" + projeto + "_" + fil + ".memo") Then
                    System.IO.File.Move(pastaprojeto + "\TXTs\" + projeto + "_" + fil + ".memo", pastaprojeto + "\TXTs\" + projeto + "\" + projeto + "_" + fil + ".memo")
                End If
            End If
        Catch ex As Exception

        End Try


        ' When the file is absent, ss is never assigned and Nothing is returned. The callers' Trim
        ' turns that into "", so they treat it as no query.
        If System.IO.File.Exists(Arquivo) Then
            Dim reader As New StreamReader(Arquivo)
            While reader.Peek() <> -1
                ' Each line is padded with spaces, so line breaks become spaces. Lines "SELECT a"
                ' and "FROM t" become " SELECT a  FROM t ", one line of query text.
                ss = ss & " " & reader.ReadLine & " "
            End While
            ' The reader is closed only after the loop ends. If ReadLine throws, the file stays
            ' open.
            reader.Close()
        End If
        Return ss

    End Function
    ''' <summary>
    ''' Same flow for filter e. The query may refer to the values of filters a to d, and the caption
    ''' comes from nome_filtroe.
    ''' </summary>
    Sub verifica_filtro_e()

        Dim texto As String
        ' checa se existe filtro e
        If form1.emcarga = False Then
            If vtem("filtroe") = True Then
                texto = INIRead(spath, projeto, "query_filtroe", "", False, False)

                If Trim(texto) = "" Then
                    texto = le("filtroe")
                End If

                If Trim(texto) <> "" Then
                    'checa se o texto depende de outro filtro
                    If InStr(LCase(texto), "#tfiltro") > 0 Then
                        texto = Replace(texto, "#tfiltrod#", listbox3d.EditValue)
                        texto = Replace(texto, "#tfiltroc#", listbox3c.EditValue)
                        texto = Replace(texto, "#tfiltrob#", listbox3b.EditValue)
                        texto = Replace(texto, "#tfiltroa#", listbox3a.EditValue)
                        Dim listboxw As String = listbox3.EditValue
                        texto = form1.repc(form1.repq(texto), "")
                        If Trim(texto) <> "" Then
                            listbox3e.Enabled = True
                            listbox3e.EditValue = ""
                            monta_list(listbox3e, texto, "", "e", "", tfiltroe)
                            tfiltroe.Text = INIRead(spath, projeto, "nome_filtroe", "", False, False)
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
        End If
    End Sub
    ''' <summary>
    ''' Same flow for filter f, substituting the values of filters a to e. Here monta_list gets the
    ''' letter "h", and the caption is read from the key nome_filtroh.
    ''' </summary>
    Sub verifica_filtro_f()

        Dim texto As String
        ' checa se existe filtro f
        If form1.emcarga = False Then
            If vtem("filtrof") = True Then
                texto = INIRead(spath, projeto, "query_filtrof", "", False, False)

                If Trim(texto) = "" Then
                    texto = le("filtrof")
                End If

                If Trim(texto) <> "" Then
                    'checa se o texto depende de outro filtro
                    If InStr(LCase(texto), "#tfiltro") > 0 Then
                        texto = Replace(texto, "#tfiltroe#", listbox3e.EditValue)
                        texto = Replace(texto, "#tfiltrod#", listbox3d.EditValue)
                        texto = Replace(texto, "#tfiltroc#", listbox3c.EditValue)
                        texto = Replace(texto, "#tfiltrob#", listbox3b.EditValue)
                        texto = Replace(texto, "#tfiltroa#", listbox3a.EditValue)
                        Dim listboxw As String = listbox3.EditValue
                        texto = form1.repc(form1.repq(texto), "")
                        If Trim(texto) <> "" Then
                            listbox3f.Enabled = True
                            listbox3f.EditValue = ""
                            monta_list(listbox3f, texto, "", "h", "", tfiltrof)
                            tfiltrof.Text = INIRead(spath, projeto, "nome_filtroh", "", False, False)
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
        End If
    End Sub

End Class
