''' <summary>
''' Form that links an indicator account (vcod) of a company (empresa) to a drill-down of accounting
''' levels 1 to 6, plus individual account names in List15, and stores the links as rows in the
''' estrutura table.
''' </summary>
Public Class form_indic_vinculos
    ''' <summary>
    ''' Company key used in every query on this form; it is read during Load, so it must be filled
    ''' before the form is shown.
    ''' </summary>
    Public empresa As String = ""
    ''' <summary>
    ''' Account code being linked. It is shown in Label1, and Save reads it back from there as the
    ''' xls key.
    ''' </summary>
    Public vcod As String = ""
    Private Sub form_vinculos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = form1.Icon

        Me.Text = form1.Text
        ' The sign choice stored in the sinal column: empty or "Inverter".
        Combo1.Items.Clear()
        Combo1.Items.Add("")
        Combo1.Items.Add("Inverter")
        Combo1.Text = ""
        Dim i As Integer, racional As Integer = 79
        i = 0
        limpa("todos")
        ' monta_lista returns False only when the company has no prepared level-1 data, and the
        ' form then closes straight away.
        If monta_lista() Then
            Label2.Text = empresa
        Else
            Me.Close()
        End If

    End Sub
    Public Sub limpa(txt As String)

        If txt = "todos" Then
            List1.Items.Clear()
            List2.Items.Clear()
            List3.Items.Clear()
            List4.Items.Clear()
            List5.Items.Clear()
            List6.Items.Clear()
            List15.Items.Clear()
        Else
            If txt = "2" Then
                List3.Items.Clear()
                List4.Items.Clear()
                List5.Items.Clear()
                List6.Items.Clear()

            Else
                If txt = "1" Then
                    List2.Items.Clear()
                    List3.Items.Clear()
                    List4.Items.Clear()
                    List5.Items.Clear()
                    List6.Items.Clear()
                Else
                    If txt = "3" Then
                        List4.Items.Clear()
                        List5.Items.Clear()
                        List6.Items.Clear()
                    Else
                        If txt = "4" Then
                            List5.Items.Clear()
                            List6.Items.Clear()
                        Else
                            If txt = "5" Then

                                List6.Items.Clear()
                            End If
                        End If

                    End If
                End If
            End If
        End If

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills List1 and then restores any saved link for vcod by replaying the selections level by
    ''' level. Returns False only when contabil_prosoft has no level-1 rows for the company.
    ''' </summary>
    Function monta_lista()
        Dim dr As Object, nivel As String
        Dim temdados As Boolean = True
        Dim ncaixa As Integer
        Dim linha, x, estrutura As String
        Dim xnivel As String, dic As ListBox
        Dim i1, i2, i3, i4 As Integer
        Dim drnivel, drconta As Object
        Dim nestrutura As String
        List1.Items.Clear()
        linha = "Select nivel1 from contabil_prosoft where nomeempresa='" & aspas(empresa) & "' group by nivel1 order by nivel1"
        ' The connection text from form1.xstring is lowercased, and then its "indicadores."
        ' segment is rewritten to point at the contabil_prosoft database.
        dr = form1.odatareader1(linha, Replace(LCase(form1.xstring("")), "indicadores.", "contabil_prosoft\contabil_prosoft."), "", False)
        Do While dr.read
            List1.Items.Add(Trim(snull(dr(0), "")))
        Loop
        If List1.Items.Count = 0 Then
            MsgBox("Não existem dados preparados da empresa " & Trim(empresa), MsgBoxStyle.Critical)
            temdados = False
            Return temdados
        End If
        linha = "Select contadre, descricao from dre_titulo where codempresa='" & aspas(empresa) & "'"
        dr = form1.odatareader1(linha, Replace(LCase(form1.xstring("")), "indicadores.", "dre_prosoft\dre_prosoft."), "", False)
        Do While dr.read
            ' Pads the DRE code to 15 columns before the description, so code "3.01" (4 chars)
            ' gets 11 spaces.
            List1.Items.Add(dr(0) & StrDup(15 - Len(Trim(dr(0))), " ") & dr(1))
        Loop

        ncaixa = 0
        Dim xnumero As Double = 0
        ncaixa = ncaixa + 1

        Label1.Text = vcod
        x = vcod
        ' Reads the saved link rows for this account. Only the first row returned is used below,
        ' for its sign and level-1 value.
        linha = "Select * from estrutura where (empresa='" & aspas(empresa) & "') and xls='" & aspas(x) & "'"
        dr = form1.odatareader1(linha, form1.xstring(""), "", False)
        ' Clears levels 3 to 6 before any old selection is replayed.
        limpa("2")
        List1.SelectedItems.Clear()
        i1 = 0
        i2 = 0
        i3 = 0
        nestrutura = ""
        nivel = ""
        xnivel = ""
        If dr.read Then
            If Trim(snull(dr("sinal"), "")) <> "" Then
                Combo1.Text = dr("sinal")
            Else
                Combo1.Text = ""
            End If
            estrutura = Trim(dr("nivel"))
            If estrutura <> 7 Then
                nivel = "nivel" & Trim(estrutura)
            Else
                nivel = "nome"
            End If


            If dr("nivel1") <> "" Then

                For i1 = 0 To List1.Items.Count - 1

                    If Trim(dr("nivel1")) = Trim(List1.Items(i1)) Then
                        List1.SetSelected(i1, True)
                        ' Selecting an item does not raise Click, so seleciona is called by hand
                        ' to fill List2 before level 2 can be matched.
                        seleciona(List1, 1)
                        ' Order matters: each level's list exists only after seleciona ran on the
                        ' level above. Only the first stored row per level is read, so at most one
                        ' item is reselected at each level.
                        For i4 = 2 To 6
                            linha = "Select estrutural from estrutura where (empresa='" & aspas(empresa) & "') and xls='" & aspas(x) & "' and nivel='" & Trim(i4) & "'"
                            drnivel = form1.odatareader1(linha, form1.xstring(""), "", False)
                            If drnivel.read Then
                                dic = pegalist(i4)
                                For i2 = 0 To dic.Items.Count - 1
                                    If Trim(drnivel("estrutural")) = Trim(dic.Items(i2)) Then
                                        dic.SetSelected(i2, True)
                                        seleciona(dic, i4)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next

                        Exit For
                    End If
                Next
                ' If the saved level-1 value is no longer in List1, nothing is restored, but the
                ' form still opens.
                If List1.SelectedItems.Count = 0 Then
                    Return temdados
                End If
                ' Level 15 holds individual account names. These are matched in List15, which the
                ' last seleciona call filled.
                linha = "Select estrutural from estrutura where (empresa='" & aspas(empresa) & "') and xls='" & aspas(x) & "' and nivel='" & "15" & "'"
                drconta = form1.odatareader1(linha, form1.xstring(""), "", False)
                If drconta.read Then
                    dic = pegalist(15)

                    For i3 = 0 To dic.Items.Count - 1
                        If Trim(drconta("estrutural")) = Trim(dic.Items(i3)) Then
                            dic.SetSelected(i3, True)
                            Exit For
                        End If
                    Next
                End If
            End If

        End If
        Return temdados
    End Function
    ''' <summary>
    ''' Maps a level number to its ListBox. Any value other than 1 to 6 (15, and also 7) returns
    ''' List15.
    ''' </summary>
    Function pegalist(niv As Integer) As ListBox
        Select Case niv
            Case 1
                Return List1
            Case 2
                Return List2
            Case 3
                Return List3
            Case 4
                Return List4
            Case 5
                Return List5
            Case 6
                Return List6
            Case Else
                Return List15
        End Select
    End Function
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. D'Agua becomes
    ''' D''Agua.
    ''' </summary>
    Private Function aspas(valor As Object) As String
        Return Replace(CStr(valor), "'", "''")
    End Function
    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click


        seleciona(List1, 1)
    End Sub
    ''' <summary>
    ''' Repopulates the next level and List15 from the current selection of the given level.
    ''' </summary>
    Sub seleciona(list As ListBox, num As Integer)
        Dim linha, x As String
        Dim dr As Object, i As Integer
        ' Drops every level below num, because their contents depended on the old selection.
        limpa(num)
        list.Enabled = True
        x = ""
        ' Builds the IN list from all selected items. Selecting A and B'C gives 'A','B''C'.
        For i = 0 To list.SelectedItems.Count - 1
            If x <> "" Then
                x = x & ","
            End If
            x = x & "'" & aspas(list.SelectedItems(i)) & "'"
        Next
        linha = "Select nivel" & Trim(num + 1) & " from contabil_prosoft where nomeempresa='" & aspas(empresa) & "' and nivel" & Trim(num) & " in (" & Trim(x) & ") group by nivel" & Trim(num + 1)
        dr = form1.odatareader1(linha, Replace(LCase(form1.xstring("")), "indicadores.", "contabil_prosoft\contabil_prosoft."), "", False)
        Do While dr.read
            ' For num 6, the next level is 7, which pegalist maps to List15. That list is then
            ' cleared and refilled just below.
            pegalist(num + 1).Items.Add(Trim(snull(dr(0), "")))
        Loop
        List15.Items.Clear()
        ' List15 gets the distinct account names under the selected items at this level, whatever
        ' level was clicked.
        linha = "Select nome from  contabil_prosoft where nomeempresa='" & aspas(empresa) & "' and nivel" & Trim(num) & " in (" & Trim(x) & ") group by nome"
        dr = form1.odatareader1(linha, Replace(LCase(form1.xstring("")), "indicadores.", "contabil_prosoft\contabil_prosoft."), "", False)

        Do While dr.read

            List15.Items.Add(Trim(snull(dr(0), "")))

        Loop

    End Sub

    Private Sub List2_Click(sender As Object, e As EventArgs) Handles List2.Click
        seleciona(List2, 2)
    End Sub

    Private Sub List3_Click(sender As Object, e As EventArgs) Handles List3.Click
        seleciona(List3, 3)
    End Sub

    Private Sub List4_Click(sender As Object, e As EventArgs) Handles List4.Click
        seleciona(List4, 4)
    End Sub

    Private Sub List5_Click(sender As Object, e As EventArgs) Handles List5.Click
        seleciona(List5, 5)
    End Sub

    Private Sub List6_Click(sender As Object, e As EventArgs) Handles List6.Click
        seleciona(List6, 6)
    End Sub

    ''' <summary>
    ''' Replaces all saved rows for the account shown in Label1 with the current selections, then
    ''' closes the form.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim dr, ddr, resp As Object, i, nitem As Integer
        Dim dic As ListBox, xnivel As Integer
        Dim cconta, selinha As String
        cconta = Me.Label1.Text
        ' "Conta" is treated like an empty label, meaning no account has been chosen.
        If cconta = "" Or cconta = "Conta" Then
            MsgBox("Você deve selecionar um item do grid DRE, ao lado esquerdo da tela!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        selinha = ""
        ' Only the first selected level-1 item is kept. Its value is written into the nivel1
        ' column of every inserted row.
        For i = 0 To List1.SelectedItems.Count - 1
            selinha = List1.SelectedItems(i)
            Exit For
        Next
        resp = False
        nitem = 0
        ' nitem counts the levels that have more than one item selected. With two items in List2
        ' and two in List4, nitem is 2 and the save is refused.
        If List1.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If List2.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If List3.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If List4.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If List5.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If List6.SelectedItems.Count > 1 Then
            nitem = nitem + 1
        End If
        If nitem > 1 Then
            MsgBox("Somente um nível pode ter múltiplas seleções!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        dr = form1.odatareader1("Select * from estrutura where (empresa='" & aspas(empresa) & "') and xls='" & aspas(cconta) & "'", form1.xstring(""), "", False)
        xnivel = 0
        ' An existing row means this is an update. The old rows are deleted through the same
        ' helper, and xnivel = 1 picks the "altered" message.
        If dr.read Then
            dr = form1.odatareader1("delete from estrutura where (empresa='" & aspas(empresa) & "') and xls='" & aspas(cconta) & "'", form1.xstring(""), "", False)
            xnivel = 1
        End If
        ' Writes one row per selected item, from level 6 up to level 1, with nivel set to the
        ' level number and the current sign. planocontas is always written empty.
        For i = 6 To 1 Step -1
            Dim j As Integer
            dic = pegalist(i)
            If dic.SelectedItems.Count > 0 Then
                For j = 0 To dic.SelectedItems.Count - 1
                    Dim xacaixa As String = ""
                    Dim alinha As String = "Insert into estrutura (empresa, estrutural, xls, nivel, sinal, planocontas, nivel1) values ('" & aspas(empresa) & "','" & aspas(dic.SelectedItems(j)) & "','" & aspas(cconta) & "'," & Trim(i) & ",'" & aspas(Me.Combo1.Text) & "','" & xacaixa & "','" & aspas(selinha) & "')"
                    ddr = form1.odatareader1(alinha, form1.xstring(""), "", False)
                Next
            End If
        Next
        ' Selected account names are stored with nivel 15, the level that monta_lista reads back
        ' into List15.
        If List15.SelectedItems.Count > 0 Then
            Dim j As Integer
            For j = 0 To List15.SelectedItems.Count - 1
                Dim xacaixa As String = ""
                Dim alinha As String = "Insert into estrutura (empresa, estrutural, xls, nivel, sinal, planocontas, nivel1) values ('" & aspas(empresa) & "','" & aspas(List15.SelectedItems(j)) & "','" & aspas(cconta) & "'," & "15" & ",'" & aspas(Me.Combo1.Text) & "','" & xacaixa & "','" & aspas(selinha) & "')"
                ddr = form1.odatareader1(alinha, form1.xstring(""), "", False)
            Next
        End If
        If xnivel = 1 Then
            MsgBox("Dados alterados com sucesso!", MsgBoxStyle.Information)
        Else
            MsgBox("Dados gravados com sucesso!", MsgBoxStyle.Information)
        End If

        Me.Close()

    End Sub
End Class
