Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Text.RegularExpressions.Regex
Imports System.Globalization.CultureInfo
Imports ActiveDatabaseSoftware.ActiveQueryBuilder

''' <summary>
''' Lists the indicator codes and, for the selected company, marks whether each has a row in the
''' estrutura table. It then evaluates the formulas in indicadores.txt for each chosen period and
''' company, and stores the results in the indicadores table.
''' </summary>
Public Class form_Indic
    ''' <summary>
    ''' Has 35 slots (0 to 34); carrega_tela fills 0 to 33, so slot 34 stays empty and is skipped by
    ''' its empty-string check.
    ''' </summary>
    Dim descri(34) As String
    ''' <summary>
    ''' Holds the lines of indicadores.txt, read at load time; the cell click handler scans them to
    ''' show where a code is used.
    ''' </summary>
    Dim ind() As String
    Private Sub form_Indicadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = form1.Text

        gtela = "Tela principal"
        Dim oresult As Object
        Dim csql As String
        csql = "Select nomeempresa from contabil_prosoft group by nomeempresa"
        oresult = form1.odatareader1(csql, Replace(LCase(form1.xstring("")), "indicadores.", "\contabil_prosoft\contabil_prosoft."), "", False)
        ' When no reader comes back, the form stays with empty combos and no grid, because
        ' carrega_tela and the file read below are skipped.
        If oresult Is Nothing Then
            MsgBox("Dados não configurados..")
            Exit Sub
        End If

        While oresult.Read()
            Combo2.Items.Add(Trim(oresult(0).ToString))
        End While
        Combo3.Items.Add(acha_idioma("Todos", Nothing, 0))


        csql = "Select anomes1 from contabil_prosoft group by anomes1 order by anomes1"
        oresult = form1.odatareader1(csql, Replace(LCase(form1.xstring("")), "indicadores.", "\contabil_prosoft\contabil_prosoft."), "", False)

        While oresult.Read()
            If InStr(oresult(0).ToString, "Sl") = 0 Then
                Combo3.Items.Add(Trim(oresult(0).ToString))
            End If

        End While
        ' With exactly two companies loaded, the second one (index 1) is selected and checked at
        ' once. Otherwise the text is set to the translated "Todas", which processar reads as all
        ' companies.
        If Combo2.Items.Count = 2 Then
            Combo2.Text = Combo2.Items(1)
            Call valida()
        Else
            Combo2.Text = acha_idioma("Todas", Nothing, 0)
        End If
        If Combo3.Items.Count > 2 Then
            Combo3.Text = Combo3.Items(0)
        End If
        ' Combo2.Text is set on both branches above, so the valida call inside carrega_tela does
        ' not hit its empty-company message here.
        carrega_tela()
        Dim cfile As String
        cfile = form1.propath & "\indicadores.txt"
        ind = File.ReadAllLines(cfile, System.Text.Encoding.Default)

        idioma(Me, "tela principal")
    End Sub
    ''' <summary>
    ''' Rebuilds the three grid columns (all with the internal name "nomeinterno") and loads one row
    ''' per filled descri entry. It then calls valida to fill the third column.
    ''' </summary>
    Sub carrega_tela()
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        GridView1.Columns.Add("nomeinterno", acha_idioma("Índice", Nothing, 0))
        GridView1.Columns.Add("nomeinterno", acha_idioma("Descrição", Nothing, 0))
        GridView1.Columns.Add("nomeinterno", acha_idioma("Vínculo", Nothing, 0))
        GridView1.Columns(1).Width = 500
        descri(0) = "LC1,Ativo Realizavel"
        descri(1) = "LC2,Ativo Circulante"
        descri(2) = "LC3,Passivo Financeiro"
        descri(3) = "LC4,Passivo Operacional"
        descri(4) = "BL5,(Ativo Realizável + Circulante)"
        descri(5) = "BL6,Ativo Permanente"
        descri(6) = "BL7,Passivo Circulante"
        descri(7) = "LS3,Estoques"
        descri(8) = "LS4,Fornecedores"
        descri(9) = "LS5,Compras"
        descri(10) = "BL8,Exigivel Longo Prazo"
        descri(11) = "BL9,Patrimônio Líquido"
        descri(12) = "BL10,Passivo Exigivel"
        descri(13) = "AT1,Ativo Realizável a Longo Prazo"
        descri(14) = "DER8,Receita Líquida"
        descri(15) = "DER9,Custo das Mercadorias Vendidas"
        descri(16) = "DER10,Lucro Bruto EBITDA"
        descri(17) = "DER11,Despesas com Vendas (Grupo Despesas)"
        descri(18) = "DER12,Despesas Gerais e Administrativas (Grupo Despesas)"
        descri(19) = "DER13,Outras Despesas (Grupo Despesas)"
        descri(20) = "DER14,LAIR"
        descri(21) = "DER15,Depreciação e Amortização (Grupo Despesas)"
        descri(22) = "DER16,Resultado Operacional EBIT"
        descri(23) = "DER17,Receita/Despesa não Operacional (Grupo Outras)"
        descri(24) = "DER18,LAIR"
        descri(25) = "DER19,Provisão p/IR (Grupo Outras)"
        descri(26) = "DER20,Contribuição Social (Grupo Outras)"
        descri(27) = "DER21,Resultado Líquido"
        descri(28) = "AT2,Ativo Total"
        descri(29) = "DER22,Receitas e Despesas Financeiras"
        descri(30) = "FIN1,Duplicatas Descontadas"
        descri(31) = "FIN2,Duplicatas a Receber"
        descri(32) = "FIN3,Endividamento Bancário"
        descri(33) = "FIN4,Endividamento Bancário Circulante"
        Dim ok As String()
        For i = 0 To UBound(descri)
            If descri(i) <> "" Then
                ' Each entry is split on commas into code and description, e.g. "DER11,Despesas
                ' com Vendas (Grupo Despesas)" gives "DER11" and the rest. A comma inside the
                ' description would cut it at that comma.
                ok = Split(descri(i), ",")
                Dim row As String() = New String() {ok(0), ok(1)}
                GridView1.Rows.Add(row)
            End If
        Next
        valida()

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a list of the second comma field of every indicadores.txt line whose text contains
    ''' the clicked code anywhere. The list is shown as " (A), (B)" after the row's description.
    ''' </summary>
    Private Sub GridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        If e.RowIndex >= 0 Then
            Dim cdesc As String = GridView1.Rows(e.RowIndex).Cells(0).Value
            Dim vartxt() As String
            Dim out1 As String
            out1 = ""
            For i = 0 To UBound(ind)
                vartxt = Split(ind(i), ",")
                ' This is a plain substring test on the whole line, so a code that appears in the
                ' group or name field also counts as a match.
                If InStr(ind(i), Trim(cdesc)) > 0 Then
                    If out1 <> "" Then
                        out1 = out1 & ","
                    End If
                    out1 = out1 & " (" & Trim(vartxt(1)) & ")"
                End If
            Next
            Label1.Text = GridView1.Rows(e.RowIndex).Cells(1).Value & " utilizado em: " & out1
        End If
    End Sub

    ''' <summary>
    ''' Opens the link editor modally for the clicked code and company, then repeats the valida
    ''' lookup for that one row. A found row becomes "Ok"; a row that is not found keeps its old
    ''' value.
    ''' </summary>
    Private Sub GridView1_CelldoubleContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellDoubleClick

        If e.RowIndex >= 0 Then
            Dim cdesc As String = GridView1.Rows(e.RowIndex).Cells(0).Value

            Dim vform As New form_indic_vinculos
            vform.empresa = Combo2.Text
            vform.vcod = cdesc
            vform.Label9.Text = cdesc

            vform.ShowDialog()
            Dim ret, csql As String
            ' The company text goes through acha_idioma before quoting, the same as in valida, so
            ' both lookups match the same estrutura rows.
            csql = "Select xls from estrutura where xls='" & cdesc & "' and (empresa='" & Replace(acha_idioma(Combo2.Text, Nothing, 0), "'", "''") & "')"
            ret = form1.ExecutaSQLScalar(csql, form1.xstring(""), "", "", Nothing, "")

            If Trim(ret) <> "" Then
                GridView1.Rows(e.RowIndex).Cells(2).Value = "Ok"
            End If


        End If

    End Sub

    Private Sub Combo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo2.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Sets each grid row's third cell to "Ok" when estrutura has a non-blank xls for that code and
    ''' the selected company, and to the translated "a REALIZAR" otherwise. With no company
    ''' selected, the cells are left untouched.
    ''' </summary>
    Sub valida()
        If Combo2.Text = "" Then
            MsgBox(acha_idioma("Empresa não selecionada!", Nothing, 0), MsgBoxStyle.Critical)
            Exit Sub
        End If

        For i = 0 To GridView1.Rows.Count - 1
            Dim cdesc As String
            cdesc = GridView1.Rows(i).Cells(0).Value
            Dim ret, csql As String
            Dim ret3 As String = ""

            csql = "Select xls from estrutura where xls='" & cdesc & "' and (empresa='" & Replace(acha_idioma(Combo2.Text, Nothing, 0), "'", "''") & "')"
            ret = form1.ExecutaSQLScalar(csql, form1.xstring(""), "", "", Nothing, "")
            If Trim(ret) <> "" Then
                GridView1.Rows(i).Cells(2).Value = "Ok"
            Else
                GridView1.Rows(i).Cells(2).Value = acha_idioma("a REALIZAR", Nothing, 0)
            End If


        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call processar()

    End Sub
    ''' <summary>
    ''' Requires a period and a company, and reads the formula file again on each run. For every
    ''' period × company pair it deletes the old indicadores rows, evaluates each formula line and
    ''' inserts the non-zero numeric results. All deletes and inserts share one connection, which is
    ''' closed in Finally.
    ''' </summary>
    Sub processar()

        If Trim(Combo3.Text) = "" Then
            MsgBox(acha_idioma("Período requerido! Selecione.", Nothing, 0))
            Exit Sub
        End If
        If Trim(Combo2.Text) = "" Then

            MsgBox(acha_idioma("Empresa requerida! Selecione.", Nothing, 0))
            Exit Sub
        End If
        Dim cfile As String
        cfile = form1.propath & "\indicadores.txt"
        Dim content() As String
        content = File.ReadAllLines(cfile, System.Text.Encoding.Default)


        Dim ret As String
        ret = ""
        Dim asl, asf As Integer
        asl = Combo3.SelectedIndex
        asf = Combo3.SelectedIndex
        If Combo3.Text = acha_idioma("Todos", Nothing, 0) Then
            asl = 1
            asf = Combo3.Items.Count - 1
        End If
        Dim asle, asfe As Integer
        asle = Combo2.SelectedIndex
        asfe = Combo2.SelectedIndex
        If Combo2.Text = acha_idioma("Todas", Nothing, 0) Then
            asle = 1
            asfe = Combo2.Items.Count - 1

        End If
        Dim ocon
        ocon = form1.oconexao(form1.xstring(""), "x", "", "")
        ocon.open()
        Try

        For ite1 = asl To asf
            Dim perio, ano, mes As String
            perio = Combo3.Items(ite1)
            ' The period text is taken as yyyymm: "202303" gives ano "2023" and mes "03".
            ano = Mid(Combo3.Items(ite1), 1, 4)
            mes = Mid(Combo3.Items(ite1), 5, 2)
            For ite3 = asle To asfe
                Dim empresa As String
                empresa = Combo2.Items(ite3)
                Dim csql As String
                Dim crun
                ' Deletes rows matching either the first six characters of the period or the full
                ' period text, so running again for the same pair replaces the earlier results
                ' instead of duplicating them.
                csql = "delete from indicadores where empresa='" & Replace(empresa, "'", "''") & "' and (anomes='" & Mid(perio, 1, 6) & _
                "' or anomes='" & perio & "')"
                crun = form1.ocommand(csql, ocon, "x", "", "", "")

                crun.ExecuteNonQuery()


                For i = 0 To UBound(content)
                    Dim ok As String()
                    ' Each line is read as group, name and formula, in fields 0, 1 and 2. The
                    ' formula is SQL text whose tokens are replaced with values before it is
                    ' executed.
                    ok = Split(content(i), ",")
                    If Trim(content(i)) <> "" Then
                        Label1.Text = "Atualizando Empresa: " & empresa & " período: " & perio & " Indicador: " & Trim(content(i))
                        Label1.Refresh()

                        Dim nomeindic = ok(1)
                        Dim grupoindic = ok(0)
                        Dim htm As String
                        htm = ok(2)
                        Dim vxls As String
                        vxls = htm
                        Dim flag3 As Boolean
                        Dim word3 As String
                        flag3 = False

                        word3 = ""
                        ' The trailing space makes sure a token at the very end of the formula is
                        ' still closed and looked up.
                        htm = htm & " "
                        For i3 = 1 To Len(htm)
                            ' Only uppercase A–Z and digits 0–9 build a token; any other character
                            ' ends it. Lowercase text is therefore never looked up.
                            If (Asc(Mid(htm, i3, 1)) >= 65 And Asc(Mid(htm, i3, 1)) <= 90) Or (Asc(Mid(htm, i3, 1)) >= 48 And Asc(Mid(htm, i3, 1)) <= 57) Then
                                word3 = word3 & Mid(htm, i3, 1)
                            Else
                                If Trim(word3) <> "" Then

                                    Dim prox, ocon22 As String
                                    ' A token found in estrutura for this company is replaced by
                                    ' the sum of vl in contabil_prosoft where column "nivel" plus
                                    ' the stored nivel equals the stored estrutural value, for
                                    ' this period and company.
                                    prox = "Select estrutural, nivel from estrutura where xls='" & word3 & "' and empresa='" & Replace(empresa, "'", "''") & "'"
                                    Dim ors3
                                    ors3 = form1.odatareader1(prox, form1.xstring(""), "", False)
                                    If ors3.read() Then

                                        ocon22 = "Select sum(vl) from contabil_prosoft where nivel" & Trim(ors3(1)) & "= '" & ors3(0) & "' and anomes1='" & perio & "' and (nomeempresa='" & Replace(empresa, "'", "''") & "')"

                                        Dim retvl
                                        retvl = form1.ExecutaSQLScalar(ocon22, Replace(LCase(form1.xstring("")), "indicadores.", "\contabil_prosoft\contabil_prosoft."), "", "", Nothing, "")
                                        ' A non-numeric sum abandons the whole formula: vxls
                                        ' becomes Nothing and token scanning stops for this line.
                                        If IsNumeric(retvl) = False Then
                                            vxls = Nothing
                                            Exit For
                                        Else
                                            ' Every occurrence of the token text is replaced, with
                                            ' a decimal comma turned into a point: a sum of 1500,5
                                            ' turns "LC1/LC3" into "1500.5/LC3".
                                            vxls = Replace(vxls, word3, Replace(CStr(retvl), ",", "."))
                                            word3 = ""
                                        End If


                                    Else
                                        ' A token with no estrutura row, such as an uppercase SQL
                                        ' keyword, is left in the formula unchanged.
                                        word3 = ""
                                    End If

                                End If

                            End If
                        Next

                        Dim valor As String
                        ' The substituted formula runs as a scalar query on the main connection
                        ' string. Only numeric, non-zero results are stored, so a zero indicator
                        ' simply has no row.
                        valor = form1.ExecutaSQLScalar(vxls, form1.xstring(""), "", "", Nothing, "")
                        If IsNumeric(valor) Then
                            If valor <> 0 Then
                                Dim ssql As String
                                ssql = "Insert into indicadores (nomeindic, grupoindic, anomes, ano, mes, empresa, valor) values ('" _
                                & nomeindic & "','" & grupoindic & "','" & perio & "','" & ano & "','" & mes & "','" & Replace(empresa, "'", "''") & "'," & Replace(valor, ",", ".") & ")"
                                Dim ors
                                ors = form1.ocommand(ssql, ocon, "x", "", "", "")
                                ors.ExecuteNonQuery()


                            End If

                        End If

                    End If

                Next
            Next
        Next
        Finally
            ' The connection is closed even when a query throws. The exception still propagates,
            ' so the finished label and success message are not shown in that case.
            ocon.close()
        End Try
        Label1.Text = "Finalizado."
        MsgBox("Atualizado com sucesso!")

    End Sub


End Class
