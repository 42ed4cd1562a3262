Imports DevExpress.XtraTab
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports Devart.Data.Oracle
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports System.Windows.Forms
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient
Imports Sap.Data.Hana
Imports FirebirdSql.Data.FirebirdClient
Imports Devart.Data.MySql
Imports DevExpress.Map
Imports DevExpress.XtraBars
Imports System.Xml.XPath
Imports DevExpress.XtraRichEdit
Imports DevExpress.CodeParser
Imports DevExpress.XtraRichEdit.Utils
Imports System.Web.UI.WebControls

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expands #name# placeholders in x, one per pass, with values from the dtv table, the login,
    ''' working days, the filter form's fields, saved or prompted where-conditions, or form
    ''' controls. It returns "" for blank input and, on any error, whatever text has been built so
    ''' far. The lastname parameter is not read here.
    ''' </summary>
    Function repc(x As String, Optional lastname As String = "") As String
        If Trim(x) = "" Then
            Return ""
        End If
        Dim contl As Integer = 0
        Dim cont5 As String = ""
        Try
            ' The #variavel# check ignores case. Only the first dtv row whose valor equals -999999
            ' is used. Both #variavel# and #variavel1# take that row's columns, and then every
            ' "v_" is stripped from the whole string (case-sensitive), not just from the inserted
            ' values.
            If InStr(LCase(x), "#variavel#") > 0 Then
                For w = 0 To dtv.Rows.Count - 1
                    If dtv.Rows(w)("valor") = -999999 Then
                        x = Replace(x, "#variavel#", dtv.Rows(w)("variavel"), 1, -1, CompareMethod.Text)
                        x = Replace(x, "#variavel1#", dtv.Rows(w)("variavel1"), 1, -1, CompareMethod.Text)
                        x = x.Replace("v_", "")
                        Exit For

                    End If
                Next
            End If
            Dim x2 As String = LCase(INI.INIRead(Module1.spath, projeto, "formatdate", "", False, False))

            ' A bare "#" is one of the tests, so the loop runs while any # is left in x, or while
            ' "gauge_" or "label_" appears.
            While InStr(LCase(x), "#calendario") > 0 Or InStr(LCase(x), "#lookup") > 0 Or InStr(LCase(x), "#list") > 0 Or InStr(LCase(x), "#hora1") > 0 Or InStr(LCase(x), "#hora2") > 0 Or InStr(LCase(x), "#combo") > 0 Or InStr(LCase(x), "#combo") > 0 Or InStr(LCase(x), "gauge_") > 0 Or InStr(LCase(x), "label_") > 0 Or InStr(LCase(x), "#tfiltro") > 0 Or InStr(LCase(x), "#datagridview") > 0 Or InStr(LCase(x), "#") > 0 Or InStr(LCase(x), "#diasuteis#") > 0 Or InStr(LCase(x), "#login#") > 0
                contl = contl + 1

                ' Each pass handles only the first token. This counter bounds the loop when a pass
                ' leaves its token in place, and on the 20th pass x is returned with any remaining
                ' placeholders.
                If contl >= 20 Then
                    Return x

                End If

                ' Both values come from the text between the first two # signs. cont5 is that text
                ' after acha_filtro, and every test below is made on cont5. The tfiltro value
                ' branches and the tab page lookup replace "#" & cont6 & "#", the raw token, while
                ' the other branches replace the cont5 form.
                cont5 = acha_filtro(extrai(x))

                Dim cont6 As String = extrai(x)
                Try
                    ' This matches any token starting with "login". A blank xlogin falls back to
                    ' Environment.UserName.
                    If LCase(Mid(cont5, 1, 5)) = "login" Then

                        If Trim(xlogin) <> "" Then
                            x = x.Replace("#" & cont5 & "#", xlogin)
                        Else

                            x = x.Replace("#" & cont5 & "#", Environment.UserName)
                        End If
                        repc = x
                        Continue While
                    ElseIf LCase(Mid(cont5, 1, 9)) = "diasuteis" Then
                        Dim argdias As String = ""
                        ' Mid skips the 9 letters of "diasuteis" and one separator, so
                        ' "diasuteis_5" passes "5" to DiasUteis.
                        argdias = Mid(cont5, 11)
                        x = x.Replace("#" & cont5 & "#", DiasUteis(argdias))

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "hora1" Then

                        ' hora1 and hora2 take the text of the filter form's h2 and h4 fields.
                        x = x.Replace("#" & cont5 & "#", Form_tfiltro.h2.Text)

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "hora2" Then

                        x = x.Replace("#" & cont5 & "#", Form_tfiltro.h4.Text)

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "tfiltro_desc" Then

                        ' The _desc tokens take the displayed Text of listbox3 and listbox3a to
                        ' listbox3e. The plain tfiltro tokens further down take the same lists'
                        ' EditValue.
                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3.Text), "", Form_tfiltro.listbox3.Text))

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "tfiltro2_desc" Then

                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3a.Text), "", Form_tfiltro.listbox3a.Text))

                        repc = x
                        Continue While


                    ElseIf LCase(cont5) = "tfiltro3_desc" Then

                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3b.Text), "", Form_tfiltro.listbox3b.Text))

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "tfiltro4_desc" Then

                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3c.Text), "", Form_tfiltro.listbox3c.Text))

                        repc = x
                        Continue While


                    ElseIf LCase(cont5) = "tfiltro5_desc" Then

                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3d.Text), "", Form_tfiltro.listbox3d.Text))

                        repc = x
                        Continue While


                    ElseIf LCase(cont5) = "tfiltro6_desc" Then

                        x = x.Replace("#" & cont5 & "#", IIf(IsDBNull(Form_tfiltro.listbox3e.Text), "", Form_tfiltro.listbox3e.Text))

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "tfiltro" Then

                        ' tfiltro to tfiltro6 map to listbox3 and listbox3a to listbox3e, in
                        ' order. tfiltro7 and tfiltro8 take the trimmed text of TextBox1 and
                        ' TextBox2.
                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3.EditValue), "", Form_tfiltro.listbox3.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro2" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3a.EditValue), "", Form_tfiltro.listbox3a.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro3" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3b.EditValue), "", Form_tfiltro.listbox3b.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro4" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3c.EditValue), "", Form_tfiltro.listbox3c.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro5" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3d.EditValue), "", Form_tfiltro.listbox3d.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro6" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.listbox3e.EditValue), "", Form_tfiltro.listbox3e.EditValue))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro7" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.TextBox1.Text), "", Trim(Form_tfiltro.TextBox1.Text)))

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "tfiltro8" Then

                        x = x.Replace("#" & cont6 & "#", IIf(IsDBNull(Form_tfiltro.TextBox2.Text), "", Trim(Form_tfiltro.TextBox2.Text)))

                        repc = x
                        Continue While

                    ElseIf LCase(cont5) = "wher" Then
                        Dim texto As String = ""

                        ' With wher_salvar set to "True", the saved condition is reloaded and then
                        ' cleared if wher_ultdata is at least wher_dias days old. For example, a
                        ' save 10 days ago with wher_dias 7 gives 10 >= 7, so the user is asked
                        ' again. Without that setting the wher field keeps its value between
                        ' calls, so the prompt appears only while it is blank.
                        If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                            wher = Trim(INI.INIRead(Module1.spath, projeto, "wher_conteudo", "", False, False))
                            Dim ultdata As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_ultdata", "", False, False))
                            Dim itxt As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_dias", "", False, False))
                            If IsDate(ultdata) And IsNumeric(itxt) Then
                                If DateDiff(DateInterval.Day, CDate(ultdata), Now) >= itxt Then
                                    wher = ""
                                End If
                            End If
                        End If

                        texto = Trim(INI.INIRead(Module1.spath, projeto, "wher_texto", "Conteudo para condição Wher: ", False, False))

                        If Trim(wher) = "" Then
                            ' The prompt text comes from wher_texto and passes through
                            ' acha_idioma. When saving is on, the answer, even a blank one, is
                            ' written with the current time.
                            wher = InputBox(acha_idioma(texto, Nothing, 0), "")

                            If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                                INI.INIWrite(Module1.spath, projeto, "wher_conteudo", wher, False)
                                INI.INIWrite(Module1.spath, projeto, "wher_ultdata", Now, False)
                            End If
                        End If

                        x = x.Replace("#wher#", wher)

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "wher2" Then
                        Dim texto As String = ""

                        ' These are the same steps as wher, with their own wher_conteudo2 and
                        ' wher_texto2 keys but the shared wher_ultdata and wher_dias. Answering
                        ' any one of the three prompts with saving on therefore restarts the age
                        ' of all three saved values.
                        If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                            wher2 = Trim(INI.INIRead(Module1.spath, projeto, "wher_conteudo2", "", False, False))
                            Dim ultdata As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_ultdata", "", False, False))
                            Dim itxt As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_dias", "", False, False))
                            If IsDate(ultdata) And IsNumeric(itxt) Then
                                If DateDiff(DateInterval.Day, CDate(ultdata), Now) >= itxt Then
                                    wher2 = ""
                                End If
                            End If
                        End If

                        texto = Trim(INI.INIRead(Module1.spath, projeto, "wher_texto2", "Conteudo para condição Wher2: ", False, False))



                        If Trim(wher2) = "" Then
                            wher2 = InputBox(acha_idioma(texto, Nothing, 0), "")

                            If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                                INI.INIWrite(Module1.spath, projeto, "wher_conteudo2", wher2, False)
                                INI.INIWrite(Module1.spath, projeto, "wher_ultdata", Now, False)
                            End If
                        End If

                        x = x.Replace("#wher2#", wher2)

                        repc = x
                        Continue While
                    ElseIf LCase(cont5) = "wher3" Then
                        Dim texto As String = ""

                        If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                            wher3 = Trim(INI.INIRead(Module1.spath, projeto, "wher_conteudo3", "", False, False))
                            Dim ultdata As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_ultdata", "", False, False))
                            Dim itxt As String = Trim(INI.INIRead(Module1.spath, projeto, "wher_dias", "", False, False))
                            If IsDate(ultdata) And IsNumeric(itxt) Then
                                If DateDiff(DateInterval.Day, CDate(ultdata), Now) >= itxt Then
                                    wher3 = ""
                                End If
                            End If
                        End If

                        texto = Trim(INI.INIRead(Module1.spath, projeto, "wher_texto3", "Conteudo para condição Wher3: ", False, False))

                        If Trim(wher3) = "" Then
                            wher3 = InputBox(acha_idioma(texto, Nothing, 0), "")

                            If Trim(INI.INIRead(Module1.spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                                INI.INIWrite(Module1.spath, projeto, "wher_conteudo3", wher3, False)
                                INI.INIWrite(Module1.spath, projeto, "wher_ultdata", Now, False)
                            End If
                        End If

                        x = x.Replace("#wher3#", wher3)

                        repc = x
                        Continue While

                    End If
                Catch ex As Exception
                    ' A failing branch removes its placeholder and falls through to the control
                    ' lookup below with the same cont5.
                    x = x.Replace("#" & cont5 & "#", "")
                End Try

                Dim ctabpage As String = ""

                ' Tokens that start with "dt" get no replacement in this part.
                If LCase(Mid(cont5, 1, 2)) <> "dt" Then
                    If InStr(cont5, "#") > 0 Then

                        ' A name that still holds a # is looked up among the controls of tabp.
                        x = x.Replace("#" & cont5 & "#", acha_controle(cont5, tabp).Text)

                    Else

                        Dim name1 As String = ""

                        ' Parentheses are dropped from the name before it is split at "/".
                        name1 = Trim(Replace(Replace(cont5, "(", ""), ")", ""))

                        Try

                            Dim nomeinteiro As String = name1


                            Dim t1 As Integer = InStr(name1, "/")
                            Dim t2 As Integer = InStr(x, "/tabpage")

                            ' If x has no /tabpage marker, a name such as "edit1/x" is cut to
                            ' "edit1" and looked up on the tab page selected in TabControl1.
                            If t1 > 0 And t2 = 0 Then


                                name1 = Mid(name1, 1, t1 - 1)

                            End If

                            Dim indextab As Integer = TabControl1.SelectedTabPageIndex

                            ctabpage = Replace(name1, "/tabpage" & Trim(indextab + 1) & "/", "")

                            ' If x has a marker, it decides the page instead. For
                            ' "#/tabpage2/edit1#", t2 is the position of "/tabpage" and t3 is the
                            ' next "/" after it, so the digits between give "2" and indextab 1.
                            ' "/tabpage2/" is then removed from the full name, leaving "edit1",
                            ' which is cut again at any further "/".
                            If t2 > 0 Then

                                Dim t3 As Integer = InStr(t2 + 7, x, "/")

                                If t3 > 0 Then

                                    indextab = Trim(Mid(x, t2 + 8, t3 - (t2 + 8))) - 1
                                    Dim tabpage As String = "/" & Trim(Mid(x, t2 + 1, t3 - (t2 + 1))) & "/"

                                    Dim c4 As String = Trim(Mid(x, t2 + 1, t3 - (t2 + 1)))

                                    ctabpage = Replace(nomeinteiro, "/tabpage" & Trim(indextab + 1) & "/", "")

                                    t1 = InStr(ctabpage, "/")

                                    If t1 > 0 Then


                                        ctabpage = Mid(ctabpage, 1, t1 - 1)

                                    End If


                                End If

                            End If


                            ' The token is replaced with the Text of the matching control on the
                            ' chosen tab page, where TabPages is zero-based.
                            x = x.Replace("#" & cont6 & "#", acha_controle(ctabpage, TabControl1.TabPages(indextab)).Text)

                            Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim(indextab + 1) & "\" & "layout.ini"

                            acha_controle(name1, tabp)

                        Catch ex As Exception

                            ' A lookup error is logged with the text and the name, and x is
                            ' returned at once with the rest of its placeholders untouched.
                            grava_log("Erro-x-repc-4a= " & x, "name1= " & name1 & " " & ex.Message, "", "")

                            Return x

                        End Try

                    End If

                End If


            End While

            Return x

        Catch ex As Exception
            ' Any other failure also returns the partly replaced text rather than raising.
            Return x

        End Try

    End Function
    ''' <summary>
    ''' Returns the text between the first two # signs of k after every lowercase "parse" is
    ''' removed; for example, "a=#tfiltro# and b" gives "tfiltro". pp turns on at the first #,
    ''' characters are collected from the next one on, and the second # ends the scan. With fewer
    ''' than two # signs, the whole string minus "parse" is returned.
    ''' </summary>
    Function extrai(k As String)

        Dim pp, ff As Boolean
        pp = False

        k = Replace(k, "parse", "")
        extrai = k

        Dim conteudo As String = ""

        For w = 1 To Len(k)
            If Mid(k, w, 1) = "#" And pp = True Then

                extrai = conteudo
                Exit For

            End If
            If pp = True Then

                conteudo = conteudo & Mid(k, w, 1)

            End If

            If Mid(k, w, 1) = "#" And pp = False Then

                pp = True

            End If

        Next

    End Function

End Class
