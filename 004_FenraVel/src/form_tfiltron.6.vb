' Sets up the form's filter controls from command-line presets and per-project INI settings.
' carrega_filtros first pulls preset values out of the command line. For each of nine lookup
' filters it asks le for a source table. When one is set, it either fills the lookup through
' monta_list or, if the command line contains "args", writes the preset straight into EditValue.
' Two free-text boxes are then captioned from the INI and filled with literal text or a SQL
' result, and a per-tab list can hide any filter again. The shared nform.emcarga flag stays True
' for the whole run, and monta_status, acerta_local and salva_original are called only once every
' control is final.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.VisualBasic.FileIO

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' temfiltro ends False only when no lookup slot and neither free-text caption has a source;
    ''' any slot that is built sets it True.
    ''' </summary>
    Sub carrega_filtros()
        ' emcarga is set True here and cleared only by the last line, so an exception anywhere in
        ' between leaves it True.
        nform.emcarga = True
        Dim mtexto As String = ""
        ' The command line is split on "/"; the loop below starts at index 2, so the first two
        ' elements never supply presets.
        Dim vfil As Object = Split(commandline, "/")
        Dim fil As String = ""
        Dim fil2 As String = ""
        Dim fil3 As String = ""
        Dim fil4 As String = ""
        Dim fil5 As String = ""
        Dim fil6 As String = ""
        Dim fil7 As String = ""
        Dim fil8 As String = ""
        Dim fil9 As String = ""
        Dim fil10 As String = ""
        Dim fil11 As String = ""
        ' With fewer than three elements there are no presets, and every fil variable stays empty.
        If UBound(vfil) >= 2 Then
            For i As Integer = 2 To UBound(vfil)
                ' Each element is tested against every key, case-insensitively and anywhere in its
                ' text; a later element carrying the same key overwrites an earlier one.
                If InStr(LCase(vfil(i)), "tfiltro1") > 0 Then
                    ' Mid from position 10 drops the first nine characters of the trimmed element,
                    ' so the key is expected at its start followed by one separator character. For
                    ' example, "tfiltro1" plus any one character plus "ABC" yields "ABC".
                    fil = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro2") > 0 Then
                    fil2 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro3") > 0 Then
                    fil3 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro4") > 0 Then
                    fil4 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro5") > 0 Then
                    fil5 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro6") > 0 Then
                    fil6 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro7") > 0 Then
                    fil7 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro8") > 0 Then
                    fil8 = Mid(Trim(vfil(i)), 10)
                End If
                If InStr(LCase(vfil(i)), "tfiltro9") > 0 Then
                    fil9 = Mid(Trim(vfil(i)), 10)
                End If

            Next
        End If

        Dim mfil As String = ""
        ' le gives the lookup source for the first slot; a blank or whitespace value hides the
        ' list and its caption instead of building them.
        Dim mtabela As String = le("filtro")
        ' Each slot's initials come from a key one letter past its own suffix: filtro reads
        ' iniciaisa, filtroa reads iniciaisb, and so on up to filtroe, which reads iniciaisf.
        Dim minicial As String = INI.INIRead(sPath, projeto, "iniciaisa", "", False, False)
        ' Reset before the checks so the flag reflects only this load.
        temfiltro = False
        If Trim(mtabela) <> "" Then
            ' Without "args" anywhere in the command line, the list is filled from the table with
            ' fil as its preset. With it, no fill happens and the raw preset goes straight into
            ' EditValue.
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3, mtabela, fil, "", minicial, tfiltro)
            Else
                listbox3.EditValue = fil
            End If

            temfiltro = True
            ' The caption is made visible only when the list is visible at this point; otherwise
            ' its visibility is left as it was.
            If listbox3.Visible = True Then
                tfiltro.Visible = True
            End If


            tfiltro.Text = INI.INIRead(sPath, projeto, "nome_filtro", "", False, False)
            mfil = tfiltro.Text & listbox3.Text
            ' Width is applied only when the INI value is numeric; a blank or non-numeric entry
            ' keeps the current width.
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro", "", False, False)) Then
                listbox3.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro", "", False, False))
            End If
        Else
            listbox3.Visible = False
            tfiltro.Visible = False
        End If

        minicial = INI.INIRead(sPath, projeto, "iniciaisb", "", False, False)
        mtabela = le("filtroa")
        If Trim(mtabela) <> "" Then
            If InStr(commandline, "args") = 0 Then
                ' The suffix letter passed to monta_list matches the filter key's letter for slots
                ' a to e.
                monta_list(listbox3a, mtabela, fil2, "a", minicial, tfiltroa)
            Else
                listbox3a.EditValue = fil2
            End If
            temfiltro = True
            If listbox3a.Visible = True Then
                tfiltroa.Visible = True
            End If


            tfiltroa.Text = INI.INIRead(sPath, projeto, "nome_filtroa", "", False, False)
            mfil += "," & tfiltroa.Text & listbox3a.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_a", "", False, False)) Then
                listbox3a.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_a", "", False, False))
            End If
        Else
            listbox3a.Visible = False
            tfiltroa.Visible = False
        End If


        minicial = INI.INIRead(sPath, projeto, "iniciaisc", "", False, False)
        mtabela = le("filtrob")
        If Trim(mtabela) <> "" Then

            If InStr(commandline, "args") = 0 Then

                monta_list(listbox3b, mtabela, fil3, "b", minicial, tfiltrob)

            Else
                listbox3b.EditValue = fil3
            End If
            temfiltro = True
            If listbox3b.Visible = True Then
                tfiltrob.Visible = True
            End If


            tfiltrob.Text = INI.INIRead(sPath, projeto, "nome_filtrob", "", False, False)
            mfil += "," & tfiltrob.Text & listbox3b.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_b", "", False, False)) Then
                listbox3b.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_b", "", False, False))
            End If
        Else
            listbox3b.Visible = False
            tfiltrob.Visible = False
        End If

        minicial = INI.INIRead(sPath, projeto, "iniciaisd", "", False, False)
        mtabela = le("filtroc")
        If Trim(mtabela) <> "" Then
            ' This slot sets its width before monta_list runs, whereas the others set it after the
            ' caption.
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_c", "", False, False)) Then
                listbox3c.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_c", "", False, False))
            End If
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3c, mtabela, fil4, "c", minicial, tfiltroc)
            Else
                listbox3c.EditValue = fil4
            End If
            temfiltro = True
            If listbox3c.Visible = True Then
                tfiltroc.Visible = True
            End If


            tfiltroc.Text = INI.INIRead(sPath, projeto, "nome_filtroc", "", False, False)
            mfil += "," & tfiltroc.Text & listbox3c.Text

        Else
            listbox3c.Visible = False
            tfiltroc.Visible = False
        End If

        minicial = INI.INIRead(sPath, projeto, "iniciaise", "", False, False)
        mtabela = le("filtrod")
        If Trim(mtabela) <> "" Then
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3d, mtabela, fil5, "d", minicial, tfiltrod)
            Else
                listbox3d.EditValue = fil5
            End If
            temfiltro = True
            If listbox3d.Visible = True Then
                tfiltrod.Visible = True
            End If


            tfiltrod.Text = INI.INIRead(sPath, projeto, "nome_filtrod", "", False, False)
            mfil += "," & tfiltrod.Text & listbox3d.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_d", "", False, False)) Then
                listbox3d.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_d", "", False, False))
            End If
        Else
            listbox3d.Visible = False
            tfiltrod.Visible = False
        End If

        minicial = INI.INIRead(sPath, projeto, "iniciaisf", "", False, False)
        mtabela = le("filtroe")
        If Trim(mtabela) <> "" Then
            If InStr(commandline, "args") = 0 Then
                monta_list(listbox3e, mtabela, fil6, "e", minicial, tfiltroe)
            Else
                listbox3e.EditValue = fil6
            End If
            temfiltro = True
            If listbox3e.Visible = True Then
                tfiltroe.Visible = True
            End If

            tfiltroe.Text = INI.INIRead(sPath, projeto, "nome_filtroe", "", False, False)
            mfil += "," & tfiltroe.Text & listbox3e.Text
            If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_e", "", False, False)) Then
                listbox3e.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_e", "", False, False))
            End If
        Else
            listbox3e.Visible = False
            tfiltroe.Visible = False
        End If

        ' Slots h, i and j are read only when vtem reports their key; otherwise the list and
        ' caption are hidden without calling le.
        If vtem("filtroh") Then
            minicial = INI.INIRead(sPath, projeto, "iniciaish", "", False, False)
            mtabela = le("filtroh")
            If Trim(mtabela) <> "" Then
                If InStr(commandline, "args") = 0 Then
                    ' Key filtroh and suffix "h" drive listbox3f and tfiltrof, taking preset fil7
                    ' from the tfiltro7 argument.
                    monta_list(listbox3f, mtabela, fil7, "h", minicial, tfiltrof)
                Else
                    listbox3f.EditValue = fil7
                End If
                temfiltro = True
                If listbox3f.Visible = True Then
                    tfiltrof.Visible = True
                End If

                tfiltrof.Text = INI.INIRead(sPath, projeto, "nome_filtroh", "", False, False)
                mfil += "," & tfiltrof.Text & listbox3f.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_h", "", False, False)) Then
                    listbox3f.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_h", "", False, False))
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
            minicial = INI.INIRead(sPath, projeto, "iniciaisi", "", False, False)
            mtabela = le("filtroi")
            If Trim(mtabela) <> "" Then
                If InStr(commandline, "args") = 0 Then
                    ' Slot i uses preset fil8 from tfiltro8, and slot j below uses fil9 from
                    ' tfiltro9.
                    monta_list(listbox3i, mtabela, fil8, "i", minicial, tfiltroi)
                Else
                    listbox3i.EditValue = fil8
                End If
                temfiltro = True
                If listbox3i.Visible = True Then
                    tfiltroi.Visible = True
                End If

                tfiltroi.Text = INI.INIRead(sPath, projeto, "nome_filtroi", "", False, False)
                mfil += "," & tfiltroi.Text & listbox3i.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_i", "", False, False)) Then
                    listbox3i.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_i", "", False, False))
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
            minicial = INI.INIRead(sPath, projeto, "iniciaisj", "", False, False)
            mtabela = le("filtroj")
            If Trim(mtabela) <> "" Then
                If InStr(commandline, "args") = 0 Then
                    monta_list(listbox3j, mtabela, fil9, "j", minicial, tfiltroj)
                Else
                    listbox3j.EditValue = fil9
                End If
                temfiltro = True
                If listbox3j.Visible = True Then
                    tfiltroj.Visible = True
                End If

                tfiltroj.Text = INI.INIRead(sPath, projeto, "nome_filtroj", "", False, False)
                mfil += "," & tfiltroj.Text & listbox3j.Text
                If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_j", "", False, False)) Then
                    listbox3j.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_j", "", False, False))
                End If
            Else
                listbox3j.Visible = False
                tfiltroj.Visible = False
            End If
        Else
            listbox3j.Visible = False
            tfiltroj.Visible = False
        End If

        ' The free-text widths come from tam_filtro7 and tam_filtro8; the numeric string is
        ' converted implicitly when it is assigned to Width.
        Dim xtam As String = INI.INIRead(sPath, projeto, "tam_filtro7", "", False, False)
        If IsNumeric(xtam) Then
            TextBox1.Width = xtam
        End If
        xtam = INI.INIRead(sPath, projeto, "tam_filtro8", "", False, False)
        If IsNumeric(xtam) Then
            TextBox2.Width = xtam
        End If
        ' A non-blank filtrolivre1 caption enables the first free-text filter, and its content
        ' comes from le("filtro7").
        If Trim(INI.INIRead(sPath, projeto, "filtrolivre1", "", False, False)) <> "" Then
            Label3.Text = Trim(INI.INIRead(sPath, projeto, "filtrolivre1", "", False, False))
            Label3.Visible = True
            TextBox1.Visible = True
            Dim mlivre As String = le("filtro7")
            temfiltro = True
            ' Content without the word "select" (in any case) is shown as literal text; otherwise
            ' it is run as a SQL query.
            If InStr(LCase(mlivre), "select") = 0 Then
                TextBox1.Text = mlivre
            Else
                ' ExecutaSQLScalar takes its query from a control, so a throwaway TextBox carries
                ' the SQL text. The scalar result passes through repq, then repc, before landing
                ' in TextBox1.
                Dim ctt As New TextBox
                ctt.Text = mlivre
                TextBox1.Text = nform.repc(nform.repq(nform.ExecutaSQLScalar(ctt, xstring(""), "", "", Nothing, "")), "", Nothing, Nothing)

            End If
        Else
            Label3.Visible = False
            TextBox1.Visible = False
        End If

        ' Same pattern for the second box: the filtrolivre2 caption gates it, and le("filtro8")
        ' supplies a literal or a query.
        If Trim(INI.INIRead(sPath, projeto, "filtrolivre2", "", False, False)) <> "" Then
            Label4.Text = Trim(INI.INIRead(sPath, projeto, "filtrolivre2", "", False, False))
            Label4.Visible = True
            TextBox2.Visible = True
            temfiltro = True
            Dim mlivre As String = le("filtro8")
            If InStr(LCase(mlivre), "select") = 0 Then
                TextBox2.Text = mlivre
            Else
                Dim ctt As New TextBox
                ctt.Text = mlivre
                TextBox2.Text = nform.repc(nform.repq(nform.ExecutaSQLScalar(ctt, xstring(""), "", "", Nothing, "")), "", Nothing, Nothing)

            End If
        Else
            Label4.Visible = False
            TextBox2.Visible = False
        End If

        ' The tab number is derived from the current tab's caption; Val then Trim turn it into the
        ' key suffix, so a tab number of 3 reads "tabpages3_filtros".
        Dim mtabn As String = acha_tabn(tabp.Text)
        Dim vex As String = ""
        vex = Trim(INI.INIRead(sPath, projeto, "tabpages" + Trim(Val(mtabn)) + "_filtros"))
        If Trim(vex) <> "" Then
            ' Entries are comma-separated filter names, for example "Filtro 2, Filtro 7". Each one
            ' is trimmed and matched exactly, and names not listed below are ignored.
            Dim ve As Object = Split(vex, ",")
            For i As Integer = 0 To UBound(ve)
                Select Case Trim(ve(i))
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
                    ' "Filtro 7" and "Filtro 8" each hide a free-text box together with a lookup
                    ' (listbox3i and listbox3j respectively), while "Filtro 9" hides listbox3f.
                    Case "Filtro 7"
                        Label3.Visible = False
                        TextBox1.Visible = False
                        tfiltroi.Visible = False
                        listbox3i.Visible = False
                        listbox3i.Text = "Todos"
                    Case "Filtro 8"
                        Label4.Visible = False
                        TextBox2.Visible = False
                        tfiltroj.Visible = False
                        listbox3j.Visible = False
                        listbox3j.Text = "Todos"
                    Case "Filtro 9"
                        tfiltrof.Visible = False
                        listbox3f.Visible = False
                        listbox3f.Text = "Todos"
                End Select
            Next
        End If


        ' Panel1 stays shown only if at least one of the nine lists or two text boxes is still
        ' visible after the per-tab hiding.
        If listbox3.Visible = False And listbox3a.Visible = False And listbox3b.Visible = False And listbox3c.Visible = False And
            listbox3d.Visible = False And listbox3e.Visible = False And listbox3f.Visible = False And listbox3i.Visible = False And
            listbox3j.Visible = False And TextBox1.Visible = False And TextBox2.Visible = False Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If

        ' The widths for slots d and e are applied a second time here, whether or not those slots
        ' were built.
        If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_d", "", False, False)) Then
            listbox3d.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_d", "", False, False))
        End If
        If IsNumeric(INI.INIRead(sPath, projeto, "tam_filtro_e", "", False, False)) Then
            listbox3e.Width = CInt(INI.INIRead(sPath, projeto, "tam_filtro_e", "", False, False))
        End If
        ' The form is set hidden before the follow-up calls run.
        Visible = False
        ' These three calls come only after every filter's visibility, text and width is settled,
        ' and emcarga is still True while they run.
        monta_status()
        acerta_local()
        salva_original()
        nform.emcarga = False
    End Sub

End Class
