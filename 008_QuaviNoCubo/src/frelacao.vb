''' <summary>
''' Measures, for each row of the pivot cube on the form held in tabp, how strongly two visible
''' facts move together across its columns, using Pearson's correlation. The load handler checks the
''' cube's axes and size limits and copies the values into a string matrix. In that matrix row 1
''' holds the column headers, column 1 holds the row labels, and each cube column fills two adjacent
''' cells, one per fact. It then reduces each matrix row to one coefficient, which intens turns into
''' a strength label for the grid. The grid rows are coloured by that label.
''' </summary>
Public Class frelacao

    Private Sub frelacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window takes its caption and icon from form1.
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        Dim AXC = New Form_ccubex
        Dim tp As Form_ccubex = CType(tabp.Controls.Item("form_ccubex"), Form_ccubex)
        ' The cube control comes from the Form_ccubex instance found under the key "form_ccubex"
        ' in tabp. Every value below is read from it.
        Dim axCCubeX1 As AxCCubeX4.AxContourCubeX = tp.dcube1n(tp)

        ' The columns are rebuilt by hand, so nothing depends on a data source. The three cells of
        ' each row are the label, the coefficient and the strength text.
        grid1.AutoGenerateColumns = False
        grid1.Rows.Clear()
        grid1.Columns.Clear()
        grid1.Columns.Add("campo", "Campo")
        grid1.Columns.Add("correlacao", "Correlação")
        grid1.Columns.Add("intensidade", "Intensidade")

        ' The horizontal axis needs at least one dimension to give a series to correlate. Without
        ' one the form closes before any data is read.
        If axCCubeX1.HAxis.Dims.Count = 0 Then
            MsgBox("Obrigatório haver um campo na COLUNA, preferencialmente referente a PERIODO!")
            Me.Close()
            Return
        End If


        Dim iZero As Object
        ' The loop bound is Length minus 1 when the first dimension shows totals, and Length
        ' itself when it does not. The loops below run inclusively up to that bound.
        If axCCubeX1.HAxis.Dims(0).NoTotals Then iZero = 0 Else iZero = 1
        Dim jZero As Object
        If axCCubeX1.VAxis.Dims.Count = 0 Then
            MsgBox("Obrigatório haver um campo na LINHA!")
            Me.Close()
            Return
        End If
        If axCCubeX1.VAxis.Dims(0).NoTotals Then jZero = 0 Else jZero = 1
        ' The matrix is sized for the limits checked below: rows 2 to 1002 for up to 1000 cube
        ' rows, and two cells per column starting at index 2.
        Dim myArray(1002, 43) As String
        Dim pos1 As Object = 2
        Dim n As Integer = 0
        'verifica tamanho do eixo vertical(linhas)
        Dim limiteVY As Object = axCCubeX1.VAxis.Length - jZero
        Dim limiteVX As Object = axCCubeX1.HAxis.Length - iZero
        ' eixo vertical (linhas)
        Dim tamV As Integer = 0
        ' The widest section is the one that carries a value for every nested dimension. Sections
        ' narrower than this width, such as subtotal sections, are skipped later.
        For i As Integer = 0 To limiteVY
            If axCCubeX1.VAxis.GetSection(i).CurrentWidth > tamV Then tamV = axCCubeX1.VAxis.GetSection(i).CurrentWidth
        Next
        'verifica tamanho do eixo horizontal(colunas)
        Dim tamH As Integer = 0
        For i As Integer = 0 To limiteVX
            If axCCubeX1.HAxis.GetSection(i).CurrentWidth > tamH Then tamH = axCCubeX1.HAxis.GetSection(i).CurrentWidth
        Next

        ' Both size checks run after the widths are measured, but before any cell value is copied.
        If limiteVY > 1000 Then
            Windows.Forms.MessageBox.Show(Form.ActiveForm, "Correlação roda até 1000 linhas!", projeto, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Me.Close()
            Return
        End If

        If limiteVX > 20 Then
            Windows.Forms.MessageBox.Show(Form.ActiveForm, "Correlação roda até 20 colunas!", projeto, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Hand)
            Me.Close()
            Return
        End If
        ' passa toodas linhas 
        For i As Integer = 0 To limiteVY
            ' The row label joins the section's values with "/". A date value gets a "." in front
            ' of it.
            Dim campo_vy As String = ""
            For j As Integer = 0 To axCCubeX1.VAxis.GetSection(i).CurrentWidth - 1
                Dim sp As String = ""
                If campo_vy <> "" Then
                    campo_vy = campo_vy + "/" ' este separa colunas campos
                End If
                If IsDate(axCCubeX1.VAxis.GetSection(i).GetValue(j)) = True Then sp = "."
                campo_vy = campo_vy & sp & Trim(axCCubeX1.VAxis.GetSection(i).GetValue(j))
            Next
            'coluna vertical (linhas)

            'passa todas colunas
            If axCCubeX1.VAxis.GetSection(i).CurrentWidth >= tamV Then
                ' n restarts for each row, so every row places the same cube column at the same
                ' matrix index.
                n = 0
                For j As Integer = 0 To limiteVX

                    ' Only full-width columns are copied, so narrower horizontal sections do not
                    ' become pairs.
                    If axCCubeX1.HAxis.GetSection(j).CurrentWidth >= tamH Then
                        Dim campo_total As Object = ""
                        For z As Integer = 0 To axCCubeX1.HAxis.GetSection(j).CurrentWidth - 1
                            If campo_total <> "" Then
                                campo_total = campo_total & "/" ' este separa campos com header total 
                            End If
                            campo_total = campo_total & Trim(axCCubeX1.HAxis.GetSection(j).GetValue(z))
                        Next

                        Dim m As Integer = 0
                        For Each igf As CCubeX4.IGridFact In axCCubeX1.VisibleFacts
                            Dim vlr As Object = axCCubeX1.GetViewCell(j, i).DisplayText(igf)
                            ' A blank cell counts as 0, so it still takes part in the sums instead
                            ' of being skipped.
                            If Len(Trim(vlr)) = 0 Then vlr = 0
                            'coloca dados no horizontal 
                            myArray(1, n + 2 + m) = campo_total
                            ' With two facts, cube column k lands in cells n+2 and n+3. For
                            ' example, the first kept column uses cells 2 and 3 and the second
                            ' uses cells 4 and 5.
                            myArray(pos1, n + 2 + m) = vlr

                            m = m + 1
                        Next
                        ' n grows by 2 for each kept column whatever the fact count. That matches
                        ' the two-cell pairing only when exactly two facts are visible.
                        n = n + 2
                    End If
                Next
                'coloca campo total residencia 1 linha
                myArray(pos1, 1) = campo_vy

                ' pos1 always points to the next free matrix row, so the rows that were filled run
                ' from 2 to pos1 − 1.
                pos1 = pos1 + 1 ' aumenta coluna myarray
            End If
        Next

        Dim qtvalor As Integer = axCCubeX1.VisibleFacts.Count
        ' Correlation needs exactly two facts. Any other count closes the form, even though the
        ' cells have already been copied.
        If qtvalor = 2 Then

            Dim col_total As Integer = 0
            Dim linha_total As Integer = 0
            If col_total > 0 Then
                linha_total = col_total
            Else
                linha_total = axCCubeX1.VAxis.Length
            End If

            Dim coluna_total As Integer = linha_total + 3

            Dim qt_linha As Integer
            ' qt_linha is the last filled cell index. With three kept columns, n is 6 and qt_linha
            ' is 7, so the pairs are (2,3), (4,5) and (6,7).
            qt_linha = n + 1

            Try
                For h As Integer = 2 To pos1 - 1

                    Dim tot_col1, tot_col2, soma_prod, dt_col1, dt_col2, prod_col1, prod_col2, qt_par As Double
                    qt_par = 0
                    tot_col1 = 0
                    tot_col2 = 0
                    soma_prod = 0
                    dt_col1 = 0
                    dt_col2 = 0
                    prod_col1 = 0
                    prod_col2 = 0
                    ' A pair is counted only when its first value is numeric, and qt_par counts
                    ' the pairs that are used.
                    For p As Integer = 2 To qt_linha Step 2
                        If IsNumeric(myArray(h, p)) Then
                            qt_par = qt_par + 1
                            tot_col1 = tot_col1 + CDbl(myArray(h, p))
                            tot_col2 = tot_col2 + CDbl(myArray(h, p + 1))
                            prod_col1 = prod_col1 + CDbl(myArray(h, p) ^ 2)
                            prod_col2 = prod_col2 + CDbl(myArray(h, p + 1) ^ 2)
                            soma_prod = soma_prod + (CDbl(myArray(h, p)) * CDbl(myArray(h, p + 1)))
                        End If

                    Next
                    Dim num, den As Double
                    ' Pearson's r = (nΣxy − ΣxΣy) / √((nΣy² − (Σy)²)(nΣx² − (Σx)²)), with qt_par
                    ' as n. For x = 1,2,3 and y = 2,4,6: num = 3·28 − 6·12 = 12 and den = √24·√6 =
                    ' 12, so r = 1.
                    num = (qt_par * (soma_prod)) - (tot_col1 * tot_col2) ' numerador
                    den = (Math.Sqrt(Math.Abs(((qt_par * prod_col2) - (tot_col2) ^ 2)))) * (Math.Sqrt((qt_par * prod_col1) - (tot_col1) ^ 2)) ' denominador
                    Dim angulo As Double = 0
                    ' When the denominator is 0, for instance because one series is constant, the
                    ' coefficient stays 0.
                    If den <> 0 Then
                        angulo = num / den
                    End If

                    ' Apostrophes are removed from the label before it is shown.
                    Dim titulo_valor As String = Replace(myArray(h, 1), "'", "")
                    grid1.ForeColor = Drawing.Color.Black
                    Dim valor As String() = {Trim(titulo_valor), FormatNumber(angulo, 2), intens(angulo)}
                    grid1.Rows.Add(valor)
                Next
                ' The colour follows the word in the strength text. Strong rows are green,
                ' moderate rows yellow and weak rows white.
                For r1 As Integer = 0 To grid1.RowCount - 1
                    If InStr(grid1.Rows(r1).Cells(2).Value, "Forte") > 0 Then
                        grid1.Rows(r1).DefaultCellStyle.BackColor = Drawing.Color.Green
                    End If

                    If InStr(grid1.Rows(r1).Cells(2).Value, "Moderada") > 0 Then
                        grid1.Rows(r1).DefaultCellStyle.BackColor = Drawing.Color.Yellow
                    End If
                    If InStr(grid1.Rows(r1).Cells(2).Value, "Fraca") > 0 Then
                        grid1.Rows(r1).DefaultCellStyle.BackColor = Drawing.Color.White
                    End If
                Next

                grid1.Columns(0).Width = 500
                grid1.Columns(1).Width = 100
                grid1.Columns(2).Width = 200

                ' The fixed widths add up to 800. A narrower grid is widened to 900, but never
                ' beyond the form width minus 50.
                If grid1.Columns(0).Width + grid1.Columns(1).Width + grid1.Columns(2).Width > grid1.Width Then
                    grid1.Width = grid1.Columns(0).Width + grid1.Columns(1).Width + grid1.Columns(2).Width + 100
                    If grid1.Width > Me.Width Then grid1.Width = Me.Width - 50
                End If

                grid1.Visible = True
            Catch ex As Exception
                ' On an error only the message is shown. The form stays open with any rows added
                ' so far.
                Windows.Forms.MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try

        Else
            Windows.Forms.MessageBox.Show(Form.ActiveForm, "Selecione somente DOIS valores para correlacionar!")
            Me.Close()
            Return
        End If

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' intens sorts the coefficient by its absolute value. At 0.7 or more it is "Forte", from 0.3
    ''' up to 0.7 "Moderada", and below that "Fraca". For example, 0.85 gives "Forte positiva" and
    ''' −0.5 gives "Moderada negativa".
    ''' </summary>
    Function intens(ByVal angulo As Object) As Object
        intens = ""
        If angulo >= 0.7 Or angulo <= -0.7 Then
            intens = "Forte"
        ElseIf (angulo >= 0.3 And angulo <= 0.7) Or (angulo <= -0.3 And angulo >= -0.7) Then
            intens = "Moderada"
        ElseIf (angulo < 0.3 Or angulo < -0.3) Then
            intens = "Fraca"
        End If
        ' Only values above 0 are labelled positive, so a coefficient of exactly 0 reads "Fraca
        ' negativa".
        If angulo > 0 Then
            intens &= " positiva"
        Else
            intens &= " negativa"
        End If
    End Function

End Class
