' Builds the form's filter bar from project settings and command-line arguments. carrega_filtros
' sets up seven list filters and two free-text filters in a fixed order. For each list it takes a
' query from a setting, or from le when the setting is blank. It then fills the list through
' monta_list or, when the command line contains "args", only sets its EditValue from a matching
' tfiltroN argument, and after that sets the caption and width. Then a per-tab setting can hide
' chosen filters, Panel1 is hidden when nothing is left, and monta_status, acerta_local and
' salva_original run while form1.emcarga is still True.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports Devart.Data.Universal
Partial Public Class Form_tfiltro
    Inherits Form

    Sub carrega_filtros()
        ' form1.emcarga stays True for the whole load and is cleared only at the very end, after
        ' salva_original; if any step throws, it is left True.
        form1.emcarga = True
        Dim vtf As String = ""
        ' Split on "/" gives the argument pieces; the loop below starts at index 2, so filter
        ' arguments are read only from the third piece on.
        Dim arg As Object = Split(commandline, "/")
        Dim ftf1 As String = ""
        Dim ftf2 As String = ""
        Dim ftf3 As String = ""
        Dim ftf4 As String = ""
        Dim ftf5 As String = ""
        Dim ftf6 As String = ""
        Dim ftf7 As String = ""


        If UBound(arg) >= 2 Then
            For z As Integer = 2 To UBound(arg)
                ' Each piece is matched case-insensitively anywhere in its text, and the value is
                ' what follows its first nine characters after trimming, e.g. "tfiltro3=Sul" gives
                ' ftf3 = "Sul". A piece that names no filter is ignored, and if two pieces name
                ' the same filter the later one wins.
                If InStr(LCase(arg(z)), "tfiltro1") > 0 Then
                    ftf1 = Mid(Trim(arg(z)), 10)
                End If
                If InStr(LCase(arg(z)), "tfiltro2") > 0 Then
                    ftf2 = Mid(Trim(arg(z)), 10)
                End If
                If InStr(LCase(arg(z)), "tfiltro3") > 0 Then
                    ftf3 = Mid(Trim(arg(z)), 10)
                End If
                If InStr(LCase(arg(z)), "tfiltro4") > 0 Then
                    ftf4 = Mid(Trim(arg(z)), 10)
                End If
                If InStr(LCase(arg(z)), "tfiltro5") > 0 Then
                    ftf5 = Mid(Trim(arg(z)), 10)
                End If
                ' tfiltro6 feeds ftf6 (listbox3e) and tfiltro7 feeds ftf7 (listbox3f).
                If InStr(LCase(arg(z)), "tfiltro6") > 0 Then
                    ftf6 = Mid(Trim(arg(z)), 10)
                End If
                If InStr(LCase(arg(z)), "tfiltro7") > 0 Then
                    ftf7 = Mid(Trim(arg(z)), 10)
                End If
            Next
        End If

        Dim filtros As String = ""
        Dim qrf As String = ""
        ' The query comes from the query_filtro setting first, and from le("filtro") only when
        ' that setting is blank; if both are blank, the list and its label are hidden.
        qrf = INIRead(spath, projeto, "query_filtro", "", False, False)
        If Trim(qrf) = "" Then
            qrf = le("filtro")
        End If
        Dim iniciais As String = INIRead(spath, projeto, "iniciaisa", "", False, False)
        ' temfiltro starts False and becomes True as soon as any list or free-text filter is
        ' configured; the per-tab hiding further down does not reset it.
        temfiltro = False
        If Trim(qrf) <> "" Then
            ' Without "args" in the command line the list is filled from the query, with ftf1
            ' passed as the value to preselect; with "args" no query runs and the command-line
            ' value goes straight into EditValue.
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3, qrf, ftf1, "", iniciais, tfiltro)
            Else
                listbox3.EditValue = ftf1
            End If
            temfiltro = True
            ' The label is shown only if the list is still visible after being filled, so the
            ' visibility monta_list leaves on listbox3 also decides the label.
            If listbox3.Visible = True Then tfiltro.Visible = True
            tfiltro.Text = INIRead(spath, projeto, "nome_filtro", "", False, False)
            filtros = tfiltro.Text & listbox3.Text
            ' IsNumeric guards CInt, so a blank or non-numeric tam_filtro keeps the designer
            ' width, while "180" sets 180.
            If IsNumeric(INIRead(spath, projeto, "tam_filtro", "", False, False)) Then
                listbox3.Width = CInt(INIRead(spath, projeto, "tam_filtro", "", False, False))
            End If
        Else
            listbox3.Visible = False
            tfiltro.Visible = False
        End If
        ' The second to fourth lists repeat the same steps with their own keys (iniciaisb,
        ' query_filtroa, nome_filtroa, tam_filtro_a and so on) and pass "a", "b", "c" to
        ' monta_list.
        iniciais = INIRead(spath, projeto, "iniciaisb", "", False, False)
        qrf = INIRead(spath, projeto, "query_filtroa", "", False, False)
        If Trim(qrf) = "" Then
            qrf = le("filtroa")
        End If
        If Trim(qrf) <> "" Then
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3a, qrf, ftf2, "a", iniciais, tfiltroa)
            Else
                listbox3a.EditValue = ftf2
            End If
            temfiltro = True
            If listbox3a.Visible = True Then tfiltroa.Visible = True
            tfiltroa.Text = INIRead(spath, projeto, "nome_filtroa", "", False, False)
            filtros = filtros & "," & tfiltroa.Text & listbox3a.Text
            If IsNumeric(INIRead(spath, projeto, "tam_filtro_a", "", False, False)) Then
                listbox3a.Width = CInt(INIRead(spath, projeto, "tam_filtro_a", "", False, False))
            End If
        Else
            listbox3a.Visible = False
            tfiltroa.Visible = False
        End If

        iniciais = INIRead(spath, projeto, "iniciaisc", "", False, False)

        qrf = INIRead(spath, projeto, "query_filtrob", "", False, False)
        If Trim(qrf) = "" Then
            qrf = le("filtrob")
        End If

        If Trim(qrf) <> "" Then
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3b, qrf, ftf3, "b", iniciais, tfiltrob)
            Else
                listbox3b.EditValue = ftf3
            End If
            temfiltro = True
            If listbox3b.Visible = True Then tfiltrob.Visible = True
            tfiltrob.Text = INIRead(spath, projeto, "nome_filtrob", "", False, False)
            filtros = filtros & "," & tfiltrob.Text & listbox3b.Text
            If IsNumeric(INIRead(spath, projeto, "tam_filtro_b", "", False, False)) Then
                listbox3b.Width = CInt(INIRead(spath, projeto, "tam_filtro_b", "", False, False))
            End If
        Else
            listbox3b.Visible = False
            tfiltrob.Visible = False
        End If

        iniciais = INIRead(spath, projeto, "iniciaisd", "", False, False)
        qrf = INIRead(spath, projeto, "query_filtroc", "", False, False)
        If Trim(qrf) = "" Then
            qrf = le("filtroc")
        End If
        If Trim(qrf) <> "" Then
            ' Unlike the other lists, listbox3c gets its width before monta_list runs.
            If IsNumeric(INIRead(spath, projeto, "tam_filtro_c", "", False, False)) Then
                listbox3c.Width = CInt(INIRead(spath, projeto, "tam_filtro_c", "", False, False))
            End If
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3c, qrf, ftf4, "c", iniciais, tfiltroc)
            Else
                listbox3c.EditValue = ftf4
            End If
            temfiltro = True
            If listbox3c.Visible = True Then tfiltroc.Visible = True
            tfiltroc.Text = INIRead(spath, projeto, "nome_filtroc", "", False, False)
            filtros = filtros & "," & tfiltroc.Text & listbox3c.Text

        Else
            listbox3c.Visible = False
            tfiltroc.Visible = False
        End If


        ' From here the lists are also gated by vtem, and their keys are shifted one letter from
        ' the control names: listbox3d is gated by "filtroe" but reads iniciaise, query_filtrod
        ' and nome_filtrod.
        If vtem("filtroe") = True Then

            iniciais = INIRead(spath, projeto, "iniciaise", "", False, False)
            qrf = INIRead(spath, projeto, "query_filtrod", "", False, False)
            If Trim(qrf) = "" Then
                qrf = le("filtrod")
            End If
            If Trim(qrf) <> "" Then

                If InStr(commandline, "args") = 0 Then
                    monta_list(listbox3d, qrf, ftf5, "d", iniciais, tfiltrod)
                Else
                    listbox3d.EditValue = ftf5
                End If
                temfiltro = True
                If listbox3d.Visible = True Then tfiltrod.Visible = True
                tfiltrod.Text = INIRead(spath, projeto, "nome_filtrod", "", False, False)
                filtros = filtros & "," & tfiltrod.Text & listbox3d.Text
                If IsNumeric(INIRead(spath, projeto, "tam_filtro_d", "", False, False)) Then
                    listbox3d.Width = CInt(INIRead(spath, projeto, "tam_filtro_d", "", False, False))
                End If
            Else
                listbox3d.Visible = False
                tfiltrod.Visible = False
            End If
        Else
            listbox3d.Visible = False
            tfiltrod.Visible = False

        End If

        ' listbox3e is gated by "filtrof" and reads iniciaisf, query_filtroe, nome_filtroe and
        ' tam_filtro_e, with "e" passed to monta_list.
        If vtem("filtrof") = True Then

            iniciais = INIRead(spath, projeto, "iniciaisf", "", False, False)
            qrf = INIRead(spath, projeto, "query_filtroe", "", False, False)

            If Trim(qrf) = "" Then qrf = le("filtroe")
            If Trim(qrf) <> "" Then
                If InStr(commandline, "args") = 0 Then
                    monta_list(listbox3e, qrf, ftf6, "e", iniciais, tfiltroe)
                Else
                    listbox3e.EditValue = ftf6
                End If
                temfiltro = True
                If listbox3e.Visible = True Then tfiltroe.Visible = True
                tfiltroe.Text = INIRead(spath, projeto, "nome_filtroe", "", False, False)
                filtros = filtros & "," & tfiltroe.Text & listbox3e.Text
                If IsNumeric(INIRead(spath, projeto, "tam_filtro_e", "", False, False)) Then
                    listbox3e.Width = CInt(INIRead(spath, projeto, "tam_filtro_e", "", False, False))
                End If
            Else
                listbox3e.Visible = False
                tfiltroe.Visible = False
            End If
        Else
            listbox3e.Visible = False
            tfiltroe.Visible = False
        End If


        ' listbox3f uses the "h" keys throughout (filtroh, iniciaish, query_filtroh, nome_filtroh,
        ' tam_filtro_h) and "h" as its monta_list suffix; the per-tab list below calls it "Filtro
        ' 9".
        If vtem("filtroh") = True Then

            iniciais = INIRead(spath, projeto, "iniciaish", "", False, False)
            qrf = INIRead(spath, projeto, "query_filtroh", "", False, False)

            If Trim(qrf) = "" Then qrf = le("filtroh")
            If Trim(qrf) <> "" Then
                If InStr(commandline, "args") = 0 Then
                    monta_list(listbox3f, qrf, ftf7, "h", iniciais, tfiltrof)
                Else
                    listbox3f.EditValue = ftf7
                End If
                temfiltro = True
                If listbox3f.Visible = True Then tfiltrof.Visible = True
                tfiltrof.Text = INIRead(spath, projeto, "nome_filtroh", "", False, False)
                filtros = filtros & "," & tfiltrof.Text & listbox3f.Text
                If IsNumeric(INIRead(spath, projeto, "tam_filtro_h", "", False, False)) Then
                    listbox3f.Width = CInt(INIRead(spath, projeto, "tam_filtro_h", "", False, False))
                End If
            Else
                listbox3f.Visible = False
                tfiltrof.Visible = False
            End If
        Else
            listbox3f.Visible = False
            tfiltrof.Visible = False
        End If

        ' iniciais is reused here to hold width strings; the numeric check lets the string convert
        ' implicitly to the width.
        iniciais = INIRead(spath, projeto, "tam_filtro7", "", False, False)
        If IsNumeric(iniciais) Then
            TextBox1.Width = iniciais
        End If


        iniciais = INIRead(spath, projeto, "tam_filtro8", "", False, False)
        If IsNumeric(iniciais) Then
            TextBox2.Width = iniciais
        End If

        ' A non-blank filtrolivre1 both turns on the first free-text box and supplies its caption.
        If Trim(INIRead(spath, projeto, "filtrolivre1", "", False, False)) <> "" Then
            Me.Label3.Text = Trim(INIRead(spath, projeto, "filtrolivre1", "", False, False))
            Me.Label3.Visible = True
            Me.TextBox1.Visible = True

            Dim qsl As String

            qsl = le("filtro7")
            temfiltro = True
            ' Text from le("filtro7") that contains "select" in any case is run as a scalar query,
            ' and its result after repq and repc becomes the initial text; any other text is shown
            ' unchanged. Any default containing that word is therefore run as a query.
            If InStr(LCase(qsl), "select") = 0 Then
                Me.TextBox1.Text = qsl
            Else
                Me.TextBox1.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(qsl, form1.xstring(""), "", "", Nothing)), "")
            End If

        Else
            Me.Label3.Visible = False
            Me.TextBox1.Visible = False

        End If

        ' The second free-text box follows the same rules, using filtrolivre2 and le("filtro8").
        If Trim(INIRead(spath, projeto, "filtrolivre2", "", False, False)) <> "" Then
            Me.Label4.Text = Trim(INIRead(spath, projeto, "filtrolivre2", "", False, False))
            Me.Label4.Visible = True
            Me.TextBox2.Visible = True

            Dim qsl As String
            temfiltro = True

            qsl = le("filtro8")
            If InStr(LCase(qsl), "select") = 0 Then
                Me.TextBox2.Text = qsl
            Else
                Me.TextBox2.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(qsl, form1.xstring(""), "", "", Nothing)), "")
            End If

        Else
            Me.Label4.Visible = False
            Me.TextBox2.Visible = False

        End If

        ' tlis is what form1.acha_tabn returns for the current tab text; it picks which per-tab
        ' filter list applies.
        Dim tlis As String = form1.acha_tabn(tabp.Text)


        '*************************************************
        '*
        '* FIltros da tabela.........
        '*
        '*************************************************


        Dim usar As String

        ' The key is built from the numeric value of tlis, so tlis "3" reads tabpages3_filtros; a
        ' value like "Filtro 2, Filtro 7" hides the second list and the first free-text box.
        usar = Trim(INIRead(spath, projeto, "tabpages" & Trim(Val(tlis)) & "_filtros"))
        If Trim(usar) <> "" Then

            Dim qrows As Object

            qrows = Split(usar, ",")
            Dim ffz As String
            For z As Integer = 0 To UBound(qrows)

                ffz = Trim(qrows(z))
                Select Case ffz
                    Case "Filtro 1"
                        tfiltro.Visible = False
                        listbox3.Visible = False
                        listbox3.Text = "Todos"
                    Case "Filtro 2"
                        tfiltroa.Visible = False
                        listbox3a.Visible = False
                        listbox3a.Text = "Todos"

                    Case "Filtro 3"
                        tfiltrob.Visible = False
                        listbox3b.Visible = False
                        listbox3b.Text = "Todos"

                    Case "Filtro 4"
                        tfiltroc.Visible = False
                        listbox3c.Visible = False
                        listbox3c.Text = "Todos"
                    Case "Filtro 5"
                        tfiltrod.Visible = False
                        listbox3d.Visible = False
                        listbox3d.Text = "Todos"
                    Case "Filtro 6"
                        tfiltroe.Visible = False
                        listbox3e.Visible = False
                        listbox3e.Text = "Todos"
                    Case "Filtro 7"
                        Me.Label3.Visible = False
                        Me.TextBox1.Visible = False
                    Case "Filtro 8"
                        Me.Label4.Visible = False
                        Me.TextBox2.Visible = False
                    Case "Filtro 9"
                        tfiltrof.Visible = False
                        listbox3f.Visible = False
                        listbox3f.Text = "Todos"


                End Select
            Next
        End If

        ' Panel1 is hidden only when all seven lists and both text boxes are hidden, whether by
        ' the configuration above or by the per-tab list.
        If listbox3.Visible = False And listbox3a.Visible = False And listbox3b.Visible = False And listbox3c.Visible = False And listbox3d.Visible = False And listbox3e.Visible = False And listbox3f.Visible = False And Me.TextBox1.Visible = False And Me.TextBox2.Visible = False Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If
        ' The widths of listbox3d and listbox3e are applied again here, after every other step,
        ' and unlike the earlier assignment this one is not gated by vtem.
        If IsNumeric(INIRead(spath, projeto, "tam_filtro_d", "", False, False)) Then
            listbox3d.Width = CInt(INIRead(spath, projeto, "tam_filtro_d", "", False, False))
        End If

        If IsNumeric(INIRead(spath, projeto, "tam_filtro_e", "", False, False)) Then
            listbox3e.Width = CInt(INIRead(spath, projeto, "tam_filtro_e", "", False, False))
        End If
        ' These three calls run in this order once every control has its value and visibility,
        ' with emcarga still True.
        monta_status()
        acerta_local()
        salva_original()
        form1.emcarga = False

    End Sub
End Class
