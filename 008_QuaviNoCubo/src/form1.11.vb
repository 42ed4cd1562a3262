' Part of the main form that fills date placeholders in query text from the filter form's
' selections, handles a grid's check-box selection, opens help content and maps a field name to a
' filter name. repq and acha_filtro read settings through INIRead, using the shared spath, projeto
' and modo values. repq also reads the config file returned by pconfig. repq reads ListBox1,
' ListBox2, pick1 and pick2 on Form_tfiltro, so that form must already hold the user's choices
' when a query is expanded. The grid handlers act on whichever DataGridView raised the event.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports DevExpress.XtraCharts
Imports DevExpress.Utils.About
Imports DevExpress.Utils
Imports System.Data.Sql
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Devart.Data.Universal
Imports DevExpress.XtraCharts.Designer
Imports Sap.Data.Hana
Imports DevExpress.XtraBars
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.XtraEditors
Imports System.Web.UI
Imports DevExpress.XtraNavBar

Partial Public Class form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns str with tokens such as #dt1#, #dt_inicio# or #dt2s# replaced by dates from the
    ''' filter form. Replacements run in sequence on retorno, so a token is replaced only if an
    ''' earlier branch did not return first. On any exception it shows "Erro(9)" and returns the
    ''' text as far as it was replaced.
    ''' </summary>
    Function repq(ByVal str As String) As String
        Dim retorno As String
        Dim txtformatdata As String
        Dim texto As String

        Try
            retorno = str

            ' When mfiltro is "True" outside "desenv" mode, the text is returned with no tokens
            ' replaced.
            If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) = "True" And modo <> "desenv" Then
                Return retorno
            End If

            If Trim(str) = "" Then
                retorno = str
                Return retorno
            End If

            Dim arqconfig As String
            arqconfig = pconfig()
            ' formatdate picks the branch: "integer", "string", "brasileiro", "date", or anything
            ' else, which is handled like "date" but read month first.
            txtformatdata = LCase(INIRead(arqconfig, projeto, "formatdate", "", False, False))

            retorno = retorno.Replace("#dataehora#", dataehora)

            Dim vdata As DateTime
            Dim vdata2 As DateTime
            Dim str2 As String

            If Trim(txtformatdata) = "integer" Then
                ' Integer mode keeps the list text minus slashes, for example "2024/03" becomes
                ' "202403". vdata is set only when the text parses as a date, and otherwise keeps
                ' its default value.
                texto = Form_tfiltro.ListBox1.Text.Replace("/", "")
                If IsDate(Form_tfiltro.ListBox1.Text) Then
                    vdata = CDate(Form_tfiltro.ListBox1.Text)
                End If
            Else
                texto = Form_tfiltro.ListBox1.Text
                If Trim(txtformatdata) = "brasileiro" Or Trim(txtformatdata) = "date" Then
                    texto = Form_tfiltro.pick1.Value
                End If

                If Trim(txtformatdata) <> "string" Then

                    ' If ListBox1 does not hold a date, the original str is returned, dropping
                    ' even the #dataehora# replacement made above.
                    If Not IsDate(Form_tfiltro.ListBox1.Text) Then
                        retorno = str
                        Return retorno
                    Else
                        vdata = CDate(texto)
                    End If

                    If Trim(txtformatdata) = "brasileiro" Then
                        ' No zero padding, so 5 March 2024 gives "5/3/2024" in brasileiro mode and
                        ' "3/5/2024" otherwise.
                        texto = vdata.Day & "/" & vdata.Month & "/" & vdata.Year
                    Else
                        texto = vdata.Month & "/" & vdata.Day & "/" & vdata.Year
                    End If
                Else
                    ' In string mode the list text is read as year in characters 1 to 4 and month
                    ' in 5 to 6. "202403" gives #dtl1# as "01/03/2024", or "03/01/2024" when
                    ' formatbd is "date".
                    If LCase(INIRead(arqconfig, projeto, "formatbd", "", False, False)) <> "date" Then
                        retorno = retorno.Replace("#dtl1#", "01" & "/" & Mid(Form_tfiltro.ListBox1.Text, 5, 2) & "/" & Mid(Form_tfiltro.ListBox1.Text, 1, 4))
                    Else
                        retorno = retorno.Replace("#dtl1#", Mid(Form_tfiltro.ListBox1.Text, 5, 2) & "/" & "01" & "/" & Mid(Form_tfiltro.ListBox1.Text, 1, 4))
                    End If

                End If
            End If

            ' A second date is built only when date2 is "True". Otherwise #dt2# repeats the first
            ' date and vdata2 keeps its default value.
            If INIRead(arqconfig, projeto, "date2", "", False, False) = "True" Then

                If Trim(txtformatdata) = "integer" Then
                    str2 = Form_tfiltro.ListBox2.Text.Replace("/", "")
                Else
                    str2 = Form_tfiltro.ListBox2.Text
                    If Trim(txtformatdata) = "brasileiro" Or Trim(txtformatdata) = "date" Then
                        str2 = Form_tfiltro.pick2.Value
                    End If

                    If Trim(txtformatdata) <> "string" Then


                        If Not IsDate(Form_tfiltro.ListBox2.Text) Then
                            retorno = str
                            Return retorno
                        Else
                            vdata2 = CDate(str2)
                        End If

                        If Trim(txtformatdata) = "brasileiro" Then
                            str2 = vdata2.Day & "/" & vdata2.Month & "/" & vdata2.Year
                        Else
                            str2 = vdata2.Month & "/" & vdata2.Day & "/" & vdata2.Year
                        End If

                    Else
                        Dim ultdia As String
                        ' Finds the month's last day by trying 31, then 30, 29 and 28 until IsDate
                        ' accepts the day-first string. For "202404", "31/04/2024" fails and
                        ' "30/04/2024" is kept.
                        ultdia = "31/" & Mid(Form_tfiltro.ListBox2.Text, 5, 2) & "/" & Mid(Form_tfiltro.ListBox2.Text, 1, 4)
                        If Not IsDate(ultdia) Then
                            ultdia = "30/" & Mid(Form_tfiltro.ListBox2.Text, 5, 2) & "/" & Mid(Form_tfiltro.ListBox2.Text, 1, 4)
                        End If
                        If Not IsDate(ultdia) Then
                            ultdia = "29/" & Mid(Form_tfiltro.ListBox2.Text, 5, 2) & "/" & Mid(Form_tfiltro.ListBox2.Text, 1, 4)
                        End If
                        If Not IsDate(ultdia) Then
                            ultdia = "28/" & Mid(Form_tfiltro.ListBox2.Text, 5, 2) & "/" & Mid(Form_tfiltro.ListBox2.Text, 1, 4)
                        End If
                        If LCase(INIRead(arqconfig, projeto, "formatbd", "", False, False)) = "date" Then
                            If Trim(txtformatdata) <> "brasileiro" Then
                                ' Swaps day and month: characters 4 to 6 ("04/"), then 1 to 3
                                ' ("30/"), then the year, so "30/04/2024" becomes "04/30/2024".
                                ultdia = Mid(ultdia, 4, 3) + Mid(ultdia, 1, 3) + Mid(ultdia, 7, 4)
                            End If
                        End If
                        retorno = retorno.Replace("#dtl2#", ultdia)
                    End If
                End If
            Else
                str2 = texto
            End If

            retorno = retorno.Replace("#listbox#", texto)

            ' Month-range tokens are built for every mode except "string", from vdata's month and
            ' year.
            If Trim(txtformatdata) <> "string" Then
                ' RECUPERA DT_INICIO
                Dim dt_inicio As String
                Dim dt_fim As String

                dt_inicio = "01" & "/" & vdata.Month & "/" & vdata.Year
                ' Same 31/30/29/28 fallback as for #dtl2#. For February 2024, "31/2/2024" and
                ' "30/2/2024" fail and "29/2/2024" is kept.
                dt_fim = "31" & "/" & vdata.Month & "/" & vdata.Year

                If Not IsDate(dt_fim) Then
                    dt_fim = "30" & "/" & vdata.Month & "/" & vdata.Year
                End If

                If Not IsDate(dt_fim) Then
                    dt_fim = "29" & "/" & vdata.Month & "/" & vdata.Year
                End If

                If Not IsDate(dt_fim) Then
                    dt_fim = "28" & "/" & vdata.Month & "/" & vdata.Year
                End If

                retorno = retorno.Replace("#dt_inicio#", dt_inicio)
                retorno = retorno.Replace("#dt_fim#", dt_fim)
                ' Outside brasileiro mode the range is rebuilt month first, for example
                ' "2/29/2024", before the compact forms below are parsed from it.
                If Trim(txtformatdata) <> "brasileiro" Then
                    dt_fim = vdata.Month & "/" & Mid(dt_fim, 1, 2) & "/" & vdata.Year
                    dt_inicio = vdata.Month & "/" & Mid(dt_inicio, 1, 2) & "/" & vdata.Year
                End If

                If IsDate(dt_inicio) Then
                    Dim mano_dia As String
                    Dim mano_mes As String
                    Dim mano_ano As String
                    ' Convert.ToDateTime parses with the current culture, so the month-first
                    ' strings above must match how that culture reads them.
                    mano_ano = CStr(Convert.ToDateTime(dt_inicio).Year)
                    mano_mes = CStr(Convert.ToDateTime(dt_inicio).Month)
                    mano_dia = CStr(Convert.ToDateTime(dt_inicio).Day)
                    If Len(mano_mes) < 2 Then
                        mano_mes = "0" & mano_mes
                    End If
                    If Len(mano_dia) < 2 Then
                        mano_dia = "0" & mano_dia
                    End If
                    ' #dt_inicios# becomes yyyymmdd, padded to two digits, for example "20240201".
                    retorno = retorno.Replace("#dt_inicios#", mano_ano & mano_mes & mano_dia)
                End If

                If IsDate(dt_fim) Then
                    Dim mano_dia As String
                    Dim mano_mes As String
                    Dim mano_ano As String
                    mano_ano = CStr(Convert.ToDateTime(dt_fim).Year)
                    mano_mes = CStr(Convert.ToDateTime(dt_fim).Month)
                    mano_dia = CStr(Convert.ToDateTime(dt_fim).Day)
                    If Len(mano_mes) < 2 Then
                        mano_mes = "0" & mano_mes
                    End If
                    If Len(mano_dia) < 2 Then
                        mano_dia = "0" & mano_dia
                    End If
                    retorno = retorno.Replace("#dt_fims#", mano_ano & mano_mes & mano_dia)
                End If

                If IsDate(Form_tfiltro.ListBox1.Text) Then
                    retorno = retorno.Replace("#mes#", CStr(Convert.ToDateTime(Form_tfiltro.ListBox1.Text).Month))
                End If

            End If
            retorno = retorno.Replace("#dt1#", texto)
            retorno = retorno.Replace("#dt2#", str2)

            'VERSAO PRA SQL
            Dim mano_ano2 As String
            Dim mano_mes2 As String
            Dim mano_dia2 As String
            ' The compact (#dt1s#, "20240315") and dashed (#dt1t#, "2024-03-15") forms come
            ' straight from vdata, whatever formatdate is.
            mano_ano2 = vdata.Year
            mano_mes2 = vdata.Month
            mano_dia2 = vdata.Day
            If Len(mano_mes2) < 2 Then
                mano_mes2 = "0" & mano_mes2
            End If
            If Len(mano_dia2) < 2 Then
                mano_dia2 = "0" & mano_dia2
            End If
            retorno = retorno.Replace("#dt1s#", mano_ano2 & mano_mes2 & mano_dia2)
            retorno = retorno.Replace("#dt1t#", mano_ano2 & "-" & mano_mes2 & "-" & mano_dia2)

            mano_ano2 = vdata2.Year
            mano_mes2 = vdata2.Month
            mano_dia2 = vdata2.Day
            If Len(mano_mes2) < 2 Then
                mano_mes2 = "0" & mano_mes2
            End If
            If Len(mano_dia2) < 2 Then
                mano_dia2 = "0" & mano_dia2
            End If
            retorno = retorno.Replace("#dt2s#", mano_ano2 & mano_mes2 & mano_dia2)
            retorno = retorno.Replace("#dt2t#", mano_ano2 & "-" & mano_mes2 & "-" & mano_dia2)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Erro(9): " & ex.Message)
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Committing on the dirty-state change makes a check-box click land in the cell's Value at
    ''' once, not only when the user leaves the cell.
    ''' </summary>
    Public Sub dataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim dataGridView1 As DataGridView
        dataGridView1 = CType(sender, DataGridView)
        ' Se o Controle atual estiver SUJO (o valor é modificado do Original)
        ' faz o commit imediato do mesmo.
        If dataGridView1.IsCurrentCellDirty Then
            dataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

    End Sub

    ''' <summary>
    ''' Clicking the "Selecione" column header flips that column's check box in every row.
    ''' </summary>
    Private Sub DataGridViewx_Colheader(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Dim tela As DataGridView
        Dim i2 As Integer
        tela = CType(sender, DataGridView)

        vpathf(0)

        If tela.Columns(e.ColumnIndex).HeaderText = "Selecione" Then

            For i2 = 0 To tela.RowCount - 1

                ' A row whose value is not True, including an empty cell, becomes True. Only rows
                ' that are True become False.
                If tela.Rows(i2).Cells("Selecione").Value = True Then
                    tela.Rows(i2).Cells("Selecione").Value = False
                Else
                    tela.Rows(i2).Cells("Selecione").Value = True
                End If

            Next

            ' Ends and commits the edit so that a cell still being edited keeps the flipped value.
            tela.EndEdit()
            tela.CommitEdit(DataGridViewDataErrorContexts.Commit)

        End If

    End Sub


    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        Dim process As New Process()
        ' The file name is relative, so the working directory points it at the "ajuda" folder
        ' under the program's start-up path.
        process.StartInfo.WorkingDirectory = Application.StartupPath & "\ajuda"
        process.StartInfo.FileName = "Manual Quavino.doc"
        process.Start()


    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        ' Starts the page through a ProcessStartInfo that holds only the address.
        Dim psi = New System.Diagnostics.ProcessStartInfo("https://www.vendor.example/QuaviNo/QuaviNo.html")
        System.Diagnostics.Process.Start(psi)

    End Sub

    ''' <summary>
    ''' Maps a field name to a filter name by comparing the trimmed text with the campo_filtro keys
    ''' in order: no suffix, then a to e. The first match wins.
    ''' </summary>
    Function acha_filtro(txt As String) As String

        Dim p_filtro As String
        p_filtro = txt

        ' INIRead is given "" as its default, so a blank txt matches the first key that is missing
        ' or blank.
        If Trim(INIRead(spath, projeto, "campo_filtro", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltro"

        ElseIf Trim(INIRead(spath, projeto, "campo_filtroa", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltroa"

        ElseIf Trim(INIRead(spath, projeto, "campo_filtrob", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltrob"

        ElseIf Trim(INIRead(spath, projeto, "campo_filtroc", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltroc"

        ElseIf Trim(INIRead(spath, projeto, "campo_filtrod", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltrod"

        ElseIf Trim(INIRead(spath, projeto, "campo_filtroe", "", False, False)) = Trim(txt) Then
            p_filtro = "tfiltroe"

        End If


        ' If no key matches, txt itself is returned unchanged.
        Return p_filtro
    End Function

End Class
