' Lets the user edit a list of color rules for one gauge and keeps them in a text file with four
' lines per rule. Each rule holds a field, an expression, an apply option and a named color. On
' load, the grid gets four columns whose choices come from ComboBox1, ComboBox2 and a fixed list
' of color names, and then the file is read back. On save, the grid's rows are written over that
' same file. Both handlers build the file path the same way from the tab folder, the gauge prefix
' and values held outside this class, so the two must change together.
Imports System.IO
Public Class form_coresvalores

    ''' <summary>
    ''' Prefix of the rules file name, such as gauge plus _coresvalores_expressao.ini. It must be
    ''' set before the form loads, because Load reads the file straight away and Save writes back to
    ''' the same name.
    ''' </summary>
    Public gauge As String = ""

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' The default folder is Tabpage plus the one-based selected tab index, so index 0 gives
        ' Tabpage1. Trim turns the number into a string.
        Dim aba As String = "Tabpage" + Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' A positive result from acha_tabn replaces the default, so 3 gives Tabpage3. Zero, a
            ' negative value or any exception, including a non-numeric result, keeps the default.
            Dim nabac As Integer = Trim(acha_tabn(tabp.Text))
            If nabac > 0 Then
                aba = "Tabpage" + Trim(nabac)
            End If
        Catch ex As Exception

        End Try


        ' Commits the cell still being edited, so its value reaches the file instead of being
        ' lost.
        gridview2.EndEdit()

        Dim arquivo As String = pastaprojeto + "\" + pasta + "\ini\" + aba + "\" + gauge + "_coresvalores_expressao.ini"
        ' A StreamWriter opened with only a path overwrites the file, so the grid's rows replace
        ' every rule saved before.
        Dim objWriter As New System.IO.StreamWriter(arquivo)
        For Each row As DataGridViewRow In gridview2.Rows
            ' Rows with an empty field are skipped. This also drops the grid's blank new row,
            ' whose Value is Nothing and trims to an empty string.
            If Trim(row.Cells(0).Value) <> "" Then
                ' Writes four lines per row in column order: field, expression, apply, color. The
                ' reader in Load depends on exactly this order.
                objWriter.WriteLine(row.Cells(0).Value)
                objWriter.WriteLine(row.Cells(1).Value)
                objWriter.WriteLine(row.Cells(2).Value)
                objWriter.WriteLine(row.Cells(3).Value)
            End If
        Next
        objWriter.Close()
        MsgBox("Salvo.")
    End Sub

    Private Sub form_coresvalores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Escalas"

        gridview2.AutoGenerateColumns = False
        ' Columns are rebuilt from scratch, so the cell indices 0 to 3 used by save and load line
        ' up with field, expression, apply and color.
        gridview2.Columns.Clear()
        gridview2.Rows.Clear()
        gridview2.Columns.Clear()

        ' Field choices are copied from ComboBox1, which Load also uses as the list of accepted
        ' fields when reading the file.
        Dim combo As New DataGridViewComboBoxColumn
        combo.HeaderText = "Campo"
        combo.Name = "campo"
        For i As Integer = 0 To ComboBox1.Items.Count - 1
            combo.Items.Add(ComboBox1.Items(i))
        Next
        gridview2.Columns.Add(combo)

        gridview2.Columns.Add("expressao", "Expressão")

        ' Apply choices are copied from ComboBox2, which likewise decides which saved apply values
        ' are accepted on load.
        Dim combo2 As New DataGridViewComboBoxColumn
        combo2.HeaderText = "Aplicar"
        combo2.Name = "aplicar"

        For i As Integer = 0 To ComboBox2.Items.Count - 1
            combo2.Items.Add(ComboBox2.Items(i))
        Next

        gridview2.Columns.Add(combo2)

        ' Colors are offered as name strings, and the chosen name is what gets saved as the fourth
        ' line of each rule.
        Dim combo3 As New DataGridViewComboBoxColumn
        combo3.HeaderText = "Cor"
        combo3.Name = "cor"
        combo3.Items.Clear()
        combo3.Items.Add("AliceBlue")
        combo3.Items.Add("AntiqueWhite")
        combo3.Items.Add("Aqua")
        combo3.Items.Add("Aquamarine")
        combo3.Items.Add("Azure")
        combo3.Items.Add("Beige")
        combo3.Items.Add("Bisque")
        combo3.Items.Add("Black")
        combo3.Items.Add("BlanchedAlmond")
        combo3.Items.Add("Blue")
        combo3.Items.Add("BlueViolet")
        combo3.Items.Add("Brown")
        combo3.Items.Add("BurlyWood")
        combo3.Items.Add("CadetBlue")
        combo3.Items.Add("Chartreuse")
        combo3.Items.Add("Chocolate")
        combo3.Items.Add("Coral")
        combo3.Items.Add("CornflowerBlue")
        combo3.Items.Add("Cornsilk")
        combo3.Items.Add("Crimson")
        combo3.Items.Add("Cyan")
        combo3.Items.Add("DarkBlue")
        combo3.Items.Add("DarkCyan")
        combo3.Items.Add("DarkGoldenrod")
        combo3.Items.Add("DarkGray")
        combo3.Items.Add("DarkGreen")
        combo3.Items.Add("DarkKhaki")
        combo3.Items.Add("DarkMagenta")
        combo3.Items.Add("DarkOliveGreen")
        combo3.Items.Add("DarkOrange")
        combo3.Items.Add("DarkOrchid")
        combo3.Items.Add("DarkRed")
        combo3.Items.Add("DarkSalmon")
        combo3.Items.Add("DarkSeaGreen")
        combo3.Items.Add("DarkSlateBlue")
        combo3.Items.Add("DarkSlateGray")
        combo3.Items.Add("DarkTurquoise")
        combo3.Items.Add("DarkViolet")
        combo3.Items.Add("DeepPink")
        combo3.Items.Add("DeepSkyBlue")
        combo3.Items.Add("DimGray")
        combo3.Items.Add("DodgerBlue")
        combo3.Items.Add("Firebrick")
        combo3.Items.Add("FloralWhite")
        combo3.Items.Add("ForestGreen")
        combo3.Items.Add("Fuchsia")
        combo3.Items.Add("Gainsboro")
        combo3.Items.Add("GhostWhite")
        combo3.Items.Add("Gold")
        combo3.Items.Add("Goldenrod")
        combo3.Items.Add("Gray")
        combo3.Items.Add("Green")
        combo3.Items.Add("GreenYellow")
        combo3.Items.Add("Honeydew")
        combo3.Items.Add("HotPink")
        combo3.Items.Add("IndianRed")
        combo3.Items.Add("Indigo")
        combo3.Items.Add("Ivory")
        combo3.Items.Add("Khaki")
        combo3.Items.Add("Lavender")
        combo3.Items.Add("LavenderBlush")
        combo3.Items.Add("LawnGreen")
        combo3.Items.Add("LemonChiffon")
        combo3.Items.Add("LightBlue")
        combo3.Items.Add("LightCoral")
        combo3.Items.Add("LightCyan")
        combo3.Items.Add("LightGoldenrodYellow")
        combo3.Items.Add("LightGray")
        combo3.Items.Add("LightGreen")
        combo3.Items.Add("LightPink")
        combo3.Items.Add("LightSalmon")
        combo3.Items.Add("LightSeaGreen")
        combo3.Items.Add("LightSkyBlue")
        combo3.Items.Add("LightSlateGray")
        combo3.Items.Add("LightSteelBlue")
        combo3.Items.Add("LightYellow")
        combo3.Items.Add("Lime")
        combo3.Items.Add("LimeGreen")
        combo3.Items.Add("Linen")
        combo3.Items.Add("Magenta")
        combo3.Items.Add("Maroon")
        combo3.Items.Add("MediumAquamarine")
        combo3.Items.Add("MediumBlue")
        combo3.Items.Add("MediumOrchid")
        combo3.Items.Add("MediumPurple")
        combo3.Items.Add("MediumSeaGreen")
        combo3.Items.Add("MediumSlateBlue")
        combo3.Items.Add("MediumSpringGreen")
        combo3.Items.Add("MediumTurquoise")
        combo3.Items.Add("MediumVioletRed")
        combo3.Items.Add("MidnightBlue")
        combo3.Items.Add("MintCream")
        combo3.Items.Add("MistyRose")
        combo3.Items.Add("Moccasin")
        combo3.Items.Add("NavajoWhite")
        combo3.Items.Add("Navy")
        combo3.Items.Add("OldLace")
        combo3.Items.Add("Olive")
        combo3.Items.Add("OliveDrab")
        combo3.Items.Add("Orange")
        combo3.Items.Add("OrangeRed")
        combo3.Items.Add("Orchid")
        combo3.Items.Add("PaleGoldenrod")
        combo3.Items.Add("PaleGreen")
        combo3.Items.Add("PaleTurquoise")
        combo3.Items.Add("PaleVioletRed")
        combo3.Items.Add("PapayaWhip")
        combo3.Items.Add("PeachPuff")
        combo3.Items.Add("Peru")
        combo3.Items.Add("Pink")
        combo3.Items.Add("Plum")
        combo3.Items.Add("PowderBlue")
        combo3.Items.Add("Purple")
        combo3.Items.Add("Red")
        combo3.Items.Add("RosyBrown")
        combo3.Items.Add("RoyalBlue")
        combo3.Items.Add("SaddleBrown")
        combo3.Items.Add("Salmon")
        combo3.Items.Add("SandyBrown")
        combo3.Items.Add("SeaGreen")
        combo3.Items.Add("SeaShell")
        combo3.Items.Add("Sienna")
        combo3.Items.Add("Silver")
        combo3.Items.Add("SkyBlue")
        combo3.Items.Add("SlateBlue")
        combo3.Items.Add("SlateGray")
        combo3.Items.Add("Snow")
        combo3.Items.Add("SpringGreen")
        combo3.Items.Add("SteelBlue")
        combo3.Items.Add("Tan")
        combo3.Items.Add("Teal")
        combo3.Items.Add("Thistle")
        combo3.Items.Add("Tomato")
        combo3.Items.Add("Transparent")
        combo3.Items.Add("Turquoise")
        combo3.Items.Add("Violet")
        combo3.Items.Add("Wheat")
        combo3.Items.Add("White")
        combo3.Items.Add("WhiteSmoke")
        combo3.Items.Add("Yellow")
        combo3.Items.Add("YellowGreen")
        gridview2.Columns.Add(combo3)


        ' Widens the expression column, index 1, so longer expressions stay readable.
        gridview2.Columns(1).Width = 350

        ' Uses the same folder choice as the save handler. Keep the two in step, or rules would
        ' load from a different file than they save to.
        Dim aba As String = "Tabpage" + Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim nabac As Integer = Trim(acha_tabn(tabp.Text))
            If nabac > 0 Then
                aba = "Tabpage" + Trim(nabac)
            End If
        Catch ex As Exception

        End Try
        Dim filename As String = pastaprojeto + "\" + pasta + "\ini\" + aba + "\" + gauge + "_coresvalores_expressao.ini"
        ' With no file yet, the grid simply starts empty.
        If File.Exists(filename) Then

            Dim conteudo As String = ""
            Dim campo As String = ""
            Dim aplicar As String = ""
            Dim cor As String = ""
            Dim objReader As New System.IO.StreamReader(filename)
            Try
                ' Each pass reads one rule as four lines. If the file ends mid-record, ReadLine
                ' returns Nothing, which Trim turns into an empty string.
                Do While objReader.Peek() <> -1
                    campo = objReader.ReadLine
                    conteudo = objReader.ReadLine
                    aplicar = objReader.ReadLine
                    cor = objReader.ReadLine

                    ' A rule is kept only if its trimmed field and apply values both appear in
                    ' ComboBox1 and ComboBox2. Any other rule is dropped here and disappears from
                    ' the file at the next save.
                    Dim campovalido As Boolean = False
                    For i As Integer = 0 To ComboBox1.Items.Count - 1
                        If Trim(campo) = Trim(ComboBox1.Items(i)) Then
                            campovalido = True
                            Exit For
                        End If
                    Next
                    Dim aplicarvalido As Boolean = False
                    For i As Integer = 0 To ComboBox2.Items.Count - 1
                        If Trim(aplicar) = Trim(ComboBox2.Items(i)) Then
                            aplicarvalido = True
                            Exit For
                        End If
                    Next

                    If campovalido = True And aplicarvalido = True Then
                        Try
                            Dim row(3) As String
                            ' The field is stored untrimmed, while the other three cells are
                            ' trimmed.
                            row(0) = campo
                            row(1) = Trim(conteudo)
                            row(2) = Trim(aplicar)
                            row(3) = Trim(cor)
                            ' A row that fails to add is skipped silently. Any error while reading
                            ' ends the load with the rows added so far.
                            gridview2.Rows.Add(row)
                        Catch ex As Exception

                        End Try
                    End If
                Loop
            Catch ex As Exception

            Finally
                ' Closes the reader whether or not reading failed, which releases the file for the
                ' next save.
                objReader.Close()
            End Try
        End If
        Exit Sub

    End Sub
End Class
