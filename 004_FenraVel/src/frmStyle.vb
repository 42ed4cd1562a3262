' Edits the conditional-format rules of one field (campo) in a grid and stores them in a
' pipe-separated ini file, one rule per line. The Load handler builds the grid columns in a fixed
' order, works out the file path from the selected tab, and turns each stored line into a row. The
' Save handler builds the same path and writes the rows back in the same field order. Load, Save
' and the cell handlers all address columns by index, so adding or reordering a column means
' changing all of them together.
Imports System.IO

Public Class frmStyle
    ''' <summary>
    ''' Name of the field whose rules are edited; it appears in the label, the file name and each
    ''' saved line, and is left out of the list sent to frmStyleCampos.
    ''' </summary>
    Dim campo As String
    ''' <summary>
    ''' Optional second name: any non-empty value hides three columns, and one containing
    ''' "_variation" makes Load multiply numeric values by 100 and Save divide them by 100.
    ''' </summary>
    Dim campox As String
    ''' <summary>
    ''' Grid whose rows supply the field names offered by the Abrir link; it stays Nothing when the
    ''' caller leaves it out.
    ''' </summary>
    Dim gridviewx As DataGridView
    Sub New(ByVal campo1 As String, Optional campo2 As String = "", Optional gridviewy As DataGridView = Nothing)
        InitializeComponent()
        campo = campo1
        campox = campo2
        gridviewx = gridviewy
        Labelcontrol1.Text = acha_idioma("Campo: ", Nothing, 0) & campo
    End Sub

    ''' <summary>
    ''' Counter used to label loaded rows "Regra0", "Regra1" and so on; it only advances for lines
    ''' that have a condition code.
    ''' </summary>
    Dim regra As Integer = 0
    Private Sub frmStyle_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        GridView1.AutoGenerateColumns = False
        GridView1.Columns.Clear()
        GridView1.Rows.Clear()

        GridView1.Columns.Clear()

        ' Columns are added in a fixed order that later code reads by index: 0 regra, 1 condicao,
        ' 2 valor1, 3 valor2, 4 celula, 5 totalcelula, 6 grandcelula, 7 corletra, 8 corfundo, 9
        ' fonte, 10 formatar, 11 todalinha, 12 outro, 13 complemento, 14 the second condicao.
        GridView1.Columns.Add("regra", acha_idioma("Regra", Nothing, 0))

        Dim condicao As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
        condicao.HeaderText = acha_idioma("Condição", Nothing, 0)
        condicao.Name = "condicao"

        ' The item order here differs from the stored codes: Load and Save map "menor ou igual" to
        ' 8 and "maior ou igual" to 7.
        condicao.Items.Add(acha_idioma("nenhum", Nothing, 0))
        condicao.Items.Add(acha_idioma("igual", Nothing, 0))
        condicao.Items.Add(acha_idioma("diferente", Nothing, 0))
        condicao.Items.Add(acha_idioma("entre", Nothing, 0))
        condicao.Items.Add(acha_idioma("não entre", Nothing, 0))
        condicao.Items.Add(acha_idioma("menor", Nothing, 0))
        condicao.Items.Add(acha_idioma("maior", Nothing, 0))
        condicao.Items.Add(acha_idioma("menor ou igual", Nothing, 0))
        condicao.Items.Add(acha_idioma("maior ou igual", Nothing, 0))

        GridView1.Columns.Add(condicao)

        GridView1.Columns.Add("valor1", acha_idioma("Valor 1", Nothing, 0))

        GridView1.Columns.Add("valor2", acha_idioma("Valor 2", Nothing, 0))

        GridView1.Columns(2).Width = 100
        GridView1.Columns(3).Width = 100

        Dim celula As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        celula.HeaderText = acha_idioma("Celula", Nothing, 0)
        celula.Name = "celula"

        GridView1.Columns.Add(celula)

        GridView1.Columns(4).Width = 100

        Dim celulat As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        celulat.HeaderText = acha_idioma("Total da Celula", Nothing, 0)
        celulat.Name = "totalcelula"

        GridView1.Columns.Add(celulat)

        Dim grandcel As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        grandcel.HeaderText = acha_idioma("Total geral da Celula", Nothing, 0)
        grandcel.Name = "grandcelula"

        GridView1.Columns.Add(grandcel)

        ' With a second field name, the total checkboxes and the rule label column are hidden but
        ' still present, so the column indexes do not shift.
        If campox <> "" Then
            celulat.Visible = False
            grandcel.Visible = False
            GridView1.Columns(0).Visible = False
        End If

        Dim corletra As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
        corletra.HeaderText = acha_idioma("Cor da letra", Nothing, 0)
        corletra.Name = "corletra"

        corletra.Items.Add("AliceBlue")
        corletra.Items.Add("AntiqueWhite")
        corletra.Items.Add("Aqua")
        corletra.Items.Add("Aquamarine")
        corletra.Items.Add("Azure")
        corletra.Items.Add("Beige")
        corletra.Items.Add("Bisque")
        corletra.Items.Add("Black")
        corletra.Items.Add("BlanchedAlmond")
        corletra.Items.Add("Blue")
        corletra.Items.Add("BlueViolet")
        corletra.Items.Add("Brown")
        corletra.Items.Add("BurlyWood")
        corletra.Items.Add("CadetBlue")
        corletra.Items.Add("Chartreuse")
        corletra.Items.Add("Chocolate")
        corletra.Items.Add("Coral")
        corletra.Items.Add("CornflowerBlue")
        corletra.Items.Add("Cornsilk")
        corletra.Items.Add("Crimson")
        corletra.Items.Add("Cyan")
        corletra.Items.Add("DarkBlue")
        corletra.Items.Add("DarkCyan")
        corletra.Items.Add("DarkGoldenrod")
        corletra.Items.Add("DarkGray")
        corletra.Items.Add("DarkGreen")
        corletra.Items.Add("DarkKhaki")
        corletra.Items.Add("DarkMagenta")
        corletra.Items.Add("DarkOliveGreen")
        corletra.Items.Add("DarkOrange")
        corletra.Items.Add("DarkOrchid")
        corletra.Items.Add("DarkRed")
        corletra.Items.Add("DarkSalmon")
        corletra.Items.Add("DarkSeaGreen")
        corletra.Items.Add("DarkSlateBlue")
        corletra.Items.Add("DarkSlateGray")
        corletra.Items.Add("DarkTurquoise")
        corletra.Items.Add("DarkViolet")
        corletra.Items.Add("DeepPink")
        corletra.Items.Add("DeepSkyBlue")
        corletra.Items.Add("DimGray")
        corletra.Items.Add("DodgerBlue")
        corletra.Items.Add("Firebrick")
        corletra.Items.Add("FloralWhite")
        corletra.Items.Add("ForestGreen")
        corletra.Items.Add("Fuchsia")
        corletra.Items.Add("Gainsboro")
        corletra.Items.Add("GhostWhite")
        corletra.Items.Add("Gold")
        corletra.Items.Add("Goldenrod")
        corletra.Items.Add("Gray")
        corletra.Items.Add("Green")
        corletra.Items.Add("GreenYellow")
        corletra.Items.Add("Honeydew")
        corletra.Items.Add("HotPink")
        corletra.Items.Add("IndianRed")
        corletra.Items.Add("Indigo")
        corletra.Items.Add("Ivory")
        corletra.Items.Add("Khaki")
        corletra.Items.Add("Lavender")
        corletra.Items.Add("LavenderBlush")
        corletra.Items.Add("LawnGreen")
        corletra.Items.Add("LemonChiffon")
        corletra.Items.Add("LightBlue")
        corletra.Items.Add("LightCoral")
        corletra.Items.Add("LightCyan")
        corletra.Items.Add("LightGoldenrodYellow")
        corletra.Items.Add("LightGray")
        corletra.Items.Add("LightGreen")
        corletra.Items.Add("LightPink")
        corletra.Items.Add("LightSalmon")
        corletra.Items.Add("LightSeaGreen")
        corletra.Items.Add("LightSkyBlue")
        corletra.Items.Add("LightSlateGray")
        corletra.Items.Add("LightSteelBlue")
        corletra.Items.Add("LightYellow")
        corletra.Items.Add("Lime")
        corletra.Items.Add("LimeGreen")
        corletra.Items.Add("Linen")
        corletra.Items.Add("Magenta")
        corletra.Items.Add("Maroon")
        corletra.Items.Add("MediumAquamarine")
        corletra.Items.Add("MediumBlue")
        corletra.Items.Add("MediumOrchid")
        corletra.Items.Add("MediumPurple")
        corletra.Items.Add("MediumSeaGreen")
        corletra.Items.Add("MediumSlateBlue")
        corletra.Items.Add("MediumSpringGreen")
        corletra.Items.Add("MediumTurquoise")
        corletra.Items.Add("MediumVioletRed")
        corletra.Items.Add("MidnightBlue")
        corletra.Items.Add("MintCream")
        corletra.Items.Add("MistyRose")
        corletra.Items.Add("Moccasin")
        corletra.Items.Add("NavajoWhite")
        corletra.Items.Add("Navy")
        corletra.Items.Add("OldLace")
        corletra.Items.Add("Olive")
        corletra.Items.Add("OliveDrab")
        corletra.Items.Add("Orange")
        corletra.Items.Add("OrangeRed")
        corletra.Items.Add("Orchid")
        corletra.Items.Add("PaleGoldenrod")
        corletra.Items.Add("PaleGreen")
        corletra.Items.Add("PaleTurquoise")
        corletra.Items.Add("PaleVioletRed")
        corletra.Items.Add("PapayaWhip")
        corletra.Items.Add("PeachPuff")
        corletra.Items.Add("Peru")
        corletra.Items.Add("Pink")
        corletra.Items.Add("Plum")
        corletra.Items.Add("PowderBlue")
        corletra.Items.Add("Purple")
        corletra.Items.Add("Red")
        corletra.Items.Add("RosyBrown")
        corletra.Items.Add("RoyalBlue")
        corletra.Items.Add("SaddleBrown")
        corletra.Items.Add("Salmon")
        corletra.Items.Add("SandyBrown")
        corletra.Items.Add("SeaGreen")
        corletra.Items.Add("SeaShell")
        corletra.Items.Add("Sienna")
        corletra.Items.Add("Silver")
        corletra.Items.Add("SkyBlue")
        corletra.Items.Add("SlateBlue")
        corletra.Items.Add("SlateGray")
        corletra.Items.Add("Snow")
        corletra.Items.Add("SpringGreen")
        corletra.Items.Add("SteelBlue")
        corletra.Items.Add("Tan")
        corletra.Items.Add("Teal")
        corletra.Items.Add("Thistle")
        corletra.Items.Add("Tomato")
        corletra.Items.Add("Transparent")
        corletra.Items.Add("Turquoise")
        corletra.Items.Add("Violet")
        corletra.Items.Add("Wheat")
        corletra.Items.Add("White")
        corletra.Items.Add("WhiteSmoke")
        corletra.Items.Add("Yellow")
        corletra.Items.Add("YellowGreen")

        GridView1.Columns.Add(corletra)

        Dim corfundo As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
        corfundo.HeaderText = acha_idioma("Cor do fundo", Nothing, 0)
        corfundo.Name = "corfundo"
        ' The background combo binds to the letter combo's item list, so both offer the same color
        ' names and a loaded color must match one of them exactly.
        corfundo.DataSource = corletra.Items

        GridView1.Columns.Add(corfundo)

        GridView1.Columns.Add("fonte", acha_idioma("Clique na linha", Nothing, 0))

        GridView1.Columns(9).Width = 100

        Dim link As DataGridViewLinkColumn = New DataGridViewLinkColumn()

        link.HeaderText = acha_idioma("Replicar", Nothing, 0)
        link.Name = "formatar"
        link.Text = "Abrir"
        ' The link cell always shows "Abrir", whatever value the row puts in column 10.
        link.UseColumnTextForLinkValue = True

        GridView1.Columns.Add(link)

        GridView1.Columns(10).Width = 100

        Dim todalinha As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        todalinha.HeaderText = acha_idioma("Aplicar toda linha", Nothing, 0)
        todalinha.Name = "todalinha"

        GridView1.Columns.Add(todalinha)


        GridView1.Columns.Add("outro", acha_idioma("Outro campo", Nothing, 0))

        GridView1.Columns.Add("complemento", acha_idioma("Complemento", Nothing, 0))

        GridView1.Columns.Add("condicao", acha_idioma("Condição (para outro campo)", Nothing, 0))

        GridView1.Columns(13).Width = 150

        ' The folder defaults to the selected tab position plus one, for example index 2 gives
        ' "Tabpage3"; a positive number from acha_tabn replaces it, and any failure there keeps
        ' the default. Save repeats this logic, so both must stay identical to reach the same
        ' file.
        Dim tabp1 As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = Trim(acha_tabn(tabp.Text))
            If tabn > 0 Then
                tabp1 = "Tabpage" & Trim(tabn)
            End If
        Catch ex As Exception

        End Try

        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")

        ' For example, campo "Preco" on Tabpage3 gives
        ' pastaprojeto\pasta\ini\Tabpage3\Preco_formatcondition.ini; a missing file leaves the
        ' grid empty.
        Dim path As String = pastaprojeto & "\" & pasta & "\ini\" & tabp1 & "\" & campo & "_formatcondition.ini"
        ' estilo is never assigned, so it stays FontStyle.Regular and every restored font is
        ' regular.
        Dim estilo As FontStyle
        If File.Exists(path) Then
            Dim objReader As New System.IO.StreamReader(path)
            Do While objReader.Peek() <> -1
                ' A line needs at least ten fields (up to index 9); fields 10 to 14 are optional.
                ' Field 0 holds the field name and is not read back.
                Dim linha() As String = Split(objReader.ReadLine, "|")
                ' Lines with a blank condition code are skipped entirely and do not use up a rule
                ' number.
                If Trim(linha(1)) <> "" Then
                    Dim condt As String = ""

                    ' The stored code is matched against the numbers 0 to 8; a code outside that
                    ' set leaves the condition cell empty.
                    Select Case acha_idioma(Trim(linha(1)), Nothing, 0)
                        Case 0
                            condt = acha_idioma("nenhum", Nothing, 0)
                        Case 1
                            condt = acha_idioma("igual", Nothing, 0)
                        Case 2
                            condt = acha_idioma("diferente", Nothing, 0)
                        Case 3
                            condt = acha_idioma("entre", Nothing, 0)
                        Case 4
                            condt = acha_idioma("não entre", Nothing, 0)
                        Case 5
                            condt = acha_idioma("menor", Nothing, 0)
                        Case 6
                            condt = acha_idioma("maior", Nothing, 0)
                        Case 8
                            condt = acha_idioma("menor ou igual", Nothing, 0)
                        Case 7
                            condt = acha_idioma("maior ou igual", Nothing, 0)
                    End Select

                    ' Blank checkbox fields become "False" so the checkbox cells get a Boolean
                    ' text.
                    If Trim(linha(7)) = "" Then
                        linha(7) = "False"
                    End If

                    If Trim(linha(8)) = "" Then
                        linha(8) = "False"
                    End If

                    If Trim(linha(5)) = "" Then
                        linha(5) = "False"
                    End If

                    Try
                        ' With a "_variation" name, a stored 0.15 is shown as 15; non-numeric
                        ' values pass through unchanged.
                        Dim fator As Object = 1
                        If InStr(LCase(campox), "_variation") > 0 Then
                            fator = 100
                        End If
                        Dim v1, v2 As String
                        If IsNumeric(linha(2)) Then
                            v1 = Trim(linha(2)) * fator
                        Else
                            v1 = linha(2)
                        End If
                        v2 = Trim(linha(3))
                        If IsNumeric(v2) Then v2 = v2 * fator
                        Dim outro, complemento, cond, cond2 As String
                        outro = ""
                        ' Fields 11 to 14 are read only when the line is long enough, so older,
                        ' shorter lines still load; a missing field 11 becomes "False" because it
                        ' fills a checkbox.
                        If UBound(linha) >= 11 Then
                            outro = linha(11)
                        End If
                        If Trim(outro) = "" Then
                            outro = "False"
                        End If
                        complemento = ""
                        If UBound(linha) >= 12 Then
                            complemento = linha(12)
                        End If

                        cond = ""

                        If UBound(linha) >= 13 Then
                            cond = linha(13)
                        End If

                        cond2 = ""

                        If UBound(linha) >= 14 Then
                            cond2 = linha(14)
                        End If
                        ' The local names are one column off: outro (field 11) fills the todalinha
                        ' checkbox, complemento (field 12) fills outro, cond (field 13) fills
                        ' complemento, and cond2 (field 14) fills the last column. The other
                        ' fields map 5→4, 8→5, 7→6, 9→7 and 4→8, the reverse of Save's order.
                        Dim row() As String = {"Regra" & Trim(regra), condt, v1, v2, Trim(linha(5)), Trim(linha(8)), Trim(linha(7)), Trim(linha(9)), Trim(linha(4)), "fonte", "Abrir", outro, complemento, cond, cond2}
                        GridView1.Rows.Add(row)

                        If UBound(linha) >= 10 Then
                            ' Field 10 holds the text of Font.ToString written by Save, such as
                            ' "[Font: Name=Arial, Size=8.25, Units=3, ...".
                            Dim fonte As String = linha(10)
                            If Trim(fonte) <> "" Then
                                ' In that example "Name=" starts at position 8, so n is 13, the
                                ' next comma is at 18, and Mid takes the 5 characters "Arial".
                                ' Without a comma after the name, fontname stays empty.
                                Dim n As Integer = InStr(fonte, "Name=") + 5

                                Dim N2 As Integer = InStr(n + 1, fonte, ",")

                                Dim fontname As String = ""
                                Dim fontsize As Single = 0

                                If N2 > 0 Then fontname = Mid(fonte, n, N2 - n)

                                ' In the same text "Size=" starts at 20, so n is 25 and the size
                                ' text "8.25" runs up to the comma at 29. Val reads it with a
                                ' period as the decimal separator, whatever the culture.
                                n = InStr(fonte, "Size=") + 5

                                N2 = InStr(n + 1, fonte, ",")

                                ' The parsed size keeps its fraction, so 8.25 stays 8.25. A size of 0, or
                                ' one with no following comma, leaves the cell without a font.
                                If N2 > 0 Then fontsize = CSng(Val(Mid(fonte, n, N2 - n)))

                                If fontsize > 0 Then

                                    Dim fnt As Font = New Font(fontname, fontsize, estilo)

                                    ' Count - 2 skips the trailing new-row placeholder, so the
                                    ' font goes on the row just added; this depends on the grid
                                    ' showing that placeholder.
                                    GridView1.Rows(GridView1.Rows.Count - 2).Cells(9).Style.Font = fnt


                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' An error in one line is reported and the loop moves on to the next line;
                        ' the rule number still advances.
                        MessageBox.Show(ActiveForm, ex.Message)
                    End Try

                    regra = regra + 1
                End If
            Loop
            objReader.Close()
        End If

        Width = 1500

        ' The grid is sized from the form width set just above, so the order of these two lines
        ' matters.
        GridView1.Width = Width - 50

        Text = nform.Text
        Icon = nform.Icon

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Overwrites the rule file with the current rows; a row with no condition chosen is not
    ''' written.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvarToolStripMenuItem.Click

        ' The path must match the Load handler's path exactly, or the saved rules will not be read
        ' back.
        Dim tabp1 As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim tabn As Integer = Trim(acha_tabn(tabp.Text))
            If tabn > 0 Then
                tabp1 = "Tabpage" & Trim(tabn)
            End If
        Catch ex As Exception

        End Try

        Dim path As String = pastaprojeto & "\" & pasta & "\ini\" & tabp1 & "\" & campo & "_formatcondition.ini"
        ' False truncates the file, so rules missing from the grid are deleted from disk.
        Dim objWriter As New System.IO.StreamWriter(path, False)
        Try

        ' Commits the cell being edited so its value is part of the save.
        GridView1.EndEdit()

        For Each row As DataGridViewRow In GridView1.Rows

            ' This also skips the new-row placeholder, whose condition cell is empty.
            If row.Cells(1).Value IsNot Nothing Then

                Dim cond As String = ""

                ' Both the cell text and each label go through acha_idioma before comparison; an
                ' unmatched text leaves the code empty, and Load then skips that line.
                Select Case acha_idioma(Trim(row.Cells(1).Value), Nothing, 0)
                    Case acha_idioma("nenhum", Nothing, 0)
                        cond = "0"
                    Case acha_idioma("igual", Nothing, 0)
                        cond = "1"
                    Case acha_idioma("diferente", Nothing, 0)
                        cond = "2"
                    Case acha_idioma("entre", Nothing, 0)
                        cond = "3"
                    Case acha_idioma("não entre", Nothing, 0)
                        cond = "4"
                    Case acha_idioma("menor", Nothing, 0)
                        cond = "5"
                    Case acha_idioma("maior", Nothing, 0)
                        cond = "6"
                    Case acha_idioma("menor ou igual", Nothing, 0)
                        cond = "8"
                    Case acha_idioma("maior ou igual", Nothing, 0)
                        cond = "7"
                End Select

                Dim v1 As String = row.Cells(2).Value

                ' Save divides a numeric value by 100 only when campox contains "_variation", as
                ' load does, so a typed 15 is written as 0.15.
                If InStr(LCase(campox), "_variation") > 0 AndAlso IsNumeric(v1) Then
                    v1 = v1 / 100
                End If

                Dim v2 As String = row.Cells(3).Value

                If InStr(LCase(campox), "_variation") > 0 And IsNumeric(v2) Then
                    v2 = v2 / 100
                End If


                Dim Font As String = ""

                ' A font is saved only when the fonte cell has text and a font style. Loaded rows
                ' carry "fonte", and new rows get "Fonte" from CellBeginEdit.
                If Trim(row.Cells(9).Value) <> "" Then
                    If row.Cells(9).Style.Font IsNot Nothing Then
                        Font = row.Cells(9).Style.Font.ToString
                    Else
                        Font = ""
                    End If
                End If

                ' Field order: 0 campo, 1 code, 2 and 3 values, 4 background color, 5 celula, 6 a
                ' literal False that Load ignores, 7 grandcelula, 8 totalcelula, 9 letter color,
                ' 10 font, then cells 11 to 14 unchanged.
                objWriter.WriteLine(campo & "|" & cond & "|" & v1 & "|" & v2 & "|" & row.Cells(8).Value & "|" & row.Cells(4).Value & "|False|" & row.Cells(6).Value & "|" & row.Cells(5).Value & "|" & row.Cells(7).Value & "|" & Font & "|" & row.Cells(11).Value & "|" & row.Cells(12).Value & "|" & row.Cells(13).Value & "|" & row.Cells(14).Value)

            End If
        Next

        Finally
            ' The writer is closed even when a row fails. The exception still propagates, so the
            ' confirmation below is not shown.
            objWriter.Close()
        End Try

        MsgBox(acha_idioma("Condição salva!", Nothing, 0), MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Editing any cell of a row whose fonte cell is empty or unset gives it the text "Fonte",
    ''' which Save requires before it writes that row's font.
    ''' </summary>
    Private Sub GridView1_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GridView1.CellBeginEdit
        If GridView1.CurrentRow.Cells(9).Value = "" Then
            GridView1.CurrentRow.Cells(9).Value = "Fonte"
        End If
    End Sub

    ''' <summary>
    ''' Column 9 opens a font picker for the row, and column 10, the Abrir link, opens
    ''' frmStyleCampos.
    ''' </summary>
    Private Sub GridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellContentClick

        If e.ColumnIndex = 9 Then
            ' The dialog starts from the cell's current font, so a loaded font appears
            ' preselected.
            FontDialog1.Font = GridView1.CurrentRow.Cells(9).Style.Font

            If (FontDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' Only the cell style changes; the font reaches the file through Font.ToString on
                ' the next save.
                GridView1.CurrentRow.Cells(9).Style.Font = FontDialog1.Font
            End If
            Return
        End If

        If e.ColumnIndex = 10 Then

            Try
                Dim nfrom As frmStyleCampos = New frmStyleCampos(campo)
                nfrom.ListBox1.Items.Clear()
                ' Lists the names in column 0 of gridviewx whose column 2 reads "Valor", except
                ' campo itself. When gridviewx is Nothing, the exception is swallowed and no
                ' window opens.
                For l = 0 To gridviewx.Rows.Count - 1
                    If gridviewx.Rows(l).Cells(2).Value = "Valor" Then
                        If Trim(gridviewx.Rows(l).Cells(0).Value) <> Trim(campo) Then
                            nfrom.ListBox1.Items.Add(gridviewx.Rows(l).Cells(0).Value)
                        End If
                    End If
                Next
                ' Shown modally, so this handler waits until frmStyleCampos closes.
                nfrom.ShowDialog()

            Catch ex As Exception

            End Try

        End If
    End Sub

End Class
