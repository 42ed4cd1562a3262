' Edits the conditional-formatting rules of one field. The form builds a fifteen-column grid in
' code and fills it from that field's _formatcondition.ini, in a folder chosen by the current tab.
' On Save it writes the rows back to the same file. Each file line is pipe-separated and holds a
' numeric condition code, two values, colour names, checkbox flags, a serialized font and optional
' other-field settings. Load and save map these fields to grid columns in matching order, and both
' address columns by index, so the column build order is a contract.
Imports System.ComponentModel
Imports System.IO

Public Class frmStyle


    Dim campo As String
    Dim campox As String
    Dim gridviewx As DataGridView

    ''' <summary>
    ''' Rule label counter. It rises once per non-blank file line read, even when that line raises
    ''' an error, so the first loaded row is labelled Regra0.
    ''' </summary>
    Dim regra As Integer = 0
    ''' <summary>
    ''' campo1 names the field and the rules file. A non-empty campo2 switches to value-field mode,
    ''' which hides the total and rule columns; a "_variation" campo2 also scales values by 100.
    ''' gridviewy is the grid whose rows are offered when replicating a rule.
    ''' </summary>
    Public Sub New(ByVal campo1 As String, Optional ByVal campo2 As String = "", Optional ByVal gridviewy As DataGridView = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        campo = campo1
        campox = campo2
        gridviewx = gridviewy
        Me.Labelcontrol1.Text = acha_idioma("Campo: ", Nothing, 0) & campo

    End Sub

    Private Sub frmStyle_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GridView1.AutoGenerateColumns = False
        GridView1.Columns.Clear()

        Me.GridView1.Rows.Clear()
        Me.GridView1.Columns.Clear()

        ' Columns are added in a fixed order that gives indices 0 to 14. Those indices are used
        ' for widths, for the object array in the load loop, for every cell read in Save, and for
        ' the 9 and 10 checks in the click handler. Inserting a column here shifts all of them.
        GridView1.Columns.Add("regra", acha_idioma("Regra", Nothing, 0))

        Dim comboCol As New DataGridViewComboBoxColumn()
        comboCol.HeaderText = acha_idioma("Condição", Nothing, 0)
        comboCol.Name = "condicao"
        ' Item order here is the display order only. The stored codes put "maior ou igual" at 7
        ' and "menor ou igual" at 8, the reverse of their positions in this list.
        comboCol.Items.Add(acha_idioma("nenhum", Nothing, 0))
        comboCol.Items.Add(acha_idioma("igual", Nothing, 0))
        comboCol.Items.Add(acha_idioma("diferente", Nothing, 0))
        comboCol.Items.Add(acha_idioma("entre", Nothing, 0))
        comboCol.Items.Add(acha_idioma("não entre", Nothing, 0))
        comboCol.Items.Add(acha_idioma("menor", Nothing, 0))
        comboCol.Items.Add(acha_idioma("maior", Nothing, 0))
        comboCol.Items.Add(acha_idioma("menor ou igual", Nothing, 0))
        comboCol.Items.Add(acha_idioma("maior ou igual", Nothing, 0))
        GridView1.Columns.Add(comboCol)

        GridView1.Columns.Add("valor1", acha_idioma("Valor 1", Nothing, 0))
        GridView1.Columns.Add("valor2", acha_idioma("Valor 2", Nothing, 0))
        ' Column 2 is valor1 and column 3 is valor2; column 0 is the rule label and column 1 is
        ' the condition combo.
        GridView1.Columns(2).Width = 100
        GridView1.Columns(3).Width = 100

        Dim CheckboxColumn As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        CheckboxColumn.HeaderText = acha_idioma("Celula", Nothing, 0)
        CheckboxColumn.Name = "celula"
        GridView1.Columns.Add(CheckboxColumn)
        GridView1.Columns(4).Width = 100

        Dim CheckboxColumnt As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        CheckboxColumnt.HeaderText = acha_idioma("Total da Celula", Nothing, 0)
        CheckboxColumnt.Name = "totalcelula"
        GridView1.Columns.Add(CheckboxColumnt)

        Dim CheckboxColumntg As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        CheckboxColumntg.HeaderText = acha_idioma("Total geral da Celula", Nothing, 0)
        CheckboxColumntg.Name = "grandcelula"
        GridView1.Columns.Add(CheckboxColumntg)

        ' In value-field mode the total and grand-total checkboxes and the rule label are only
        ' hidden. Load still fills them and Save still writes them.
        If campox <> "" Then
            CheckboxColumnt.Visible = False
            CheckboxColumntg.Visible = False
            GridView1.Columns(0).Visible = False
        End If

        Dim comboCol2 As New DataGridViewComboBoxColumn()
        comboCol2.HeaderText = acha_idioma("Cor da letra", Nothing, 0)
        comboCol2.Name = "corletra"
        comboCol2.Items.Add("AliceBlue")
        comboCol2.Items.Add("AntiqueWhite")
        comboCol2.Items.Add("Aqua")
        comboCol2.Items.Add("Aquamarine")
        comboCol2.Items.Add("Azure")
        comboCol2.Items.Add("Beige")
        comboCol2.Items.Add("Bisque")
        comboCol2.Items.Add("Black")
        comboCol2.Items.Add("BlanchedAlmond")
        comboCol2.Items.Add("Blue")
        comboCol2.Items.Add("BlueViolet")
        comboCol2.Items.Add("Brown")
        comboCol2.Items.Add("BurlyWood")
        comboCol2.Items.Add("CadetBlue")
        comboCol2.Items.Add("Chartreuse")
        comboCol2.Items.Add("Chocolate")
        comboCol2.Items.Add("Coral")
        comboCol2.Items.Add("CornflowerBlue")
        comboCol2.Items.Add("Cornsilk")
        comboCol2.Items.Add("Crimson")
        comboCol2.Items.Add("Cyan")
        comboCol2.Items.Add("DarkBlue")
        comboCol2.Items.Add("DarkCyan")
        comboCol2.Items.Add("DarkGoldenrod")
        comboCol2.Items.Add("DarkGray")
        comboCol2.Items.Add("DarkGreen")
        comboCol2.Items.Add("DarkKhaki")
        comboCol2.Items.Add("DarkMagenta")
        comboCol2.Items.Add("DarkOliveGreen")
        comboCol2.Items.Add("DarkOrange")
        comboCol2.Items.Add("DarkOrchid")
        comboCol2.Items.Add("DarkRed")
        comboCol2.Items.Add("DarkSalmon")
        comboCol2.Items.Add("DarkSeaGreen")
        comboCol2.Items.Add("DarkSlateBlue")
        comboCol2.Items.Add("DarkSlateGray")
        comboCol2.Items.Add("DarkTurquoise")
        comboCol2.Items.Add("DarkViolet")
        comboCol2.Items.Add("DeepPink")
        comboCol2.Items.Add("DeepSkyBlue")
        comboCol2.Items.Add("DimGray")
        comboCol2.Items.Add("DodgerBlue")
        comboCol2.Items.Add("Firebrick")
        comboCol2.Items.Add("FloralWhite")
        comboCol2.Items.Add("ForestGreen")
        comboCol2.Items.Add("Fuchsia")
        comboCol2.Items.Add("Gainsboro")
        comboCol2.Items.Add("GhostWhite")
        comboCol2.Items.Add("Gold")
        comboCol2.Items.Add("Goldenrod")
        comboCol2.Items.Add("Gray")
        comboCol2.Items.Add("Green")
        comboCol2.Items.Add("GreenYellow")
        comboCol2.Items.Add("Honeydew")
        comboCol2.Items.Add("HotPink")
        comboCol2.Items.Add("IndianRed")
        comboCol2.Items.Add("Indigo")
        comboCol2.Items.Add("Ivory")
        comboCol2.Items.Add("Khaki")
        comboCol2.Items.Add("Lavender")
        comboCol2.Items.Add("LavenderBlush")
        comboCol2.Items.Add("LawnGreen")
        comboCol2.Items.Add("LemonChiffon")
        comboCol2.Items.Add("LightBlue")
        comboCol2.Items.Add("LightCoral")
        comboCol2.Items.Add("LightCyan")
        comboCol2.Items.Add("LightGoldenrodYellow")
        comboCol2.Items.Add("LightGray")
        comboCol2.Items.Add("LightGreen")
        comboCol2.Items.Add("LightPink")
        comboCol2.Items.Add("LightSalmon")
        comboCol2.Items.Add("LightSeaGreen")
        comboCol2.Items.Add("LightSkyBlue")
        comboCol2.Items.Add("LightSlateGray")
        comboCol2.Items.Add("LightSteelBlue")
        comboCol2.Items.Add("LightYellow")
        comboCol2.Items.Add("Lime")
        comboCol2.Items.Add("LimeGreen")
        comboCol2.Items.Add("Linen")
        comboCol2.Items.Add("Magenta")
        comboCol2.Items.Add("Maroon")
        comboCol2.Items.Add("MediumAquamarine")
        comboCol2.Items.Add("MediumBlue")
        comboCol2.Items.Add("MediumOrchid")
        comboCol2.Items.Add("MediumPurple")
        comboCol2.Items.Add("MediumSeaGreen")
        comboCol2.Items.Add("MediumSlateBlue")
        comboCol2.Items.Add("MediumSpringGreen")
        comboCol2.Items.Add("MediumTurquoise")
        comboCol2.Items.Add("MediumVioletRed")
        comboCol2.Items.Add("MidnightBlue")
        comboCol2.Items.Add("MintCream")
        comboCol2.Items.Add("MistyRose")
        comboCol2.Items.Add("Moccasin")
        comboCol2.Items.Add("NavajoWhite")
        comboCol2.Items.Add("Navy")
        comboCol2.Items.Add("OldLace")
        comboCol2.Items.Add("Olive")
        comboCol2.Items.Add("OliveDrab")
        comboCol2.Items.Add("Orange")
        comboCol2.Items.Add("OrangeRed")
        comboCol2.Items.Add("Orchid")
        comboCol2.Items.Add("PaleGoldenrod")
        comboCol2.Items.Add("PaleGreen")
        comboCol2.Items.Add("PaleTurquoise")
        comboCol2.Items.Add("PaleVioletRed")
        comboCol2.Items.Add("PapayaWhip")
        comboCol2.Items.Add("PeachPuff")
        comboCol2.Items.Add("Peru")
        comboCol2.Items.Add("Pink")
        comboCol2.Items.Add("Plum")
        comboCol2.Items.Add("PowderBlue")
        comboCol2.Items.Add("Purple")
        comboCol2.Items.Add("Red")
        comboCol2.Items.Add("RosyBrown")
        comboCol2.Items.Add("RoyalBlue")
        comboCol2.Items.Add("SaddleBrown")
        comboCol2.Items.Add("Salmon")
        comboCol2.Items.Add("SandyBrown")
        comboCol2.Items.Add("SeaGreen")
        comboCol2.Items.Add("SeaShell")
        comboCol2.Items.Add("Sienna")
        comboCol2.Items.Add("Silver")
        comboCol2.Items.Add("SkyBlue")
        comboCol2.Items.Add("SlateBlue")
        comboCol2.Items.Add("SlateGray")
        comboCol2.Items.Add("Snow")
        comboCol2.Items.Add("SpringGreen")
        comboCol2.Items.Add("SteelBlue")
        comboCol2.Items.Add("Tan")
        comboCol2.Items.Add("Teal")
        comboCol2.Items.Add("Thistle")
        comboCol2.Items.Add("Tomato")
        comboCol2.Items.Add("Transparent")
        comboCol2.Items.Add("Turquoise")
        comboCol2.Items.Add("Violet")
        comboCol2.Items.Add("Wheat")
        comboCol2.Items.Add("White")
        comboCol2.Items.Add("WhiteSmoke")
        comboCol2.Items.Add("Yellow")
        comboCol2.Items.Add("YellowGreen")

        GridView1.Columns.Add(comboCol2)

        ''''cor fundo
        Dim comboCol3 As New DataGridViewComboBoxColumn()
        comboCol3.HeaderText = acha_idioma("Cor do fundo", Nothing, 0)
        comboCol3.Name = "corfundo"
        ' The background colour combo is bound to the same item collection as the text colour
        ' combo, so both offer the same colour names.
        comboCol3.DataSource = comboCol2.Items
        GridView1.Columns.Add(comboCol3)

        ' Column 9 holds placeholder text whose cell style carries the chosen font. Clicking it
        ' opens the font dialog, and Save only serializes the font when this cell has text.
        GridView1.Columns.Add("fonte", acha_idioma("Clique na linha", Nothing, 0))
        GridView1.Columns(9).Width = 100

        Dim LinkColumn = New DataGridViewLinkColumn()
        With LinkColumn
            .HeaderText = acha_idioma("Replicar", Nothing, 0)
            .Name = "formatar"
        End With

        GridView1.Columns.Add(LinkColumn)
        ' Set once the column is in its grid: Mono's DataGridViewLinkColumn throws on them before.
        LinkColumn.Text = "Abrir"
        LinkColumn.UseColumnTextForLinkValue = True
        ' Column 10 is the replicate link handled in CellContentClick.
        GridView1.Columns(10).Width = 100

        Dim CheckboxColumnol As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
        CheckboxColumnol.HeaderText = acha_idioma("Aplicar toda linha", Nothing, 0)
        CheckboxColumnol.Name = "todalinha"
        GridView1.Columns.Add(CheckboxColumnol)

        GridView1.Columns.Add("outro", acha_idioma("Outro campo", Nothing, 0))
        GridView1.Columns.Add("complemento", acha_idioma("Complemento", Nothing, 0))
        GridView1.Columns.Add("condicao", acha_idioma("Condição (para outro campo)", Nothing, 0))
        ' Index 13 is the complemento column; the other-field condition column after it keeps the
        ' default width.
        GridView1.Columns(13).Width = 150

        '''''''''leitura
        Dim arquivo_entrada As String
        Dim cadeia As String
        ' The folder name defaults to the selected tab index plus one, so index 0 gives Tabpage1.
        ' A positive result from acha_tabn replaces it, and any exception from that lookup keeps
        ' the default. Save repeats this same derivation so both use one file.
        Dim nome_tabela As String = "Tabpage" & Microsoft.VisualBasic.Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = Trim(acha_tabn(tabp.Text))
            If tabn > 0 Then
                nome_tabela = "Tabpage" & Microsoft.VisualBasic.Trim(tabn)
            End If
        Catch ex As Exception

        End Try
        manual_translate(Me, "bi")
        tutorial(Me.MenuStrip1, "bi")
        idioma(Me, "bi")

        ' The path is pastaprojeto\pasta\ini\Tabpage<n>\<campo>_formatcondition.ini. When the file
        ' is absent, the grid starts empty.
        arquivo_entrada = pastaprojeto & "\" & pasta & "\ini\" & nome_tabela & "\" & campo & "_formatcondition.ini"
        If File.Exists(arquivo_entrada) Then
            Dim SR As New StreamReader(arquivo_entrada)
            Dim cadeia_quebrada() As String
            Dim nomecampo As String
            Dim ri As String
            Dim va As String
            Dim vb As String
            ' Peek returns -1 at end of stream, so the loop reads every line, including a last
            ' line without a trailing newline.
            Do While SR.Peek <> -1
                cadeia = SR.ReadLine
                cadeia_quebrada = Split(cadeia, "|")
                ' Lines whose condition field is blank are skipped entirely and do not advance
                ' regra. Fields 1 to 9 are indexed without a bound check, while fields 10 to 14
                ' are optional.
                If Trim(cadeia_quebrada(1)) <> "" Then
                    nomecampo = ""
                    ' The stored code, run through acha_idioma, is matched against 0 to 8. Any
                    ' other result leaves nomecampo empty, so the condition combo cell shows
                    ' nothing for that rule.
                    Select Case (acha_idioma(Trim(cadeia_quebrada(1)), Nothing, 0))

                        Case 0
                            nomecampo = acha_idioma("nenhum", Nothing, 0)

                        Case 1
                            nomecampo = acha_idioma("igual", Nothing, 0)

                        Case 2
                            nomecampo = acha_idioma("diferente", Nothing, 0)

                        Case 3
                            nomecampo = acha_idioma("entre", Nothing, 0)

                        Case 4
                            nomecampo = acha_idioma("não entre", Nothing, 0)

                        Case 5
                            nomecampo = acha_idioma("menor", Nothing, 0)

                        Case 6
                            nomecampo = acha_idioma("maior", Nothing, 0)

                        Case 7
                            nomecampo = acha_idioma("maior ou igual", Nothing, 0)

                        Case 8
                            nomecampo = acha_idioma("menor ou igual", Nothing, 0)

                    End Select

                    ' Blank flag fields become "False" so the checkbox cells receive a parseable
                    ' boolean. Fields 7 and 8 feed the grand-total and total columns, and field 5
                    ' feeds the cell checkbox.
                    If Trim(cadeia_quebrada(7)) = "" Then
                        cadeia_quebrada(7) = "False"
                    End If
                    If Trim(cadeia_quebrada(8)) = "" Then
                        cadeia_quebrada(8) = "False"
                    End If
                    If Trim(cadeia_quebrada(5)) = "" Then
                        cadeia_quebrada(5) = "False"
                    End If

                    Try


                        Dim fator As Object = 1
                        ' Stored values are fractions for "_variation" fields: 0.15 on disk shows
                        ' as 15. Save divides by 100 on the same condition.
                        If InStr(LCase(campox), "_variation") > 0 Then
                            fator = 100
                        End If
                        If IsNumeric(cadeia_quebrada(2)) Then
                            ' A numeric value 1 is trimmed before scaling. A non-numeric one is
                            ' kept exactly as read, spaces included.
                            ri = Trim(cadeia_quebrada(2)) * fator
                        Else
                            ri = cadeia_quebrada(2)
                        End If

                        va = ""
                        If Trim(cadeia_quebrada(3)) <> "" Then
                            ' The value is trimmed, and multiplied only when it is numeric.
                            va = Trim(cadeia_quebrada(3))
                            If IsNumeric(va) Then va = va * fator
                        End If
                        vb = ""
                        ' UBound guards let lines with fewer fields load: a missing
                        ' apply-to-whole-row flag becomes "False", and the other-field settings
                        ' become empty.
                        If UBound(cadeia_quebrada) >= 11 Then
                            vb = cadeia_quebrada(11)
                        End If
                        If Trim(vb) = "" Then
                            vb = "False"
                        End If

                        Dim vc As String = ""
                        If UBound(cadeia_quebrada) >= 12 Then
                            vc = cadeia_quebrada(12)
                        End If

                        Dim vd As String = ""
                        If UBound(cadeia_quebrada) >= 13 Then
                            vd = cadeia_quebrada(13)
                        End If
                        Dim ve As String = ""
                        If UBound(cadeia_quebrada) >= 14 Then
                            ve = cadeia_quebrada(14)
                        End If

                        ' This builds the file-to-column mapping. Field 2 goes to valor1, 3 to
                        ' valor2, 5 to celula, 8 to totalcelula, 7 to grandcelula, 9 to text
                        ' colour, 4 to background colour, then placeholder text, link text, and
                        ' fields 11 to 14. Field 6 is not read back.
                        Dim row() As Object = {"Regra" & Microsoft.VisualBasic.Trim(regra), nomecampo, ri, va, Trim(cadeia_quebrada(5)), Trim(cadeia_quebrada(8)), Trim(cadeia_quebrada(7)), Trim(cadeia_quebrada(9)), Trim(cadeia_quebrada(4)), "fonte", "Abrir", vb, vc, vd, ve}
                        GridView1.Rows.Add(row)

                        If UBound(cadeia_quebrada) >= 10 Then
                            Dim fonte As String = cadeia_quebrada(10)
                            If Trim(fonte) <> "" Then
                                ' The font text is searched for "Name=" and the next comma. With a
                                ' Font.ToString value such as "[Font: Name=Arial, Size=8.25,
                                ' Units=3, ...]", ii1 lands just after the equals sign and Mid
                                ' returns "Arial".
                                Dim ii1 As Integer = InStr(fonte, "Name=") + 5
                                Dim ii2 As Integer = InStr(ii1 + 1, fonte, ",")
                                Dim nomefont As String = ""
                                Dim sizefont As Single = 0
                                If ii2 > 0 Then
                                    nomefont = Mid(fonte, ii1, ii2 - ii1)
                                End If
                                ' The same search is repeated for "Size=". For the example above,
                                ' it yields "8.25" between the equals sign and the following
                                ' comma.
                                ii1 = InStr(fonte, "Size=") + 5
                                ii2 = InStr(ii1 + 1, fonte, ",")
                                If ii2 > 0 Then
                                    ' Val reads "8.25" as 8.25, and the size keeps it. Only the
                                    ' name and a positive size are read back, and the font is
                                    ' rebuilt as Regular.
                                    sizefont = Val(Mid(fonte, ii1, ii2 - ii1))
                                End If

                                Dim ccelula As String

                                Dim nf As System.Drawing.Font
                                ' A size of zero means no size was found, and the cell keeps the
                                ' grid's default font.
                                If sizefont > 0 Then
                                    ccelula = "fonte"
                                    nf = New System.Drawing.Font(nomefont, sizefont, System.Drawing.FontStyle.Regular)
                                    ' Count - 2 addresses the row just added, provided the grid
                                    ' keeps its new-row placeholder as the last row.
                                    GridView1.Rows(GridView1.Rows.Count - 2).Cells(9).Style.Font = nf
                                End If

                            End If
                        End If
                    Catch ex As Exception
                        ' An error on one line is reported in a message box and loading goes on
                        ' with the next line, so one malformed rule does not block the rest.
                        MessageBox.Show(ActiveForm, ex.Message)
                    End Try
                    regra = regra + 1
                End If
            Loop
            SR.Close()
        End If
        ' The form width is fixed at 1500 and the grid is sized from it, which leaves a 50-pixel
        ' margin.
        Me.Width = 1500
        GridView1.Width = Me.Width - 50
        Me.Text = form1.Text
        Me.Icon = form1.Icon

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' This is the same folder derivation as in load, so the rules are written to the file they
        ' were read from for the current tab.
        Dim nome_tabela As String = "Tabpage" & Microsoft.VisualBasic.Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = Trim(acha_tabn(tabp.Text))
            If tabn > 0 Then
                nome_tabela = "Tabpage" & Microsoft.VisualBasic.Trim(tabn)
            End If
        Catch ex As Exception

        End Try
        Dim arqui As String = pastaprojeto & "\" & pasta & "\ini\" & nome_tabela & "\" & campo & "_formatcondition.ini"
        ' False means overwrite. The whole file is replaced by the current grid contents, so a
        ' rule deleted from the grid is gone from disk.
        Dim sw As New StreamWriter(arqui, False)
        Try
        Dim ok As String
        Dim ri As String
        Dim vb As String
        Dim vc As String
        ' EndEdit commits the cell still being edited; without it the last typed value would not
        ' be in Value yet.
        GridView1.EndEdit()
        For Each row As DataGridViewRow In GridView1.Rows

            ' Rows with no condition chosen are not written. This includes the empty new-row
            ' placeholder.
            If row.Cells(1).Value IsNot Nothing Then

                ok = ""
                ' The translated display text is compared against each translated condition name
                ' and mapped back to its stored code. This keeps 7 for "maior ou igual" and 8 for
                ' "menor ou igual" to match the load mapping. Text that matches none is written as
                ' an empty code, and load later skips that line.
                Select Case (acha_idioma(Trim(row.Cells(1).Value), Nothing, 0))

                    Case acha_idioma("nenhum", Nothing, 0)
                        ok = "0"

                    Case acha_idioma("igual", Nothing, 0)
                        ok = "1"

                    Case acha_idioma("diferente", Nothing, 0)
                        ok = "2"

                    Case acha_idioma("entre", Nothing, 0)
                        ok = "3"

                    Case acha_idioma("não entre", Nothing, 0)
                        ok = "4"

                    Case acha_idioma("menor", Nothing, 0)
                        ok = "5"

                    Case acha_idioma("maior", Nothing, 0)
                        ok = "6"

                    Case acha_idioma("menor ou igual", Nothing, 0)
                        ok = "8"

                    Case acha_idioma("maior ou igual", Nothing, 0)
                        ok = "7"

                End Select

                ri = row.Cells(2).Value

                If InStr(LCase(campox), "_variation") > 0 AndAlso IsNumeric(ri) Then
                    ' Grid values are multiplied back to fractions: 15 is saved as 0.15. A
                    ' non-numeric value 1 is written as it is, as load reads it.
                    ri = ri / 100
                End If
                ' Value 2 gets the same divide-by-100 rule as value 1 in variation mode. For
                ' example, 20 is saved as 0.2.
                vb = row.Cells(3).Value
                If InStr(LCase(campox), "_variation") > 0 And IsNumeric(vb) Then
                    vb = vb / 100
                End If

                vc = ""
                ' A font is saved only when the placeholder cell has text and a font was set on
                ' its style. Font.ToString gives the "Name=..., Size=..." text that load parses
                ' back.
                If Trim(row.Cells(9).Value) <> "" Then
                    If row.Cells(9).Style.Font IsNot Nothing Then
                        vc = row.Cells(9).Style.Font.ToString
                    Else
                        vc = ""
                    End If
                End If
                ' The field order must mirror the load mapping: 0 field, 1 code, 2 and 3 values, 4
                ' background, 5 cell flag, 6 a fixed "False", 7 grand total, 8 total, 9 text
                ' colour, 10 font, and 11 to 14 whole-row and other-field settings.
                sw.WriteLine(campo & "|" & ok & "|" & ri & "|" & vb & "|" & row.Cells(8).Value & "|" & row.Cells(4).Value & "|" & "False" & "|" & row.Cells(6).Value & "|" & row.Cells(5).Value & "|" & row.Cells(7).Value & "|" & vc & "|" & row.Cells(11).Value & "|" & row.Cells(12).Value & "|" & row.Cells(13).Value & "|" & row.Cells(14).Value)
            End If
        Next

        Finally
            ' The writer is closed even when a row throws. In that case the exception leaves the
            ' handler and the confirmation below is not shown.
            sw.Close()
        End Try
        MsgBox(acha_idioma("Condição salva!", Nothing, 0), MsgBoxStyle.Information)
    End Sub

    Private Sub GridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles GridView1.CellBeginEdit
        ' An empty or unset font cell gets the text "Fonte" as soon as any cell in the current row
        ' is edited. That text makes Save consider the row's font and gives the cell clickable
        ' content.
        If GridView1.CurrentRow.Cells(9).Value = "" Then
            GridView1.CurrentRow.Cells(9).Value = "Fonte"

        End If

    End Sub

    Private Sub GridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        If e.ColumnIndex = 9 Then
            ' The dialog opens on the cell's current font, if one was set, and the new font is
            ' stored only on OK.
            FontDialog1.Font = GridView1.CurrentRow.Cells(9).Style.Font

            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                GridView1.CurrentRow.Cells(9).Style.Font = FontDialog1.Font
            End If
        ElseIf e.ColumnIndex = 10 Then
            Dim w As frmStyleCampos
            Try
                w = New frmStyleCampos(campo)
                w.ListBox1.Items.Clear()
                Dim j As Integer

                ' Candidate fields are the rows of the grid passed in as gridviewy whose third
                ' cell is "Valor", excluding the field being edited. Any exception, such as one
                ' raised while building the form, is caught and the click does nothing.
                For j = 0 To (gridviewx.Rows.Count) - 1
                    If gridviewx.Rows(j).Cells(2).Value = "Valor" Then
                        If Trim(gridviewx.Rows(j).Cells(0).Value) <> Trim(campo) Then
                            w.ListBox1.Items.Add(gridviewx.Rows(j).Cells(0).Value)
                        End If
                    End If

                Next

                w.ShowDialog()
            Catch ex As Exception
            End Try
        End If

    End Sub
End Class
