''' <summary>
''' Lets the user pick which fields of a comma-separated list in Label3 show in a click popup, with
''' their order, a friendly name and a decimals or format code. The settings live under the INI
''' section named by Label2. carrega merges the field list with the saved drillcampos,
''' drillcampos_amig and drillcampos_tipo keys into a DataTable bound to GridView2. salva checks the
''' ticked rows and writes those keys plus datasource_retro back. carregad fills combobox18 with
''' data source names read from sPath, and runs again after the dashboard dialog closes.
''' </summary>
Public Class form_drillcampos
    Private Sub form_drillcampos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carrega()
    End Sub


    Sub carrega()
        Me.Icon = nform.Icon
        Me.Text = "Campos para Popup com Click!"
        GridView2.AutoGenerateColumns = True
        Dim dts As New DataTable()
        dts.Columns.Add("campo")
        Dim checkColumna As New DataGridViewCheckBoxColumn
        checkColumna.HeaderText = acha_idioma("Selecione", Nothing, 0)
        checkColumna.Name = "selecione"
        dts.Columns.Add("selecione", GetType(Boolean))
        Dim colum0 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        colum0.ValueType = GetType(Int32)
        colum0.Name = "ordem"
        colum0.HeaderText = "Ordem"
        dts.Columns.Add("ordem", GetType(Int32))
        dts.Columns.Add("amigavel")
        dts.Columns.Add("tipo")

        If Trim(Label3.Text) <> "" Then
            Dim campos() As String = Split(Label3.Text, ",")
            Dim campostr As String = INI.INIRead(vpath, Label2.Text, "drillcampos")
            Dim campostr_amig As String = INI.INIRead(vpath, Label2.Text, "drillcampos_amig")
            Dim campostr_tipo As String = INI.INIRead(vpath, Label2.Text, "drillcampos_tipo")
            ' Each field starts unticked, with its own name as the friendly name and its list
            ' position as its order. A saved match overrides these: with Label3 "a,b,c" and saved
            ' "c,a", row c gets Mostrar true and Ordem 1, and row a gets Ordem 2.
            For i = 0 To UBound(campos)
                Dim chk As Boolean = False
                Dim val_amig As String = campos(i)
                Dim tipo As String = ""
                Dim ordem As Integer = i + 1
                If Trim(campostr) <> "" Then
                    Dim campostr1() As String = Split(campostr, ",")
                    Dim campostr_amig1() As String = Split(campostr_amig, ",")
                    Dim campostr_tipo1() As String = Split(campostr_tipo, ",")
                    For j = 0 To UBound(campostr1)
                        ' The match ignores case and surrounding spaces. If a field is saved
                        ' twice, the later position wins.
                        If Trim(LCase(campos(i))) = Trim(LCase(campostr1(j))) Then

                            ' The friendly-name and type lists can be shorter than the field list,
                            ' so each index is checked first. A missing entry keeps its default.
                            If j <= UBound(campostr_amig1) Then
                                val_amig = campostr_amig1(j)
                            End If
                            If j <= UBound(campostr_tipo1) Then
                                tipo = campostr_tipo1(j)
                            End If
                            chk = True
                            ordem = j + 1
                        End If
                    Next
                End If
                Dim fld0() As String
                ' The values are passed as strings, and the DataTable converts them to its Boolean
                ' and Int32 columns.
                fld0 = {campos(i), CStr(chk), Trim(CStr(ordem)), val_amig, tipo}
                dts.Rows.Add(fld0)

            Next
            GridView2.DataSource = dts
            ' Headers are set by position, following the order the columns were added. The tipo
            ' column is shown as Decimais.
            GridView2.Columns(0).HeaderText = "Campo"
            GridView2.Columns(1).HeaderText = "Mostrar"
            GridView2.Columns(2).HeaderText = "Ordem"
            GridView2.Columns(3).HeaderText = "Amigável"
            GridView2.Columns(4).HeaderText = "Decimais"
        End If
        ' The data source list is filled before the saved choice is put into combobox18 as text.
        carregad()
        combobox18.Text = INI.INIRead(vpath, Label2.Text, "datasource_retro")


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
    ''' Returns False and writes nothing at the first invalid decimals code. Otherwise it returns
    ''' True, even when no keys are written.
    ''' </summary>
    Public Function salva() As Boolean

        salva = True
        If GridView2.Rows.Count > 0 Then
            GridView2.EndEdit()
            Dim camp As String = ""
            Dim amig As String = ""
            Dim tpdec As String = ""
            ' Sorting by Ordem makes the lists come out in display order, which carrega reads back
            ' as position j+1.
            GridView2.Sort(GridView2.Columns("Ordem"), System.ComponentModel.ListSortDirection.Ascending)

            For Each dgrd As DataGridViewRow In GridView2.Rows
                ' Only ticked rows are kept. The three strings grow together, each entry ending in
                ' a comma, so the same index lines up across all keys. Fields a and b give "a,b,".
                If Trim(dgrd.Cells(1).Value) = "True" Then
                    camp = camp & dgrd.Cells(0).Value & ","
                    amig = amig & dgrd.Cells(3).Value & ","
                    tpdec = tpdec & snull(dgrd.Cells(4).Value, "") & ","
                    Dim decim As String = snull(dgrd.Cells(4).Value, "")
                    ' Accepted codes are empty, M, D, or a whole number from 0 to 6. "2" passes,
                    ' "2.5" fails the Fix test and "7" fails the range test.
                    If decim <> "" Then
                        If Not IsNumeric(decim) Then
                            If dgrd.Cells(4).Value <> "M" And dgrd.Cells(4).Value <> "D" Then
                                MsgBox("Coluna decimal em: " & dgrd.Cells(0).Value & " inválida, digite um numero ou M, para Monetario, ou D para Data!")
                                salva = False
                                Exit Function
                            End If
                        Else
                            If dgrd.Cells(4).Value < 0 Or dgrd.Cells(4).Value > 6 Or CDbl(decim) <> Fix(CDbl(decim)) Then
                                MsgBox("Digite decimais em: " & dgrd.Cells(0).Value & " entre 0 e 6 casas!")
                                salva = False
                                Exit Function
                            End If
                        End If
                    End If

                End If

            Next
            ' datasource_retro is saved whether or not any row is ticked.
            INI.INIWrite(vpath, Label2.Text, "datasource_retro", combobox18.Text, False)

            ' When nothing is ticked, the field keys already saved stay in the file.
            If Trim(camp) <> "" Then
                INI.INIWrite(vpath, Label2.Text, "drillcampos_amig", amig, False)
                INI.INIWrite(vpath, Label2.Text, "drillcampos_tipo", tpdec, False)
                INI.INIWrite(vpath, Label2.Text, "drillcampos", camp, False)
                MsgBox("Salvo com sucesso.")
            End If
        Else
            INI.INIWrite(vpath, Label2.Text, "datasource_retro", combobox18.Text, False)
        End If

    End Function

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' Opens the dashboard with the current data source. After it closes, the list is reloaded
        ' so that new names appear.
        Dim frm3 As New form_dashb()
        frm3.bi.Text = vgauge
        frm3.textbox1.Text = combobox18.Text
        frm3.ShowDialog()
        carregad()
    End Sub


    Sub carregad()
        combobox18.Items.Clear()
        Dim sr As New System.IO.StreamReader(sPath, System.Text.Encoding.Default)
        Dim linha As String
        linha = ""
        Do While sr.Peek() <> -1
            linha = sr.ReadLine()

            ' Takes any line containing "nomedatasource" and keeps the text after its first "=".
            ' If there is no "=", InStr gives 0 and Mid keeps the whole line. Blank names are
            ' skipped.
            If InStr(linha, "nomedatasource") > 0 Then
                Dim posi As Integer = InStr(linha, "=")
                Dim nomeds As String = Trim(Mid(linha, posi + 1))
                If Trim(nomeds) <> "" Then
                    combobox18.Items.Add(nomeds)
                End If
            End If
        Loop
        sr.Close()
    End Sub

End Class
