''' <summary>
''' Edits a list of color rules for one gauge in a grid and stores them in an ini file. Each rule
''' has a field, an expression, an apply option and a color. Load builds the grid columns, takes the
''' field and apply choices from ComboBox1 and ComboBox2, then reads the file back four lines per
''' rule. Save writes each filled row as four lines in column order. Both work out the same path
''' from pastaprojeto, pasta, a Tabpage folder and gauge, so gauge must be set before the form loads
''' or saves.
''' </summary>
Public Class form_coresvalores

    ''' <summary>
    ''' Prefix of the ini file name; both load and save build the path from it, so set it before
    ''' showing the form.
    ''' </summary>
    Public gauge As String = ""

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim file As String
        Dim sr As System.IO.StreamWriter
        Dim tab As String
        ' Default folder comes from the selected tab index plus one, so index 0 gives "Tabpage1".
        tab = "Tabpage" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))
        Dim nabac As Integer
        Try
            ' If acha_tabn on tabp.Text gives a number above zero, that number picks the folder
            ' instead. A non-numeric result fails the Integer conversion and lands in the Catch.
            ' Any exception leaves the index-based name in place.
            nabac = Trim(acha_tabn(tabp.Text))
            If nabac > 0 Then
                tab = "Tabpage" & Trim(CStr(nabac))
            End If
        Catch ex As Exception
            'Ocorreu um erro, provavelmente estão abrindo o gadget ou algum outro componente sem dashboard
        End Try
        ' Commits the cell still being edited, so the value typed last is in the row before it is
        ' written.
        gridview2.EndEdit()
        file = pastaprojeto & "\" & pasta & "\ini\" & tab & "\" & gauge & "_coresvalores_expressao.ini"
        ' The writer replaces any earlier content of the file, and the ini\Tabpage folder must
        ' already exist. No Try surrounds the writer, so an error here reaches the caller and the
        ' file is not closed.
        sr = New System.IO.StreamWriter(file)
        For Each row As DataGridViewRow In gridview2.Rows
            ' Rows with a blank field are skipped, including the grid's empty new row, where Trim
            ' of Nothing gives "".
            If Trim(row.Cells(0).Value) <> "" Then
                ' Writes four lines per row in the order field, expression, apply, color. An empty
                ' cell still writes an empty line, which keeps every record exactly four lines
                ' long for the loader.
                sr.WriteLine(row.Cells(0).Value)
                sr.WriteLine(row.Cells(1).Value)
                sr.WriteLine(row.Cells(2).Value)
                sr.WriteLine(row.Cells(3).Value)
            End If
        Next
        sr.Close()
        MsgBox("Salvo.")
    End Sub

    Private Sub form_coresvalores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Escalas"

        ' Columns are built here so that indexes 0 to 3 match the four-line record layout used by
        ' save and load.
        gridview2.AutoGenerateColumns = False
        gridview2.Columns.Clear()
        gridview2.Rows.Clear()
        gridview2.Columns.Clear()

        Dim col1 As New DataGridViewComboBoxColumn
        col1.HeaderText = "Campo"
        col1.Name = "campo"
        ' The field column offers only the ComboBox1 items, and load later checks saved values
        ' against the same list.
        For i As Integer = 0 To ComboBox1.Items.Count - 1
            col1.Items.Add(ComboBox1.Items(i))
        Next
        gridview2.Columns.Add(col1)

        'Expressão
        gridview2.Columns.Add("expressao", "Expressão")

        ' The apply column mirrors ComboBox2, the list the loader checks the third line of each
        ' record against.
        Dim col2 As New DataGridViewComboBoxColumn
        col2.HeaderText = "Aplicar"
        col2.Name = "aplicar"
        For i As Integer = 0 To ComboBox2.Items.Count - 1
            col2.Items.Add(ComboBox2.Items(i))
        Next
        gridview2.Columns.Add(col2)

        'Cor
        Dim col3 As New DataGridViewComboBoxColumn
        ' The color column holds plain color names and is stored as text on the fourth line.
        ' Loaded colors are not checked against this list.
        col3.HeaderText = "Cor"
        col3.Name = "cor"
        col3.Items.Clear()
        col3.Items.Add("AliceBlue")
        col3.Items.Add("AntiqueWhite")
        col3.Items.Add("Aqua")
        col3.Items.Add("Aquamarine")
        col3.Items.Add("Azure")
        col3.Items.Add("Beige")
        col3.Items.Add("Bisque")
        col3.Items.Add("Black")
        col3.Items.Add("BlanchedAlmond")
        col3.Items.Add("Blue")
        col3.Items.Add("BlueViolet")
        col3.Items.Add("Brown")
        col3.Items.Add("BurlyWood")
        col3.Items.Add("CadetBlue")
        col3.Items.Add("Chartreuse")
        col3.Items.Add("Chocolate")
        col3.Items.Add("Coral")
        col3.Items.Add("CornflowerBlue")
        col3.Items.Add("Cornsilk")
        col3.Items.Add("Crimson")
        col3.Items.Add("Cyan")
        col3.Items.Add("DarkBlue")
        col3.Items.Add("DarkCyan")
        col3.Items.Add("DarkGoldenrod")
        col3.Items.Add("DarkGray")
        col3.Items.Add("DarkGreen")
        col3.Items.Add("DarkKhaki")
        col3.Items.Add("DarkMagenta")
        col3.Items.Add("DarkOliveGreen")
        col3.Items.Add("DarkOrange")
        col3.Items.Add("DarkOrchid")
        col3.Items.Add("DarkRed")
        col3.Items.Add("DarkSalmon")
        col3.Items.Add("DarkSeaGreen")
        col3.Items.Add("DarkSlateBlue")
        col3.Items.Add("DarkSlateGray")
        col3.Items.Add("DarkTurquoise")
        col3.Items.Add("DarkViolet")
        col3.Items.Add("DeepPink")
        col3.Items.Add("DeepSkyBlue")
        col3.Items.Add("DimGray")
        col3.Items.Add("DodgerBlue")
        col3.Items.Add("Firebrick")
        col3.Items.Add("FloralWhite")
        col3.Items.Add("ForestGreen")
        col3.Items.Add("Fuchsia")
        col3.Items.Add("Gainsboro")
        col3.Items.Add("GhostWhite")
        col3.Items.Add("Gold")
        col3.Items.Add("Goldenrod")
        col3.Items.Add("Gray")
        col3.Items.Add("Green")
        col3.Items.Add("GreenYellow")
        col3.Items.Add("Honeydew")
        col3.Items.Add("HotPink")
        col3.Items.Add("IndianRed")
        col3.Items.Add("Indigo")
        col3.Items.Add("Ivory")
        col3.Items.Add("Khaki")
        col3.Items.Add("Lavender")
        col3.Items.Add("LavenderBlush")
        col3.Items.Add("LawnGreen")
        col3.Items.Add("LemonChiffon")
        col3.Items.Add("LightBlue")
        col3.Items.Add("LightCoral")
        col3.Items.Add("LightCyan")
        col3.Items.Add("LightGoldenrodYellow")
        col3.Items.Add("LightGray")
        col3.Items.Add("LightGreen")
        col3.Items.Add("LightPink")
        col3.Items.Add("LightSalmon")
        col3.Items.Add("LightSeaGreen")
        col3.Items.Add("LightSkyBlue")
        col3.Items.Add("LightSlateGray")
        col3.Items.Add("LightSteelBlue")
        col3.Items.Add("LightYellow")
        col3.Items.Add("Lime")
        col3.Items.Add("LimeGreen")
        col3.Items.Add("Linen")
        col3.Items.Add("Magenta")
        col3.Items.Add("Maroon")
        col3.Items.Add("MediumAquamarine")
        col3.Items.Add("MediumBlue")
        col3.Items.Add("MediumOrchid")
        col3.Items.Add("MediumPurple")
        col3.Items.Add("MediumSeaGreen")
        col3.Items.Add("MediumSlateBlue")
        col3.Items.Add("MediumSpringGreen")
        col3.Items.Add("MediumTurquoise")
        col3.Items.Add("MediumVioletRed")
        col3.Items.Add("MidnightBlue")
        col3.Items.Add("MintCream")
        col3.Items.Add("MistyRose")
        col3.Items.Add("Moccasin")
        col3.Items.Add("NavajoWhite")
        col3.Items.Add("Navy")
        col3.Items.Add("OldLace")
        col3.Items.Add("Olive")
        col3.Items.Add("OliveDrab")
        col3.Items.Add("Orange")
        col3.Items.Add("OrangeRed")
        col3.Items.Add("Orchid")
        col3.Items.Add("PaleGoldenrod")
        col3.Items.Add("PaleGreen")
        col3.Items.Add("PaleTurquoise")
        col3.Items.Add("PaleVioletRed")
        col3.Items.Add("PapayaWhip")
        col3.Items.Add("PeachPuff")
        col3.Items.Add("Peru")
        col3.Items.Add("Pink")
        col3.Items.Add("Plum")
        col3.Items.Add("PowderBlue")
        col3.Items.Add("Purple")
        col3.Items.Add("Red")
        col3.Items.Add("RosyBrown")
        col3.Items.Add("RoyalBlue")
        col3.Items.Add("SaddleBrown")
        col3.Items.Add("Salmon")
        col3.Items.Add("SandyBrown")
        col3.Items.Add("SeaGreen")
        col3.Items.Add("SeaShell")
        col3.Items.Add("Sienna")
        col3.Items.Add("Silver")
        col3.Items.Add("SkyBlue")
        col3.Items.Add("SlateBlue")
        col3.Items.Add("SlateGray")
        col3.Items.Add("Snow")
        col3.Items.Add("SpringGreen")
        col3.Items.Add("SteelBlue")
        col3.Items.Add("Tan")
        col3.Items.Add("Teal")
        col3.Items.Add("Thistle")
        col3.Items.Add("Tomato")
        col3.Items.Add("Transparent")
        col3.Items.Add("Turquoise")
        col3.Items.Add("Violet")
        col3.Items.Add("Wheat")
        col3.Items.Add("White")
        col3.Items.Add("WhiteSmoke")
        col3.Items.Add("Yellow")
        col3.Items.Add("YellowGreen")

        gridview2.Columns.Add(col3)

        ' Column 1 is the free-text expression column added between the two combo columns.
        gridview2.Columns(1).Width = 350

        Dim file As String
        Dim sr As System.IO.StreamReader
        Dim tab As String
        ' Same folder choice as in save, so load reads the file that save wrote for this tab and
        ' gauge.
        tab = "Tabpage" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))
        Dim nabac As Integer
        Try
            nabac = Trim(acha_tabn(tabp.Text))
            If nabac > 0 Then
                tab = "Tabpage" & Trim(CStr(nabac))
            End If
        Catch ex As Exception
            'Ocorreu um erro, provavelmente estão abrindo o gadget ou algum outro componente sem dashboard
        End Try
        file = pastaprojeto & "\" & pasta & "\ini\" & tab & "\" & gauge & "_coresvalores_expressao.ini"
        ' With no file the grid stays empty and only the columns are shown.
        If System.IO.File.Exists(file) = True Then
            Dim campo_1, campo_2, campo_3, campo_4 As String
            Dim existe, existe2 As Boolean
            campo_1 = ""
            campo_2 = ""
            campo_3 = ""
            campo_4 = ""
            sr = New System.IO.StreamReader(file)
            Try
                ' Each pass reads four lines. If the file ends partway through a record, the
                ' missing reads return Nothing. That record is then added only if those empty
                ' values happen to match the combo lists.
                Do While sr.Peek <> -1
                    campo_3 = sr.ReadLine()
                    campo_1 = sr.ReadLine()
                    campo_2 = sr.ReadLine()
                    campo_4 = sr.ReadLine()
                    Try
                    Catch ex As Exception
                    End Try
                    'Por causa do Dev Express, nao é possivel setar o conteudo permitido
                    'por algum motivo, sendo assim vou verificar se o texto carregado faz parte do combobox
                    existe = False
                    ' Keeps a record only when its field matches a ComboBox1 item and its apply
                    ' value matches a ComboBox2 item, after trimming both sides. For example, a
                    ' saved field missing from ComboBox1 makes the whole record drop from the
                    ' grid. Since save writes only grid rows, the next save removes that record
                    ' from the file.
                    For i As Integer = 0 To ComboBox1.Items.Count - 1
                        If Trim(campo_3) = Trim(ComboBox1.Items(i)) Then
                            existe = True
                            Exit For
                        End If
                    Next
                    existe2 = False
                    For i As Integer = 0 To ComboBox2.Items.Count - 1
                        If Trim(campo_2) = Trim(ComboBox2.Items(i)) Then
                            existe2 = True
                            Exit For
                        End If
                    Next
                    ' The color is not checked, so any text on the fourth line is accepted.
                    If existe = True And existe2 = True Then
                        Try
                            ' Values are placed in column order. The field keeps its spaces while
                            ' the other three are trimmed.
                            Dim row As String() = New String() {campo_3, (Trim(campo_1)), Trim(campo_2), Trim(campo_4)}
                            gridview2.Rows.Add(row)
                        Catch ex As Exception
                            'erro inesperado. Provavelmente estão abrindo o gadget em momento inoportuno
                        End Try
                    End If
                Loop
            Catch ex As Exception
                'erro inesperado
            Finally
                ' Closes the reader even when reading throws; errors inside the loop are
                ' swallowed, so the rows added before the error stay in the grid.
                sr.Close()
            End Try
        End If

    End Sub
End Class
