' Lets the user edit the colour scale ranges of one gauge and saves them to a per-gauge, per-tab
' text file. Load builds the four grid columns in code, works out the tab folder, and reads the
' file four lines per grid row. Save works out the same path, checks that the row values use a
' point as the decimal separator, and rewrites the file. The "svalor" text box is read from and
' written to a separate INI entry under the gauge's section. The column order and the
' four-lines-per-row layout must match between Load and Save.
Imports System.IO

Public Class form_escalas
    ''' <summary>
    ''' Used as the INI section name and as the file name prefix "&lt;gauge&gt;_scales.ini", so it
    ''' must hold the gauge key before the form loads.
    ''' </summary>
    Public gauge As String = ""
    ''' <summary>
    ''' Closes the form without saving, so unsaved grid edits are lost.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The columns are created here in a fixed order (start, end, colour, percent), and Save reads
    ''' them back by index 0 to 3, so reordering them would change the saved file layout.
    ''' </summary>
    Private Sub form_escalas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Escalas"
        ' Automatic column generation is turned off so the grid keeps only the four columns
        ' defined below.
        Me.GridView1.AutoGenerateColumns = False
        Me.GridView1.Columns.Clear()
        Me.GridView1.Rows.Clear()
        Me.GridView1.Columns.Clear()
        Me.GridView1.Columns.Add("valor1", "Valor Inicial")
        Me.GridView1.Columns.Add("valor2", "Valor Final")
        ' Combo column with a fixed list of colour names; a colour loaded from the file should
        ' match one of these item strings for the cell to show it.
        Dim clm1 As DataGridViewComboBoxColumn
        clm1 = New DataGridViewComboBoxColumn()
        clm1.HeaderText = "Cor"
        clm1.Name = "cor"
        clm1.Items.Clear()
        clm1.Items.Add("AliceBlue")
        clm1.Items.Add("AntiqueWhite")
        clm1.Items.Add("Aqua")
        clm1.Items.Add("Aquamarine")
        clm1.Items.Add("Azure")
        clm1.Items.Add("Beige")
        clm1.Items.Add("Bisque")
        clm1.Items.Add("Black")
        clm1.Items.Add("BlanchedAlmond")
        clm1.Items.Add("Blue")
        clm1.Items.Add("BlueViolet")
        clm1.Items.Add("Brown")
        clm1.Items.Add("BurlyWood")
        clm1.Items.Add("CadetBlue")
        clm1.Items.Add("Chartreuse")
        clm1.Items.Add("Chocolate")
        clm1.Items.Add("Coral")
        clm1.Items.Add("CornflowerBlue")
        clm1.Items.Add("Cornsilk")
        clm1.Items.Add("Crimson")
        clm1.Items.Add("Cyan")
        clm1.Items.Add("DarkBlue")
        clm1.Items.Add("DarkCyan")
        clm1.Items.Add("DarkGoldenrod")
        clm1.Items.Add("DarkGray")
        clm1.Items.Add("DarkGreen")
        clm1.Items.Add("DarkKhaki")
        clm1.Items.Add("DarkMagenta")
        clm1.Items.Add("DarkOliveGreen")
        clm1.Items.Add("DarkOrange")
        clm1.Items.Add("DarkOrchid")
        clm1.Items.Add("DarkRed")
        clm1.Items.Add("DarkSalmon")
        clm1.Items.Add("DarkSeaGreen")
        clm1.Items.Add("DarkSlateBlue")
        clm1.Items.Add("DarkSlateGray")
        clm1.Items.Add("DarkTurquoise")
        clm1.Items.Add("DarkViolet")
        clm1.Items.Add("DeepPink")
        clm1.Items.Add("DeepSkyBlue")
        clm1.Items.Add("DimGray")
        clm1.Items.Add("DodgerBlue")
        clm1.Items.Add("Firebrick")
        clm1.Items.Add("FloralWhite")
        clm1.Items.Add("ForestGreen")
        clm1.Items.Add("Fuchsia")
        clm1.Items.Add("Gainsboro")
        clm1.Items.Add("GhostWhite")
        clm1.Items.Add("Gold")
        clm1.Items.Add("Goldenrod")
        clm1.Items.Add("Gray")
        clm1.Items.Add("Green")
        clm1.Items.Add("GreenYellow")
        clm1.Items.Add("Honeydew")
        clm1.Items.Add("HotPink")
        clm1.Items.Add("IndianRed")
        clm1.Items.Add("Indigo")
        clm1.Items.Add("Ivory")
        clm1.Items.Add("Khaki")
        clm1.Items.Add("Lavender")
        clm1.Items.Add("LavenderBlush")
        clm1.Items.Add("LawnGreen")
        clm1.Items.Add("LemonChiffon")
        clm1.Items.Add("LightBlue")
        clm1.Items.Add("LightCoral")
        clm1.Items.Add("LightCyan")
        clm1.Items.Add("LightGoldenrodYellow")
        clm1.Items.Add("LightGray")
        clm1.Items.Add("LightGreen")
        clm1.Items.Add("LightPink")
        clm1.Items.Add("LightSalmon")
        clm1.Items.Add("LightSeaGreen")
        clm1.Items.Add("LightSkyBlue")
        clm1.Items.Add("LightSlateGray")
        clm1.Items.Add("LightSteelBlue")
        clm1.Items.Add("LightYellow")
        clm1.Items.Add("Lime")
        clm1.Items.Add("LimeGreen")
        clm1.Items.Add("Linen")
        clm1.Items.Add("Magenta")
        clm1.Items.Add("Maroon")
        clm1.Items.Add("MediumAquamarine")
        clm1.Items.Add("MediumBlue")
        clm1.Items.Add("MediumOrchid")
        clm1.Items.Add("MediumPurple")
        clm1.Items.Add("MediumSeaGreen")
        clm1.Items.Add("MediumSlateBlue")
        clm1.Items.Add("MediumSpringGreen")
        clm1.Items.Add("MediumTurquoise")
        clm1.Items.Add("MediumVioletRed")
        clm1.Items.Add("MidnightBlue")
        clm1.Items.Add("MintCream")
        clm1.Items.Add("MistyRose")
        clm1.Items.Add("Moccasin")
        clm1.Items.Add("NavajoWhite")
        clm1.Items.Add("Navy")
        clm1.Items.Add("OldLace")
        clm1.Items.Add("Olive")
        clm1.Items.Add("OliveDrab")
        clm1.Items.Add("Orange")
        clm1.Items.Add("OrangeRed")
        clm1.Items.Add("Orchid")
        clm1.Items.Add("PaleGoldenrod")
        clm1.Items.Add("PaleGreen")
        clm1.Items.Add("PaleTurquoise")
        clm1.Items.Add("PaleVioletRed")
        clm1.Items.Add("PapayaWhip")
        clm1.Items.Add("PeachPuff")
        clm1.Items.Add("Peru")
        clm1.Items.Add("Pink")
        clm1.Items.Add("Plum")
        clm1.Items.Add("PowderBlue")
        clm1.Items.Add("Purple")
        clm1.Items.Add("Red")
        clm1.Items.Add("RosyBrown")
        clm1.Items.Add("RoyalBlue")
        clm1.Items.Add("SaddleBrown")
        clm1.Items.Add("Salmon")
        clm1.Items.Add("SandyBrown")
        clm1.Items.Add("SeaGreen")
        clm1.Items.Add("SeaShell")
        clm1.Items.Add("Sienna")
        clm1.Items.Add("Silver")
        clm1.Items.Add("SkyBlue")
        clm1.Items.Add("SlateBlue")
        clm1.Items.Add("SlateGray")
        clm1.Items.Add("Snow")
        clm1.Items.Add("SpringGreen")
        clm1.Items.Add("SteelBlue")
        clm1.Items.Add("Tan")
        clm1.Items.Add("Teal")
        clm1.Items.Add("Thistle")
        clm1.Items.Add("Tomato")
        clm1.Items.Add("Transparent")
        clm1.Items.Add("Turquoise")
        clm1.Items.Add("Violet")
        clm1.Items.Add("Wheat")
        clm1.Items.Add("White")
        clm1.Items.Add("WhiteSmoke")
        clm1.Items.Add("Yellow")
        clm1.Items.Add("YellowGreen")
        Me.GridView1.Columns.Add(clm1)

        ' Checkbox column; loaded from the text "True"/"False" and saved back as the cell's value.
        Dim clm2 As DataGridViewCheckBoxColumn
        clm2 = New DataGridViewCheckBoxColumn()
        clm2.HeaderText = "Percentual"
        clm2.Name = "percent"
        Me.GridView1.Columns.Add(clm2)
        ' Reads the "svalor" key from the gauge's section of the INI file at MODULE1.vpath; Save
        ' writes it back to the same place.
        Me.svalor.Text = INI.INIRead(MODULE1.vpath, gauge, "svalor")
        ' Default folder name from the 0-based selected tab index; for example, index 2 gives
        ' "Tabpage3".
        Dim nometab = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim n As Integer
        ' A positive result from acha_tabn replaces the default tab number; a zero, a negative
        ' value, or any exception (including a non-numeric result that fails to convert to
        ' Integer) keeps the default.
        Try
            n = Trim(MODULE1.acha_tabn(MODULE1.tabp.Text))
            If n > 0 Then
                nometab = "Tabpage" & Trim(n)
            End If
        Catch ex As Exception
        End Try
        ' Save builds the same path, so both methods must change together.
        Dim arq As String = pastaprojeto & "\" & pasta & "\ini\" & nometab & "\" & gauge & "_scales.ini"
        If File.Exists(arq) = True Then
            Dim valorIni As String = ""
            Dim valorFim As String = ""
            Dim cor As String = ""
            Dim percentual As String = ""
            Dim re As New StreamReader(arq)
            Try
                ' Each pass takes four lines as one record. If the file ends in the middle of a
                ' record, ReadLine returns Nothing and Trim turns it into an empty cell value.
                Do While re.Peek <> -1
                    valorIni = re.ReadLine
                    valorFim = re.ReadLine
                    cor = re.ReadLine
                    percentual = re.ReadLine
                    Try
                    ' A blank percent line becomes "False" so the checkbox cell gets a valid
                    ' boolean.
                    If Trim(percentual) = "" Then
                        percentual = "False"
                    End If
                    Dim rows As String() = New String() {Trim(valorIni), Trim(valorFim), Trim(cor), Trim(percentual)}
                    ' Any error adding a row is swallowed here, so only that record is skipped and
                    ' reading goes on.
                    Me.GridView1.Rows.Add(rows)
                    Catch ex As Exception

                    End Try

                Loop
            Catch ex As Exception
            Finally
                ' The reader is closed in Finally, so the file is released even if the loop fails.
                re.Close()
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Writes the grid rows and the svalor text; the tab folder is resolved the same way as in
    ''' Load.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim arq As String
        Dim objWriter As StreamWriter
        Dim nometab = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim n As Integer
        Try
            n = Trim(MODULE1.acha_tabn(MODULE1.tabp.Text))
            If n > 0 Then
                nometab = "Tabpage" & Trim(n)
            End If
        Catch ex As Exception
        End Try
        ' Commits a cell still being edited so its value is included in the check and in the
        ' output.
        Me.GridView1.EndEdit()
        For Each row As DataGridViewRow In Me.GridView1.Rows
            ' This check runs before the file is opened. A comma in the start or end value (for
            ' example "1,5") stops the save with the file unchanged, while "1.5" passes; rows with
            ' a blank start value are ignored.
            If Trim(row.Cells(0).Value) <> "" Then
                If InStr(row.Cells(0).Value, ",", CompareMethod.Binary) > 0 Or InStr(row.Cells(1).Value, ",", CompareMethod.Binary) > 0 Then
                    MsgBox("Separe as decimais com PONTO ! Não foi salvo.")
                    Exit Sub
                End If
            End If
        Next
        arq = pastaprojeto & "\" & pasta & "\ini\" & nometab & "\" & gauge & "_scales.ini"

        ' Opening the writer this way overwrites any existing file; the Tabpage folder must
        ' already exist.
        objWriter = New StreamWriter(arq)

        ' Writes four lines per row in column order, matching what Load reads. Rows whose start
        ' value is blank, including the grid's empty new row, are skipped; an unset checkbox
        ' writes a blank line, which Load reads back as "False".
        For Each row As DataGridViewRow In Me.GridView1.Rows
            If Trim(row.Cells(0).Value) <> "" Then
                objWriter.WriteLine(row.Cells(0).Value)
                objWriter.WriteLine(row.Cells(1).Value)
                objWriter.WriteLine(row.Cells(2).Value)
                objWriter.WriteLine(row.Cells(3).Value)
            End If
        Next

        objWriter.Close()
        ' The svalor value is saved only after the scale file is written, so an early exit from
        ' the comma check saves neither.
        INI.INIWrite(MODULE1.vpath, gauge, "svalor", Me.svalor.Text, False)
        MsgBox("Salvo.")
    End Sub

End Class
