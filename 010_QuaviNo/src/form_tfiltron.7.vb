' Builds the form's filter bar from the project INI settings and the process command line. It sets
' up to nine list filters and two free-text filters. carrega_filtros first reads per-filter values
' from the command line. Each list filter then either gets its choices from monta_list or takes
' the command-line value directly, and gets its caption and width from the INI. Filters named for
' the current tab page are then hidden, and the containing panel is shown only if some input
' remains. form1.emcarga is held True for the whole load and cleared only after monta_status,
' acerta_local and salva_original have run.
Imports ActiveQueryBuilder.Core
Imports ActiveQueryBuilder.View


Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Fills, labels, sizes and shows or hides every filter control, then records the resulting
    ''' state through salva_original. It reads sPath and projeto and writes temfiltro.
    ''' </summary>
    Sub carrega_filtros()
        ' Raised for the duration of the load so other code can tell the controls are being set
        ' programmatically. It is reset only on the last line, so an exception part-way leaves it
        ' True.
        form1.emcarga = True
        Dim sql1, xs, tFiltros() As String, ini_0 As String = ""

        Dim s() As String, sval, sv1, sv2, sv3, sv4, sv5, sv6, sv7, sv9, sV10 As String
        ' The command line is split on "/" and only segments from index 2 onward are scanned. For
        ' "a/b/tfiltro1=10/tfiltro3=SP", s(2) is "tfiltro1=10" and s(3) is "tfiltro3=SP".
        s = Split(Command, "/")
        sval = "" : sv1 = "" : sv2 = "" : sv3 = "" : sv4 = "" : sv5 = "" : sv6 = "" : sv7 = "" : sV10 = "" : sv9 = ""
        ' With fewer than three segments no filter value is taken, and every sv variable stays an
        ' empty string.
        If UBound(s) >= 2 Then
            For i = 2 To UBound(s)
                If InStr(LCase(s(i)), "tfiltro1") > 0 Then
                    ' Mid from position 10 drops the first nine characters of the trimmed segment,
                    ' which are the eight-letter key plus one separator. "tfiltro1=10" gives "10",
                    ' and "tfiltro3=SP" gives "SP". A later matching segment overwrites an earlier
                    ' one.
                    sv1 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro2") > 0 Then
                    sv2 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro3") > 0 Then
                    sv3 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro4") > 0 Then
                    sv4 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro5") > 0 Then
                    sv5 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro6") > 0 Then
                    sv6 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro7") > 0 Then
                    sv7 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro8") > 0 Then
                    ' The "tfiltro8" value is kept in sV10 and later feeds listbox3i. The
                    ' "tfiltro9" value in sv9 feeds listbox3j, and "tfiltro7" in sv7 feeds
                    ' listbox3f.
                    sV10 = Mid(Trim(s(i)), 10)
                End If
                If InStr(LCase(s(i)), "tfiltro9") > 0 Then
                    sv9 = Mid(Trim(s(i)), 10)
                End If

            Next
        End If

        xs = ""
        Dim filtrol As String
        ' Each list filter follows the same pattern: le returns its query, and a blank query hides
        ' the list and its caption. The filter's "iniciais" key is read into filtrol just before
        ' the query and passed on to monta_list.
        sql1 = le("filtro")
        filtrol = INI.INIRead(sPath, projeto, "iniciaisa", "", False)
        temfiltro = False
        grava_log("queryf", sql1)
        If Trim(sql1) <> "" Then
            ' Without "args" anywhere on the command line, monta_list loads the list from the
            ' query and passes the command-line value and caption control. With "args", the query
            ' is not run here and the raw command-line value is placed in EditValue.
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3, sql1, sv1, "", filtrol, tfiltro)
            Else
                listbox3.EditValue = sv1
            End If
            temfiltro = True
            ' The caption is shown only when the list is visible after loading. The caption is
            ' never set visible False in this branch, so it keeps whatever visibility it already
            ' had otherwise.
            If listbox3.Visible() Then
                tfiltro.Visible = True
            End If
            tfiltro.Text = INI.INIRead(sPath, projeto, "nome_filtro", "")
            ' ini_0 collects caption plus current list text, comma-separated, across all the
            ' filters that load.
            ini_0 = tfiltro.Text & listbox3.Text


            ' The width is applied only when the INI value is numeric. A blank or non-numeric
            ' entry leaves the designer width unchanged.
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro", "")) Then
                listbox3.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro", ""))
            End If
        Else
            listbox3.Visible = False
            tfiltro.Visible = False
        End If


        filtrol = INI.INIRead(sPath, projeto, "iniciaisb", "")

        ' filtro 2
        sql1 = le("filtroa")
        If Trim(sql1) <> "" Then

            If InStr(Command, "args") = 0 Then
                monta_list(listbox3a, sql1, sv2, "a", filtrol, tfiltroa)
            Else
                listbox3a.EditValue = sv2
            End If
            temfiltro = True
            If listbox3a.Visible() Then
                tfiltroa.Visible = True
            End If
            tfiltroa.Text = INI.INIRead(sPath, projeto, "nome_filtroa", "")
            ini_0 = ini_0 & "," & tfiltroa.Text & listbox3a.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_a", "")) Then
                listbox3a.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_a", ""))
            End If
        Else
            listbox3a.Visible = False
            tfiltroa.Visible = False
        End If

        filtrol = INI.INIRead(sPath, projeto, "iniciaisc", "")
        ' filtro 3
        sql1 = le("filtrob")
        If Trim(sql1) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3b, sql1, sv3, "b", filtrol, tfiltrob)
            Else
                listbox3b.EditValue = sv3
            End If
            temfiltro = True
            If listbox3b.Visible() Then
                tfiltrob.Visible = True
            End If
            tfiltrob.Text = INI.INIRead(sPath, projeto, "nome_filtrob", "")
            ini_0 = ini_0 & "," & tfiltrob.Text & listbox3b.Text

            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_b", "")) Then
                listbox3b.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_b", ""))
            End If

        Else
            listbox3b.Visible = False
            tfiltrob.Visible = False
        End If

        filtrol = INI.INIRead(sPath, projeto, "iniciaisd", "")
        ' filtro 4
        sql1 = le("filtroc")
        If Trim(sql1) <> "" Then
            ' Filter 4 is the only one sized before monta_list runs rather than after.
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_c", "")) Then
                listbox3c.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_c", ""))
            End If

            If InStr(Command, "args") = 0 Then
                monta_list(listbox3c, sql1, sv4, "c", filtrol, tfiltroc)
            Else
                listbox3c.EditValue = sv4
            End If
            temfiltro = True
            If listbox3c.Visible() Then
                tfiltroc.Visible = True
            End If
            tfiltroc.Text = INI.INIRead(sPath, projeto, "nome_filtroc", "")
            ini_0 = ini_0 & "," & tfiltroc.Text & listbox3c.Text


        Else
            listbox3c.Visible = False
            tfiltroc.Visible = False
        End If

        filtrol = INI.INIRead(sPath, projeto, "iniciaise", "")
        ' filtro 5
        sql1 = le("filtrod")
        If Trim(sql1) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3d, sql1, sv5, "d", filtrol, tfiltrod)
            Else
                listbox3d.EditValue = sv5
            End If
            temfiltro = True
            If listbox3d.Visible() Then
                tfiltrod.Visible = True
            End If
            tfiltrod.Text = INI.INIRead(sPath, projeto, "nome_filtrod", "")
            ini_0 = ini_0 & "," & tfiltrod.Text & listbox3d.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_d", "")) Then
                listbox3d.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_d", ""))
            End If
        Else
            listbox3d.Visible = False
            tfiltrod.Visible = False
        End If


        filtrol = INI.INIRead(sPath, projeto, "iniciaisf", "")
        ' filtro 6
        sql1 = le("filtroe")
        If Trim(sql1) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3e, sql1, sv6, "e", filtrol, tfiltroe)
            Else
                listbox3e.EditValue = sv6
            End If

            temfiltro = True
            If listbox3e.Visible() Then
                tfiltroe.Visible = True
            End If
            tfiltroe.Text = INI.INIRead(sPath, projeto, "nome_filtroe", "")
            ini_0 = ini_0 & "," & tfiltroe.Text & listbox3e.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_e", "")) Then
                listbox3e.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_e", ""))
            End If

        Else
            listbox3e.Visible = False
            tfiltroe.Visible = False
        End If

        ' The three filters from here on are considered only when vtem returns True for their key.
        ' Otherwise their list and caption are hidden without reading the query.
        If vtem("filtroh") Then
            filtrol = INI.INIRead(sPath, projeto, "iniciaish", "")

            sql1 = le("filtroh")
            If Trim(sql1) <> "" Then
                If InStr(Command, "args") = 0 Then
                    ' This block reads keys with the "h" suffix but drives listbox3f and tfiltrof.
                    monta_list(listbox3f, sql1, sv7, "h", filtrol, tfiltrof)
                Else
                    listbox3f.EditValue = sv7
                End If
                temfiltro = True
                If listbox3f.Visible() Then
                    tfiltrof.Visible = True
                End If

                tfiltrof.Text = INI.INIRead(sPath, projeto, "nome_filtroh", "")
                ini_0 = ini_0 & "," & tfiltrof.Text & listbox3f.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_h", "")) Then
                    listbox3f.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_h", ""))
                End If

            Else
                listbox3f.Visible = False
                tfiltrof.Visible = False

            End If
        Else
            listbox3f.Visible = False
            tfiltrof.Visible = False
        End If
        If vtem("filtroi") Then
            filtrol = INI.INIRead(sPath, projeto, "iniciaisi", "")

            sql1 = le("filtroi")
            If Trim(sql1) <> "" Then
                If InStr(Command, "args") = 0 Then
                    ' This block reads keys with the "i" suffix and uses the "tfiltro8"
                    ' command-line value.
                    monta_list(listbox3i, sql1, sV10, "i", filtrol, tfiltroi)
                Else
                    listbox3i.EditValue = sV10
                End If
                temfiltro = True
                If listbox3i.Visible() Then
                    tfiltroi.Visible = True
                End If
                tfiltroi.Text = INI.INIRead(sPath, projeto, "nome_filtroi", "")
                ini_0 = ini_0 & "," & tfiltroi.Text & listbox3i.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_i", "")) Then
                    listbox3i.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_i", ""))
                End If
            Else
                listbox3i.Visible = False
                tfiltroi.Visible = False

            End If
        Else
            listbox3i.Visible = False
            tfiltroi.Visible = False

        End If

        If vtem("filtroj") Then
            filtrol = INI.INIRead(sPath, projeto, "iniciaisj", "")

            sql1 = le("filtroj")
            If Trim(sql1) <> "" Then
                If InStr(Command, "args") = 0 Then
                    monta_list(listbox3j, sql1, sv9, "j", filtrol, tfiltroj)
                Else
                    listbox3j.EditValue = sv9
                End If
                temfiltro = True
                If listbox3j.Visible() Then
                    tfiltroj.Visible = True
                End If
                tfiltroj.Text = INI.INIRead(sPath, projeto, "nome_filtroj", "")
                ini_0 = ini_0 & "," & tfiltroj.Text & listbox3j.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_j", "")) Then
                    listbox3j.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_j", ""))
                End If
            Else
                listbox3j.Visible = False
                tfiltroj.Visible = False
            End If
        Else
            listbox3j.Visible = False
            tfiltroj.Visible = False
        End If

        Dim wx As String

        ' The two free-text boxes are sized before their visibility is decided, so a stored width
        ' applies even if they end up hidden.
        wx = INI.INIRead(sPath, projeto, "tam_filtro7", "")
        If IsNumeric(wx) Then
            TextBox1.Width = CInt(wx)
        End If

        wx = INI.INIRead(sPath, projeto, "tam_filtro8", "")
        If IsNumeric(wx) Then
            TextBox2.Width = CInt(wx)
        End If

        ' A non-blank "filtrolivre1" caption enables free-text filter 1, and its default text
        ' comes from le("filtro7").
        If Trim(INI.INIRead(sPath, projeto, "filtrolivre1", "")) <> "" Then
            Label3.Text = Trim(INI.INIRead(sPath, projeto, "filtrolivre1", ""))
            Label3.Visible = True
            TextBox1.Visible = True
            Dim tex As String
            tex = le("filtro7")
            temfiltro = True
            ' If the stored default contains "select" in any case, it is treated as a query rather
            ' than literal text. The query goes into a throwaway TextBox because ExecutaSQLScalar
            ' takes a TextBox. The scalar result then passes through repq and then repc before
            ' display.
            If InStr(LCase(tex), "select") = 0 Then
                TextBox1.Text = tex
            Else
                Dim tb As New TextBox()
                tb.Text = tex
                TextBox1.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(tb, xstring(""))))
            End If
        Else
            Label3.Visible = False
            TextBox1.Visible = False
        End If

        If Trim(INI.INIRead(sPath, projeto, "filtrolivre2", "")) <> "" Then
            Label4.Text = Trim(INI.INIRead(sPath, projeto, "filtrolivre2", ""))
            Label4.Visible = True
            TextBox2.Visible = True
            temfiltro = True
            Dim tex As String
            tex = le("filtro8")
            If InStr(LCase(tex), "select") = 0 Then
                TextBox2.Text = tex
            Else
                Dim tb As New TextBox()
                tb.Text = tex
                TextBox2.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(tb, xstring(""))))
            End If

        Else
            Label4.Visible = False
            TextBox2.Visible = False
        End If
        ' The tab's number comes from acha_tabn, and Val turns it into the key suffix. "3" gives
        ' "tabpages3_filtros", while a non-numeric result gives Val 0 and so "tabpages0_filtros".
        Dim tabp1 As String = acha_tabn(tabp.Text)
        xs = Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(Val(tabp1)) & "_filtros"))
        If Trim(xs) <> "" Then
            Dim text As String
            tFiltros = Split(xs, ",")
            For x = 0 To UBound(tFiltros)
                text = Trim(tFiltros(x))
                Select Case text
                    Case "Filtro 1"
                        tfiltro.Visible = False : listbox3.Visible = False : listbox3.Text = "Todos"
                    Case "Filtro 2"
                        tfiltroa.Visible = False : listbox3a.Visible = False : listbox3a.Text = "Todos"
                    Case "Filtro 3"
                        tfiltrob.Visible = False : listbox3b.Visible = False : listbox3b.Text = "Todos"
                    Case "Filtro 4"
                        tfiltroc.Visible = False : listbox3c.Visible = False : listbox3c.Text = "Todos"
                    Case "Filtro 5"
                        tfiltrod.Visible = False : listbox3d.Visible = False : listbox3d.Text = "Todos"
                    Case "Filtro 6"
                        tfiltroe.Visible = False : listbox3e.Visible = False : listbox3e.Text = "Todos"
                    Case "Filtro 7"
                        ' "Filtro 7" hides free-text filter 1 as well as listbox3i, and "Filtro 8"
                        ' below likewise pairs free-text filter 2 with listbox3j. "Filtro 9" hides
                        ' listbox3f.
                        Label3.Visible = False : TextBox1.Visible = False : tfiltroi.Visible = False : listbox3i.Visible = False : listbox3i.Text = "Todos"
                    Case "Filtro 8"
                        Label4.Visible = False : TextBox2.Visible = False : tfiltroj.Visible = False : listbox3j.Visible = False : listbox3j.Text = "Todos"
                    Case "Filtro 9"
                        tfiltrof.Visible = False : listbox3f.Visible = False : listbox3f.Text = "Todos"
                End Select
            Next

        End If
        ' The panel stays visible if even one of the nine lists or two text boxes is still visible
        ' after the tab-page hiding. Captions are not checked.
        If listbox3.Visible = False And listbox3a.Visible = False And listbox3b.Visible = False And listbox3c.Visible = False And listbox3d.Visible = False And listbox3e.Visible = False And listbox3f.Visible = False And listbox3i.Visible = False And listbox3j.Visible = False And TextBox1.Visible = False And TextBox2.Visible = False Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If

        ' The widths of filters 5 and 6 are applied a second time here, after tab hiding and panel
        ' visibility have been settled.
        If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_d", "")) Then
            listbox3d.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_d", ""))
        End If

        If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_e", "")) Then
            listbox3e.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_e", ""))
        End If
        ' The form is hidden before the final steps. monta_status, acerta_local and salva_original
        ' then run in that order, while emcarga is still True.
        Me.Visible() = False
        monta_status()
        acerta_local()
        salva_original()
        form1.emcarga = False

    End Sub

End Class
