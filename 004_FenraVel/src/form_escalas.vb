' Edits the color scale of one gauge: a grid of rows, each holding a start value, an end value, a
' color name and a percentage flag, plus one extra value kept in an INI section named after the
' gauge. Loading and saving both build the same per-tab folder path, so the save writes the file
' that the next load reads. On disk the scale is a plain text file of four-line records, one line
' per grid column in column order. The gauge field must be set before the form loads, because both
' the file name and the INI section come from it.
Imports System.IO

Public Class form_escalas
    ''' <summary>
    ''' Selects which gauge's scale is edited; it is read in Load and again in Save, so changing it
    ''' while the form is open would save to a different file than was loaded.
    ''' </summary>
    Public gauge As String = ""

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Closes without writing anything, so unsaved grid edits are lost.
        Me.Close()
    End Sub

    Private Sub form_escalas_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = nform.Icon
        Me.Text = "Escalas"

        ' Columns are built by hand so that cell indexes 0 to 3 always match the four lines of
        ' each record in the scale file.
        GridView1.AutoGenerateColumns = False
        GridView1.Columns.Clear()
        GridView1.Rows.Clear()

        GridView1.Columns.Clear()

        GridView1.Columns.Add("valor1", "Valor Inicial")
        GridView1.Columns.Add("valor2", "Valor Final")
        ' Color names are stored as plain text, so the file holds the chosen name as it appears in
        ' this list.
        Dim col As New DataGridViewComboBoxColumn()
        col.HeaderText = "Cor"
        col.Name = "cor"
        col.Items.Clear()
        col.Items.Add("AliceBlue")
        col.Items.Add("AntiqueWhite")
        col.Items.Add("Aqua")
        col.Items.Add("Aquamarine")
        col.Items.Add("Azure")
        col.Items.Add("Beige")
        col.Items.Add("Bisque")
        col.Items.Add("Black")
        col.Items.Add("BlanchedAlmond")
        col.Items.Add("Blue")
        col.Items.Add("BlueViolet")
        col.Items.Add("Brown")
        col.Items.Add("BurlyWood")
        col.Items.Add("CadetBlue")
        col.Items.Add("Chartreuse")
        col.Items.Add("Chocolate")
        col.Items.Add("Coral")
        col.Items.Add("CornflowerBlue")
        col.Items.Add("Cornsilk")
        col.Items.Add("Crimson")
        col.Items.Add("Cyan")
        col.Items.Add("DarkBlue")
        col.Items.Add("DarkCyan")
        col.Items.Add("DarkGoldenrod")
        col.Items.Add("DarkGray")
        col.Items.Add("DarkGreen")
        col.Items.Add("DarkKhaki")
        col.Items.Add("DarkMagenta")
        col.Items.Add("DarkOliveGreen")
        col.Items.Add("DarkOrange")
        col.Items.Add("DarkOrchid")
        col.Items.Add("DarkRed")
        col.Items.Add("DarkSalmon")
        col.Items.Add("DarkSeaGreen")
        col.Items.Add("DarkSlateBlue")
        col.Items.Add("DarkSlateGray")
        col.Items.Add("DarkTurquoise")
        col.Items.Add("DarkViolet")
        col.Items.Add("DeepPink")
        col.Items.Add("DeepSkyBlue")
        col.Items.Add("DimGray")
        col.Items.Add("DodgerBlue")
        col.Items.Add("Firebrick")
        col.Items.Add("FloralWhite")
        col.Items.Add("ForestGreen")
        col.Items.Add("Fuchsia")
        col.Items.Add("Gainsboro")
        col.Items.Add("GhostWhite")
        col.Items.Add("Gold")
        col.Items.Add("Goldenrod")
        col.Items.Add("Gray")
        col.Items.Add("Green")
        col.Items.Add("GreenYellow")
        col.Items.Add("Honeydew")
        col.Items.Add("HotPink")
        col.Items.Add("IndianRed")
        col.Items.Add("Indigo")
        col.Items.Add("Ivory")
        col.Items.Add("Khaki")
        col.Items.Add("Lavender")
        col.Items.Add("LavenderBlush")
        col.Items.Add("LawnGreen")
        col.Items.Add("LemonChiffon")
        col.Items.Add("LightBlue")
        col.Items.Add("LightCoral")
        col.Items.Add("LightCyan")
        col.Items.Add("LightGoldenrodYellow")
        col.Items.Add("LightGray")
        col.Items.Add("LightGreen")
        col.Items.Add("LightPink")
        col.Items.Add("LightSalmon")
        col.Items.Add("LightSeaGreen")
        col.Items.Add("LightSkyBlue")
        col.Items.Add("LightSlateGray")
        col.Items.Add("LightSteelBlue")
        col.Items.Add("LightYellow")
        col.Items.Add("Lime")
        col.Items.Add("LimeGreen")
        col.Items.Add("Linen")
        col.Items.Add("Magenta")
        col.Items.Add("Maroon")
        col.Items.Add("MediumAquamarine")
        col.Items.Add("MediumBlue")
        col.Items.Add("MediumOrchid")
        col.Items.Add("MediumPurple")
        col.Items.Add("MediumSeaGreen")
        col.Items.Add("MediumSlateBlue")
        col.Items.Add("MediumSpringGreen")
        col.Items.Add("MediumTurquoise")
        col.Items.Add("MediumVioletRed")
        col.Items.Add("MidnightBlue")
        col.Items.Add("MintCream")
        col.Items.Add("MistyRose")
        col.Items.Add("Moccasin")
        col.Items.Add("NavajoWhite")
        col.Items.Add("Navy")
        col.Items.Add("OldLace")
        col.Items.Add("Olive")
        col.Items.Add("OliveDrab")
        col.Items.Add("Orange")
        col.Items.Add("OrangeRed")
        col.Items.Add("Orchid")
        col.Items.Add("PaleGoldenrod")
        col.Items.Add("PaleGreen")
        col.Items.Add("PaleTurquoise")
        col.Items.Add("PaleVioletRed")
        col.Items.Add("PapayaWhip")
        col.Items.Add("PeachPuff")
        col.Items.Add("Peru")
        col.Items.Add("Pink")
        col.Items.Add("Plum")
        col.Items.Add("PowderBlue")
        col.Items.Add("Purple")
        col.Items.Add("Red")
        col.Items.Add("RosyBrown")
        col.Items.Add("RoyalBlue")
        col.Items.Add("SaddleBrown")
        col.Items.Add("Salmon")
        col.Items.Add("SandyBrown")
        col.Items.Add("SeaGreen")
        col.Items.Add("SeaShell")
        col.Items.Add("Sienna")
        col.Items.Add("Silver")
        col.Items.Add("SkyBlue")
        col.Items.Add("SlateBlue")
        col.Items.Add("SlateGray")
        col.Items.Add("Snow")
        col.Items.Add("SpringGreen")
        col.Items.Add("SteelBlue")
        col.Items.Add("Tan")
        col.Items.Add("Teal")
        col.Items.Add("Thistle")
        col.Items.Add("Tomato")
        col.Items.Add("Transparent")
        col.Items.Add("Turquoise")
        col.Items.Add("Violet")
        col.Items.Add("Wheat")
        col.Items.Add("White")
        col.Items.Add("WhiteSmoke")
        col.Items.Add("Yellow")
        col.Items.Add("YellowGreen")
        GridView1.Columns.Add(col)

        ' The percent flag is the fourth cell and the fourth line of each record.
        Dim col2 As New DataGridViewCheckBoxColumn()
        col2.HeaderText = "Percentual"
        col2.Name = "percent"


        GridView1.Columns.Add(col2)

        ' The extra value lives in the INI file at vpath, not in the scale file, and is saved
        ' separately at the end of Save.
        svalor.Text = INI.INIRead(vpath, gauge, "svalor")

        ' Falls back to the selected tab's one-based number, so index 0 gives "Tabpage1".
        Dim tb As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' If acha_tabn yields a positive number it overrides the fallback, for example "3"
            ' gives "Tabpage3"; a zero or negative result, or text that CInt cannot convert,
            ' leaves the fallback in place because the empty Catch swallows the error.
            Dim tabn As Integer = CInt(Trim(Module1.acha_tabn(tabp.Text)))
            If tabn > 0 Then
                tb = "Tabpage" & Trim(tabn)
            End If

        Catch ex As Exception

        End Try

        ' For example, gauge "g1" on Tabpage2 reads pastaprojeto\pasta\ini\Tabpage2\g1_scales.ini;
        ' a missing file just leaves the grid empty.
        Dim arq As String = pastaprojeto & "\" & pasta & "\ini\" & tb & "\" & gauge & "_scales.ini"
        If File.Exists(arq) = True Then
            Dim line As String = ""
            Dim line1 As String = ""
            Dim line2 As String = ""
            Dim line3 As String = ""
            Dim sr As New StreamReader(arq)

            Try
                ' Each pass consumes exactly four lines as one row, so a stray or missing line
                ' shifts every later record into the wrong columns.
                While sr.Peek <> -1
                    line = sr.ReadLine()
                    line1 = sr.ReadLine()
                    line2 = sr.ReadLine()
                    line3 = sr.ReadLine()
                    Try
                        ' An empty fourth line, which Save writes when the checkbox was never
                        ' touched, becomes "False" so the checkbox cell gets a usable value.
                        If Trim(line3) = "" Then line3 = "False"
                        Dim row() As String = {Trim(line), Trim(line1), Trim(line2), Trim(line3)}

                        ' The string array fills cells by position: start, end, color, percent.
                        GridView1.Rows.Add(row)

                    Catch ex As Exception

                    End Try


                End While
            Catch ex As Exception

            Finally
                ' Closing in Finally releases the file even when a read fails partway, so a later
                ' Save can overwrite it.
                sr.Close()
            End Try

        End If

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        ' Must match the derivation in Load exactly, or the save lands in a different tab folder
        ' from the one that was loaded.
        Dim tb As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = CInt(Trim(Module1.acha_tabn(tabp.Text)))
            If tabn > 0 Then
                tb = "Tabpage" & Trim(tabn)
            End If

        Catch ex As Exception

        End Try

        ' Commits the cell still being edited so its typed value is in Cells before it is checked
        ' and written.
        GridView1.EndEdit()

        ' All rows are validated before the writer is created, so a rejected value aborts the save
        ' with the existing file untouched.
        For Each item As DataGridViewRow In GridView1.Rows

            If Trim(item.Cells(0).Value) <> "" Then
                ' A comma in either value cancels the whole save; values are written as typed, so
                ' only a point can appear as the decimal separator.
                If InStr(item.Cells(0).Value, ",") > 0 Or InStr(item.Cells(1).Value, ",") > 0 Then
                    MsgBox("Separe as decimais com PONTO ! Não foi salvo.", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If
        Next

        Dim arq As String = pastaprojeto & "\" & pasta & "\ini\" & tb & "\" & gauge & "_scales.ini"
        ' The writer replaces the file's contents instead of appending, so the file always mirrors
        ' the current grid.
        Dim objWriter As New StreamWriter(arq)

        For Each item As DataGridViewRow In GridView1.Rows
            ' Rows with a blank start value, including the grid's empty new-entry row, are skipped
            ' and so disappear on the next load.
            If Trim(item.Cells(0).Value) <> "" Then
                objWriter.WriteLine(item.Cells(0).Value)
                objWriter.WriteLine(item.Cells(1).Value)
                objWriter.WriteLine(item.Cells(2).Value)
                ' A checkbox that was never set has no value and is written as an empty line,
                ' which Load turns back into "False".
                objWriter.WriteLine(item.Cells(3).Value)
            End If
        Next


        objWriter.Close()

        ' Runs only after the scale file has been written, so a rejected save also leaves this
        ' value unsaved.
        INI.INIWrite(vpath, gauge, "svalor", svalor.Text, False)

        MsgBox("Salvo.", MsgBoxStyle.OkOnly)

    End Sub
End Class
