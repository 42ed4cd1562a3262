' Edits the list of fields shown in a click popup and stores it under the INI section named by
' Label2 in the file at vpath. On load, carrega turns the comma-separated field names in Label3
' into grid rows. It merges in the saved keys drillcampos, drillcampos_amig and drillcampos_tipo,
' which are parallel lists matched by position. salva checks the ticked rows and writes the three
' lists back in grid order, along with the chosen data source under datasource_retro. carregad
' fills the data source combo from the file at sPath, both on load and after the dashboard dialog
' closes.
Imports System.IO
Imports System.Text

Public Class form_drillcampos

    Private Sub form_drillcampos_Load(sender As Object, e As EventArgs) Handles Me.Load
        carrega()
    End Sub
    ''' <summary>
    ''' Builds a fresh DataTable on each call. Its columns by position are field, shown flag, order,
    ''' friendly name and type, and the grid headers set below rely on that order.
    ''' </summary>
    Sub carrega()

        Me.Icon = form1.Icon

        Me.Text = "Campos para Popup com Click!"

        GridView2.AutoGenerateColumns = True
        Dim da_linha As DataTable = New DataTable()
        da_linha.Columns.Add("campo")
        Dim CheckBoxColumn = New DataGridViewCheckBoxColumn()
        CheckBoxColumn.HeaderText = acha_idioma("Selecione", Nothing, 0)
        CheckBoxColumn.Name = "selecione"
        da_linha.Columns.Add("selecione", GetType(Boolean))
        Dim txtcoluna = New DataGridViewTextBoxColumn()
        txtcoluna.ValueType = GetType(Int32)
        txtcoluna.Name = "ordem"
        txtcoluna.HeaderText = "Ordem"
        da_linha.Columns.Add("ordem", GetType(Int32))
        da_linha.Columns.Add("amigavel")
        da_linha.Columns.Add("tipo")
        ' es_grafico, es_drilldown, drillcampos, drillcampos_amig

        If Trim(Label3.Text) <> "" Then
            Dim ca_drillcampos() As String
            ca_drillcampos = Split(Label3.Text, ",")
            Dim drillcampos$ = INIRead(vpath, Me.Label2.Text, "drillcampos")
            Dim drillcampos_amig$ = INIRead(vpath, Me.Label2.Text, "drillcampos_amig")
            Dim drillcampos_tipo$ = INIRead(vpath, Me.Label2.Text, "drillcampos_tipo") 'D ou texto aqui.. 

            ' A field with no saved entry starts unticked, uses its own name as friendly name, has
            ' an empty type and gets order index+1. A saved field takes its friendly name and type
            ' from the same position in the stored lists, and its order is that position+1, so
            ' with drillcampos "b,a," field a gets order 2.
            For a = 0 To UBound(ca_drillcampos)
                Dim marcado As Boolean = False
                Dim decimais$ = ca_drillcampos(a)
                Dim tipo$ = ""
                Dim ordem As Integer = a + 1

                If Trim(drillcampos) <> "" Then
                    Dim ca_iniciais() As String
                    Dim ca_store_amig() As String
                    Dim ca_store_tipo() As String

                    ca_iniciais = Split(drillcampos, ",")
                    ca_store_amig = Split(drillcampos_amig, ",")
                    ca_store_tipo = Split(drillcampos_tipo, ",")

                    For cont% = 0 To UBound(ca_iniciais)
                        Dim marcador As Boolean = False

                        ' Matching ignores case and surrounding spaces. The empty element left by
                        ' a trailing comma matches no non-empty field name.
                        If Trim(LCase(ca_drillcampos(a))) = Trim(LCase(ca_iniciais(cont%))) Then
                            ' These bounds checks keep shorter friendly-name or type lists from
                            ' throwing.
                            If cont% <= UBound(ca_store_amig) Then
                                decimais = ca_store_amig(cont%)
                            End If

                            If cont% <= UBound(ca_store_tipo) Then
                                tipo = ca_store_tipo(cont%)
                            End If
                            marcado = True
                            ordem = cont% + 1
                        End If
                    Next



                End If

                ' Every value goes in as a string, and the DataTable converts each one to its
                ' Boolean or Int32 column.
                Dim row As String() = New String() {ca_drillcampos(a), marcado, Trim(ordem), decimais, tipo}
                da_linha.Rows.Add(row)
            Next

            GridView2.DataSource = da_linha
            GridView2.Columns.Item(0).HeaderText = "Campo"
            GridView2.Columns.Item(1).HeaderText = "Mostrar"
            GridView2.Columns.Item(2).HeaderText = "Ordem"
            GridView2.Columns.Item(3).HeaderText = "Amigável"
            GridView2.Columns.Item(4).HeaderText = "Decimais"
        End If
        carregad()
        ' This is set after carregad, so the saved data source shows once the list is filled.
        combobox18.Text = INIRead(vpath, Me.Label2.Text, "datasource_retro")
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If salva() Then
            Me.Close()
        End If

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns False, without writing anything, when a ticked row fails validation. The menu
    ''' handler closes the form only on True.
    ''' </summary>
    Function salva() As Boolean
        salva = True
        If GridView2.Rows.Count > 0 Then

            ' Commits a cell still being edited so that its value is read below.
            GridView2.EndEdit()
            Dim drillcampos$ = ""
            Dim drillcampos_amig$ = ""
            Dim drillcampos_tipo$ = ""
            ' Sorting by the order column makes the saved lists follow the numbers typed there, so
            ' rows a with 2 and b with 1 give drillcampos "b,a,". Each entry keeps a trailing
            ' comma.
            GridView2.Sort(GridView2.Columns("Ordem"), System.ComponentModel.ListSortDirection.Ascending)
            For Each row As DataGridViewRow In GridView2.Rows

                ' The checkbox cell holds a Boolean, which converts to the string "True" when
                ' ticked.
                If Trim(CType(row.Cells(1).Value, String)) = "True" Then
                    drillcampos = drillcampos & row.Cells(0).Value & ","
                    drillcampos_amig = drillcampos_amig & row.Cells(3).Value & ","
                    drillcampos_tipo = drillcampos_tipo & snull(row.Cells(4).Value, "") & ","
                    Dim decimais$ = snull(row.Cells(4).Value, "")
                    ' An empty type is allowed. Otherwise it must be exactly "M", exactly "D", or
                    ' a whole number from 0 to 6.
                    If decimais$ <> "" Then
                        If Not IsNumeric(decimais$) Then
                            If row.Cells(4).Value <> "M" And row.Cells(4).Value <> "D" Then
                                MsgBox("Coluna decimal em: " & row.Cells(0).Value & " inválida, digite um numero ou M, para Monetario, ou D para Data!")
                                salva = False
                                Exit Function
                            End If
                        Else
                            ' A value such as 7 fails the range test, and a value with a
                            ' fractional part fails the comparison with Fix.
                            If row.Cells(4).Value < 0 Or row.Cells(4).Value > 6 Or CDbl(decimais$) <> Fix(CDbl(decimais$)) Then
                                MsgBox("Digite decimais em: " & row.Cells(0).Value & " entre 0 e 6 casas!")
                                salva = False
                                Exit Function
                            End If
                        End If
                    End If
                End If

            Next
            Call INIWrite(vpath, Me.Label2.Text, "datasource_retro", combobox18.Text, False)
            ' When no row is ticked, the three field keys keep their previous values in the file.
            If Trim(drillcampos) <> "" Then
                Call INIWrite(vpath, Me.Label2.Text, "drillcampos_amig", drillcampos_amig, False)
                Call INIWrite(vpath, Me.Label2.Text, "drillcampos_tipo", drillcampos_tipo, False)
                Call INIWrite(vpath, Me.Label2.Text, "drillcampos", drillcampos, False)
                MsgBox("Salvo com sucesso.")
            End If
        Else
            Call INIWrite(vpath, Me.Label2.Text, "datasource_retro", combobox18.Text, False)
        End If

    End Function
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' The dashboard dialog receives vgauge and the current data source. Afterwards carregad
        ' reloads the combo, so any data sources added there show up.
        Dim drill As New form_dashb
        drill.bi.Text = vgauge
        drill.textbox1.Text = combobox18.Text
        drill.ShowDialog()
        carregad()
    End Sub
    Sub carregad()
        combobox18.Items.Clear()
        Dim objReader As StreamReader
        objReader = New StreamReader(sPath, Encoding.Default)

        Dim sLine As String
        Dim tmpline$
        sLine = ""
        Do While objReader.Peek() <> -1

            tmpline$ = objReader.ReadLine()
            ' Takes everything after the first "=", trimmed. Without an "=", InStr gives 0 and the
            ' whole line is used. A line "nomedatasource = Sales" adds "Sales".
            If InStr(tmpline$, "nomedatasource") > 0 Then
                Dim ig% = InStr(tmpline$, "=")
                Dim nomedatsource$ = Trim(Mid(tmpline$, ig% + 1))
                If Trim(nomedatsource$) <> "" Then
                    combobox18.Items.Add(nomedatsource$)
                End If
            End If

            sLine = tmpline$
        Loop
        objReader.Close()
    End Sub


End Class
