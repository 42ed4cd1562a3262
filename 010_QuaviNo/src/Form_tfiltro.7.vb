Imports DevExpress.XtraEditors

Partial Public Class Form_tfiltro
    Inherits Form

    ''' <summary>
    ''' The steps depend on their order. Command-line values are parsed first because each slot
    ''' below consumes one. All visibility decisions are made before Panel1 is decided.
    ''' monta_status, acerta_local and salva_original run last, against the settled controls.
    ''' </summary>
    Public Sub carrega_filtros()
        ' Raised for the whole load and lowered only on the last line, so code that reads
        ' form1.emcarga while the controls are being filled sees a load in progress.
        form1.emcarga = True

        Dim letra, cfiltro, cfiltro1, cfiltro2, cfiltro3, cfiltro4, cfiltro5, cfiltro6, cfiltro7, cfiltro8, cfiltro9, aux3, filtros As String
        Dim aux4 As Object
        Dim ini, msk As String
        Dim x As Object
        Dim tx As Integer
        Dim tstatus As String = ""
        ' Command is the process command line. Because the loop starts at index 2, pieces 0 and 1
        ' are never read. With /x/tfiltro1=A, the piece tfiltro1=A lands at index 2 and is the
        ' first one examined.
        x = Split(Command, "/")
        cfiltro = ""
        cfiltro1 = ""
        cfiltro2 = ""
        cfiltro3 = ""
        cfiltro4 = ""
        cfiltro5 = ""
        cfiltro6 = ""
        cfiltro7 = ""
        cfiltro8 = ""
        cfiltro9 = ""

        ' With fewer than three pieces no filter values were passed, and every cfiltroN stays
        ' empty.
        If UBound(x) >= 2 Then
            For tx = 2 To UBound(x)

                ' The key is matched case-insensitively anywhere in the piece, but Mid from
                ' position 10 drops the first nine characters of the trimmed piece. It therefore
                ' expects the eight-character key plus one separator, so tfiltro1=Centro gives
                ' Centro. A later piece with the same key overwrites an earlier one.
                If InStr(LCase(x(tx)), "tfiltro1") > 0 Then
                    cfiltro1 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro2") > 0 Then
                    cfiltro2 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro3") > 0 Then
                    cfiltro3 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro4") > 0 Then
                    cfiltro4 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro5") > 0 Then
                    cfiltro5 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro6") > 0 Then
                    cfiltro6 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro7") > 0 Then
                    cfiltro7 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro8") > 0 Then
                    cfiltro8 = Mid(Trim(x(tx)), 10)
                End If
                If InStr(LCase(x(tx)), "tfiltro9") > 0 Then
                    cfiltro9 = Mid(Trim(x(tx)), 10)
                End If

            Next
        End If
        filtros = ""

        ' le returns the slot's definition, and a blank result means the slot is unused. The INI
        ' letters run one step apart: this slot pairs filtro with iniciaisa, the next pairs
        ' filtroa with iniciaisb, and so on.
        cfiltro = le("filtro")
        ini = INIRead(form1.sPath, projeto, "iniciaisa", "", False, False)
        ' temfiltro ends True when any slot or free field is configured; the per-tab hiding
        ' further down does not clear it.
        temfiltro = False

        ' The first slot's definition is logged under the tag queryf before it is used.
        form1.grava_log("queryf", cfiltro, "", "")

        If Trim(cfiltro) <> "" Then
            ' The test is case-sensitive and looks anywhere in the command line. Without args,
            ' monta_list fills the list and receives the command-line value as its starting
            ' choice. With args, the list is not filled here and the raw value is put in
            ' EditValue.
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3, cfiltro, cfiltro1, "", ini, tfiltro)
            Else
                listbox3.EditValue = cfiltro1
            End If
            temfiltro = True
            ' The caption only follows the list into view. If the list is hidden at this point,
            ' the caption keeps whatever visibility it already had.
            If listbox3.Visible = True Then
                tfiltro.Visible = True
            End If
            ' The caption text is taken from nome_filtro whether or not the caption ends up
            ' visible.
            tfiltro.Text = (INIRead(form1.sPath, projeto, "nome_filtro", "", False, False))

            ' Caption and list text are joined with no separator, and each later slot appends
            ' after a comma.
            tstatus = tfiltro.Text & listbox3.Text

            ' The width is applied only when the INI value is numeric, so 150 sets 150 pixels,
            ' while a blank or text value leaves the designer width.
            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro", "", False, False))
                listbox3.Width = tx
            End If

        Else
            ' An unconfigured slot is hidden together with its caption.
            listbox3.Visible = False
            tfiltro.Visible = False
        End If
        ini = INIRead(form1.sPath, projeto, "iniciaisb", "", False, False)
        cfiltro = le("filtroa")


        If Trim(cfiltro) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3a, cfiltro, cfiltro2, "a", ini, tfiltroa)
            Else
                listbox3a.EditValue = cfiltro2
            End If
            temfiltro = True
            If listbox3a.Visible = True Then
                tfiltroa.Visible = True
            End If
            tfiltroa.Text = (INIRead(form1.sPath, projeto, "nome_filtroa", "", False, False))

            tstatus = tstatus & "," & tfiltroa.Text & listbox3a.Text

            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_a", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_a", "", False, False))
                listbox3a.Width = tx
            End If

        Else
            listbox3a.Visible = False
            tfiltroa.Visible = False

        End If

        ini = INIRead(form1.sPath, projeto, "iniciaisc", "", False, False)
        cfiltro = le("filtrob")


        If Trim(cfiltro) <> "" Then

            If InStr(Command, "args") = 0 Then
                monta_list(listbox3b, cfiltro, cfiltro3, "b", ini, tfiltrob)
            Else
                listbox3b.EditValue = cfiltro3
            End If
            temfiltro = True
            If listbox3b.Visible = True Then
                tfiltrob.Visible = True
            End If
            tfiltrob.Text = (INIRead(form1.sPath, projeto, "nome_filtrob", "", False, False))
            tstatus = tstatus & "," & tfiltrob.Text & listbox3b.Text
            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_b", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_b", "", False, False))
                listbox3b.Width = tx
            End If


        Else
            listbox3b.Visible = False
            tfiltrob.Visible = False
        End If

        ini = INIRead(form1.sPath, projeto, "iniciaisd", "", False, False)
        cfiltro = le("filtroc")


        If Trim(cfiltro) <> "" Then

            ' This slot sets its width before monta_list runs, whereas the other slots set it
            ' after filling.
            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_c", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_c", "", False, False))
                listbox3c.Width = tx
            End If
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3c, cfiltro, cfiltro4, "c", ini, tfiltroc)
            Else
                listbox3c.EditValue = cfiltro4
            End If
            temfiltro = True
            If listbox3c.Visible = True Then
                tfiltroc.Visible = True
            End If
            tfiltroc.Text = (INIRead(form1.sPath, projeto, "nome_filtroc", "", False, False))
            tstatus = tstatus & "," & tfiltroc.Text & listbox3c.Text
        Else
            listbox3c.Visible = False
            tfiltroc.Visible = False
        End If
        ini = INIRead(form1.sPath, projeto, "iniciaise", "", False, False)
        cfiltro = le("filtrod")


        If Trim(cfiltro) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3d, cfiltro, cfiltro5, "d", ini, tfiltrod)
            Else
                listbox3d.EditValue = cfiltro5
            End If
            temfiltro = True
            If listbox3d.Visible = True Then
                tfiltrod.Visible = True
            End If
            tfiltrod.Text = (INIRead(form1.sPath, projeto, "nome_filtrod", "", False, False))

            tstatus = tstatus & "," & tfiltrod.Text & listbox3d.Text

            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_d", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_d", "", False, False))
                listbox3d.Width = tx
            End If


        Else
            listbox3d.Visible = False
            tfiltrod.Visible = False
        End If
        ini = INIRead(form1.sPath, projeto, "iniciaisf", "", False, False)
        cfiltro = le("filtroe")


        If Trim(cfiltro) <> "" Then
            If InStr(Command, "args") = 0 Then
                monta_list(listbox3e, cfiltro, cfiltro6, "e", ini, tfiltroe)
            Else
                listbox3e.EditValue = cfiltro6
            End If
            temfiltro = True
            If listbox3e.Visible = True Then
                tfiltroe.Visible = True
            End If
            tfiltroe.Text = (INIRead(form1.sPath, projeto, "nome_filtroe", "", False, False))

            tstatus = tstatus & "," & tfiltroe.Text & listbox3e.Text

            If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_e", "", False, False)) Then
                tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_e", "", False, False))
                listbox3e.Width = tx
            End If

        Else
            listbox3e.Visible = False
            tfiltroe.Visible = False
        End If

        '*********************************************************************************************
        If vtem("filtroh") Then
            ' The last three slots are also gated by vtem. When vtem returns False for the key,
            ' the slot is hidden outright and le is not called.
            ini = INIRead(form1.sPath, projeto, "iniciaish", "", False, False)
            cfiltro = le("filtroh")


            If Trim(cfiltro) <> "" Then
                If InStr(Command, "args") = 0 Then
                    ' filtroh drives listbox3f and tfiltrof, takes tfiltro7 from the command line
                    ' and passes the suffix h, so its control letter differs from its INI letter.
                    monta_list(listbox3f, cfiltro, cfiltro7, "h", ini, tfiltrof)
                Else
                    listbox3f.EditValue = cfiltro7
                End If
                temfiltro = True
                If listbox3f.Visible = True Then
                    tfiltrof.Visible = True
                End If
                tfiltrof.Text = (INIRead(form1.sPath, projeto, "nome_filtroh", "", False, False))

                tstatus = tstatus & "," & tfiltrof.Text & listbox3f.Text

                If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_h", "", False, False)) Then
                    tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_h", "", False, False))
                    listbox3f.Width = tx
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
            ini = INIRead(form1.sPath, projeto, "iniciaisi", "", False, False)
            cfiltro = le("filtroi")


            If Trim(cfiltro) <> "" Then
                If InStr(Command, "args") = 0 Then
                    ' filtroi uses listbox3i with tfiltro8, and filtroj below uses listbox3j with
                    ' tfiltro9.
                    monta_list(listbox3i, cfiltro, cfiltro8, "i", ini, tfiltroi)
                Else
                    listbox3i.EditValue = cfiltro8
                End If
                temfiltro = True
                If listbox3i.Visible = True Then
                    tfiltroi.Visible = True
                End If
                tfiltroi.Text = (INIRead(form1.sPath, projeto, "nome_filtroi", "", False, False))

                tstatus = tstatus & "," & tfiltroi.Text & listbox3i.Text

                If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_i", "", False, False)) Then
                    tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_i", "", False, False))
                    listbox3i.Width = tx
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
            ini = INIRead(form1.sPath, projeto, "iniciaisj", "", False, False)
            cfiltro = le("filtroj")


            If Trim(cfiltro) <> "" Then
                If InStr(Command, "args") = 0 Then
                    monta_list(listbox3j, cfiltro, cfiltro9, "j", ini, tfiltroj)
                Else
                    listbox3j.EditValue = cfiltro9
                End If
                temfiltro = True
                If listbox3j.Visible = True Then
                    tfiltroj.Visible = True
                End If
                tfiltroj.Text = (INIRead(form1.sPath, projeto, "nome_filtroj", "", False, False))

                tstatus = tstatus & "," & tfiltroj.Text & listbox3j.Text

                If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_j", "", False, False)) Then
                    tx = CInt(INIRead(form1.sPath, projeto, "tam_filtro_j", "", False, False))
                    listbox3j.Width = tx
                End If

            Else
                listbox3j.Visible = False
                tfiltroj.Visible = False
            End If
        Else
            listbox3j.Visible = False
            tfiltroj.Visible = False
        End If

        '*********************************************************************************************
        'Campos para edição livres
        aux3 = INIRead(form1.sPath, projeto, "tam_filtro7", "", False, False)
        ' The numeric string is converted to an Integer on assignment, so 90 gives a width of 90
        ' pixels. Non-numeric text is skipped, as is the same check for TextBox2.
        If IsNumeric(aux3) Then
            TextBox1.Width = aux3
        End If
        aux3 = INIRead(form1.sPath, projeto, "tam_filtro8", "", False, False)
        If IsNumeric(aux3) Then
            TextBox2.Width = aux3
        End If

        ' A non-blank filtrolivre1 both enables the first free field and supplies its label text.
        ' The field's default comes from filtro7.
        If Trim(INIRead(form1.sPath, projeto, "filtrolivre1", "", False, False)) <> "" Then
            Label3.Text = Trim(INIRead(form1.sPath, projeto, "filtrolivre1", "", False, False))
            Label3.Visible = True
            TextBox1.Visible = True
            msk = le("filtro7")
            temfiltro = True
            ' A default containing select, in any letter case, is run as a scalar query, and its
            ' result passes through repq and then repc before display. Any other text is used as
            ' the literal default.
            If InStr(LCase(msk), "select") = 0 Then
                TextBox1.Text = msk

            Else
                TextBox1.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(msk, form1.xstring(""), "", "", Nothing, "")), "", Nothing, Nothing)

            End If
        Else
            Label3.Visible = False
            TextBox1.Visible = False
        End If

        ' The same rules apply to the second free field, using filtrolivre2, tam_filtro8 and
        ' filtro8.
        If Trim(INIRead(form1.sPath, projeto, "filtrolivre2", "", False, False)) <> "" Then
            Label4.Text = Trim(INIRead(form1.sPath, projeto, "filtrolivre2", "", False, False))
            Label4.Visible = True
            TextBox2.Visible = True
            temfiltro = True
            msk = le("filtro8")
            If InStr(LCase(msk), "select") = 0 Then
                TextBox2.Text = msk
            Else
                TextBox2.Text = form1.repc(form1.repq(form1.ExecutaSQLScalar(msk, form1.xstring(""), "", "", Nothing, "")), "", Nothing, Nothing)
            End If
        Else
            Label4.Visible = False
            TextBox2.Visible = False
        End If


        ' acha_tabn maps the current tab's caption to a value whose numeric part picks the INI
        ' key. Val followed by Trim turns 3 into the key tabpages3_filtros.
        letra = form1.acha_tabn(tabp.Text)

        filtros = Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(Val(letra)) & "_filtros"))

        If Trim(filtros) <> "" Then
            ' The setting is comma-separated and each entry is trimmed, so Filtro 1, Filtro 4
            ' hides slots one and four. Entries that match no case are ignored.
            aux4 = Split(filtros, ",")
            For tx = 0 To UBound(aux4)
                Select Case Trim(aux4(tx))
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
                        ' Filtro 7 hides both the first free field and the filtroi list. Filtro 8
                        ' below hides the second free field and the filtroj list, and Filtro 9
                        ' hides the filtroh list.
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

        ' The panel stays visible if any one of the nine lists or two free fields is still shown,
        ' after both the configuration checks and the per-tab hiding.
        If listbox3.Visible = False And listbox3a.Visible = False And listbox3b.Visible = False And
                listbox3c.Visible = False And listbox3d.Visible = False And
                listbox3e.Visible = False And
                listbox3f.Visible = False And
                listbox3i.Visible = False And
                listbox3j.Visible = False And
                TextBox1.Visible = False And TextBox2.Visible = False Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If

        ' The filtrod and filtroe widths are applied again here, after all hiding, from the same
        ' INI keys read above.
        If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_d", "", False, False)) Then
            listbox3d.Width = CInt(INIRead(form1.sPath, projeto, "tam_filtro_d", "", False, False))
        End If
        If IsNumeric(INIRead(form1.sPath, projeto, "tam_filtro_e", "", False, False)) Then
            listbox3e.Width = CInt(INIRead(form1.sPath, projeto, "tam_filtro_e", "", False, False))
        End If
        ' The form is hidden before the final routines run.
        Me.Visible = False
        ' These three run only after every visibility, value and width above is settled, in this
        ' order.
        monta_status()
        acerta_local()
        salva_original()
        ' Lowered only after the final routines, so they also run while emcarga is True.
        form1.emcarga = False
    End Sub
End Class
