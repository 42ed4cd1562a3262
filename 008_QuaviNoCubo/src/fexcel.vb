''' <summary>
''' Exports the pivot view of a ContourCube control into a chosen sheet of an Excel workbook through
''' Office interop. The load handler restores the workbook path, sheet name and layout numbers from
''' setup.ini, and add_pasta fills the sheet list from the workbook; the link label lets the user
''' pick another workbook. Button1_Click checks the layout fields, saves them back to setup.ini,
''' then writes axis names, headers and cell values, passing each value through pegaval. pegaval
''' relies on the vnulo field, which Button1_Click reads just before the export loop. Progress goes
''' to a log file and Label3, and at the end the workbook is saved and Excel is closed.
''' </summary>
Public Class fexcel
    Dim caminho As String
    ''' <summary>
    ''' Holds the "nulo" setting; when it is "sim", empty or invalid values become Nothing instead
    ''' of 0.
    ''' </summary>
    Dim vnulo As String

    Private Sub fexcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = form1.Text
        Me.Icon = form1.Icon
        caminho = INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "excel_caminho")

        Dim ppasta As String = Trim(INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ppasta"))

        Text1.Text = INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext1", "4", False, False)
        Text2.Text = INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext2", "4", False, False)
        Text3.Text = INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext3", "1", False, False)

        Label2.Text = caminho


        ' The sheet list is rebuilt before the saved sheet name is put back into Combo1.
        add_pasta()

        Combo1.Text = Trim(ppasta)


        ' Export stays disabled unless the stored workbook path exists on disk.
        If System.IO.File.Exists(caminho) = True Then
            Button1.Enabled = True
        End If
    End Sub

    Sub add_pasta()
        ' A blank or missing path leaves Combo1's current items unchanged.
        If Trim(caminho) = "" Or System.IO.File.Exists(caminho) = False Then
        Else


            Dim myxl As Microsoft.Office.Interop.Excel.Application
            Dim mywb As Microsoft.Office.Interop.Excel.Workbook
            myxl = New Microsoft.Office.Interop.Excel.Application
            mywb = myxl.Workbooks.Open(caminho)
            Dim i As Integer
            Combo1.Items.Clear()
            ' Excel sheet indexes are 1-based, so the loop runs from 1 to Count.
            For i = 1 To mywb.Sheets.Count
                Combo1.Items.Add(mywb.Sheets(i).name)
            Next
            myxl.Workbooks.Close()
            myxl.Quit()
            mywb = Nothing
            myxl = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Returns 0 for blank input. Only a string containing a comma is converted, after all dots are
    ''' removed; without a comma the result stays at the Double default of 0. For example, "1.234,5"
    ''' becomes "1234,5" before conversion.
    ''' </summary>
    Function ton(str As String) As Double
        'este t pode ser o mil ou o decimal
        If Trim(str) = "" Then
            ton = 0
            Exit Function
        End If

        Dim i As Integer
        For i = Len(Trim(str)) To 1 Step -1
            If Mid(str, i, 1) = "," Then
                Dim vstr As String = Replace(str, ".", "", 1, -1)
                If IsNumeric(vstr) Then
                    ton = vstr
                Else
                    ton = 0
                End If
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the value as a string with "." as the decimal mark, or Nothing/0 for empty input,
    ''' "#FPERR", "#+INF" or any exception. The separator found last is taken as the decimal one,
    ''' and the other separator is removed: "1.234,5%" gives "1234.5", "1,234.5" gives "1234.5", and
    ''' "1,234" gives "1.234".
    ''' </summary>
    Function pegaval(txt1 As String)


        Try

            Dim v As String = Replace(txt1, "%", "", 1, -1)
            If Trim(v) = "" Then
                pegaval = IIf(vnulo = "sim", Nothing, 0)
                Exit Function
            End If
            pegaval = v
            Dim vt As String = ""
            Dim ix As Integer
            ' The scan goes from right to left, so the first separator it meets is the rightmost
            ' one.
            For ix = Len(Trim(v)) To 1 Step -1
                If Mid(v, ix, 1) = "." Then
                    vt = ","
                    Exit For
                ElseIf Mid(v, ix, 1) = "," Then
                    vt = "."
                    Exit For
                End If
            Next
            If vt <> "" Then
                v = Replace(v, vt, "", 1, -1)
            End If
            pegaval = Replace(v, ",", ".", 1, -1)


            If pegaval = "#FPERR" Or pegaval = "#+INF" Then
                pegaval = IIf(vnulo = "sim", Nothing, 0)
            End If
        Catch ex As Exception
            pegaval = IIf(vnulo = "sim", Nothing, 0)
            Exit Function

        End Try

    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(Combo1.Text) = "" Then
            MessageBox.Show(ActiveForm, "Pasta não selecionada!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Rows Text1-2 and Text1-1 also hold headers, so the start row needs room above it.
        If Val(Text1.Text) < 4 Or Val(Text1.Text) > 1000 Then
            MessageBox.Show(ActiveForm, "Linha inicial inválida! Ao menos 4.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Val(Text2.Text) < 4 Or Val(Text2.Text) > 1000 Then
            MessageBox.Show(ActiveForm, "Coluna inicial inválida! Ao menos 4.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Val(Text3.Text) < 1 Or Val(Text3.Text) > 1000 Then
            MessageBox.Show(ActiveForm, "Salto de colunas inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim log As String = pastaprojeto & "\TXTs\log_export.txt"
        ' A new StreamWriter on this path overwrites any earlier log.
        Dim sw As New System.IO.StreamWriter(log)


        ' Settings are saved before the export starts, so they are kept even if the export fails.
        INIWrite(pastaprojeto & "\Configs\setup.ini", "Default", "excel_caminho", Trim(caminho), False)
        INIWrite(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ppasta", Trim(Combo1.Text), False)
        INIWrite(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext1", Trim(Text1.Text), False)
        INIWrite(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext2", Trim(Text2.Text), False)
        INIWrite(pastaprojeto & "\Configs\setup.ini", "Default", "excel_ttext3", Trim(Text3.Text), False)

        sw.WriteLine("Abrindo planilha...")
        Label3.Text = "Abrindo Excel..."

        Dim linha As Integer = Val(Text1.Text)
        Dim salto As Integer = Val(Text3.Text)

        ' pegaval needs this value, so it must be read before any cell is written.
        vnulo = Trim(INIRead(pastaprojeto & "\Configs\setup.ini", "Default", "nulo"))

        Dim myxl As Microsoft.Office.Interop.Excel.Application
        Dim mywb As Microsoft.Office.Interop.Excel.Workbook

        myxl = New Microsoft.Office.Interop.Excel.Application
        Try
        ' Application.Cells writes to the active sheet of the chosen workbook.
        mywb = myxl.Workbooks.Open(caminho)
        mywb.Sheets(Trim(Combo1.Text)).Activate()

        Dim frm1 As New Form_ccubex
        Dim dcube1 As AxCCubeX4.AxContourCubeX

        ' The cube comes from the Form_ccubex already hosted in tabp; frm1 is not the source.
        dcube1 = DirectCast(tabp.Controls("form_ccubex"), Form_ccubex).dcube1

        Dim ini1 As Integer, ini2 As Integer, fim_linha As Integer

        ' ini1 and ini2 are 2 when the first dimension of an axis shows totals, which excludes one
        ' more section from the loop.
        If dcube1.HAxis.Dims.Count > 0 Then
            If dcube1.HAxis.Dims.Item(0).NoTotals = True Then
                ini1 = 1
            Else
                ini1 = 2
            End If
        Else
            ini1 = 1
        End If
        If dcube1.VAxis.Dims.Count > 0 Then
            If dcube1.VAxis.Dims.Item(0).NoTotals = True Then
                ini2 = 1
            Else
                ini2 = 2
            End If
        Else
            ini2 = 1
        End If

        ' The loops run from 0 to fim inclusive. With VAxis.Length 10 and totals shown, fim_linha
        ' is 8 and sections 0 to 8 are exported.
        fim_linha = dcube1.VAxis.Length - ini2
        Dim fim_coluna As Integer = dcube1.HAxis.Length - ini1

        sw.WriteLine("Preparando exportacao... linhas: " & Trim(fim_linha))
        Label3.Text = "Preparando exportacao... linhas: " & Trim(fim_linha)
        Label3.Refresh()

        'os nomes


        Dim x As Integer
        Dim nomes As String = ""

        ' With Text1=4 and Text2=4, vertical dimension names go to row 2 starting at column 3.
        ' Horizontal section values go to row 3, fact captions to row 4, and data starts at row 5.
        Dim col As Integer = Val(Text2.Text) - 1

        For x = 0 To dcube1.VAxis.Dims.Count - 1
            If nomes <> "" Then nomes = nomes & ","

            mywb.Application.Cells(Val(Text1.Text) - 2, col).Value = dcube1.VAxis.Dims.Item(x).Name
            col = col + 1

        Next

        linha = Val(Text1.Text) + 1
        ' Data columns begin right after the vertical dimension columns.
        col = Val(Text2.Text) + dcube1.VAxis.Dims.Count - 1
        Dim fact1 As CCubeX4.IGridFact
        For Each fact1 In dcube1.VisibleFacts

            ' Fact captions take one column each and ignore salto, while the data columns below
            ' advance by salto.
            mywb.Application.Cells(linha - 1, col) = fact1.Caption

            col = col + 1

        Next


        ' Each vertical section x becomes one worksheet row, linha.
        For x = 0 To fim_linha

            Dim col2 As Integer = Val(Text2.Text) + dcube1.VAxis.Dims.Count - 1

            For y = 0 To fim_coluna

                Dim nome As String = ""

                Dim x3 As Integer


                For x3 = 0 To dcube1.HAxis.Dims.Count - 1
                    If nome <> "" Then nome = nome & "/"
                    nome = nome & dcube1.HAxis.Dims.Item(x3).Name

                Next

                ' The same joined horizontal dimension names are written again for each y, over
                ' the header row.
                mywb.Application.Cells(Val(Text1.Text) - 2, col2) = nome


                If dcube1.VAxis.Dims.Count > 0 Then
                    Dim cd1 As CCubeX4.IContourDatapoint = dcube1.VAxis.GetSection(x).Datapoint
                    Dim w As Integer
                    ' The vertical section's values fill the columns from Text2-1 onward. When a
                    ' value parses as a date, it is cut to its first 10 characters.
                    col = Val(Text2.Text) - 1
                    For w = 0 To cd1.Cardinality - 1
                        Dim txt As String = dcube1.VAxis.GetSection(x).GetValue(w).ToString

                        If IsDate(txt) Then txt = Mid(txt, 1, 10)
                        mywb.Application.Cells(linha, col) = txt
                        col = col + 1
                    Next

                End If

                If dcube1.HAxis.Dims.Count > 0 Then
                    Dim cd2 As CCubeX4.IContourDatapoint = dcube1.HAxis.GetSection(y).Datapoint

                    Dim txts As String = ""
                    Dim w As Integer
                    For w = 0 To cd2.Cardinality - 1
                        If txts <> "" Then txts = txts & "/"
                        Dim txt As String = dcube1.HAxis.GetSection(y).GetValue(w).ToString

                        If IsDate(txt) Then txt = Mid(txt, 1, 10)
                        txts = txts & txt
                    Next
                    ' The horizontal section's values are joined with "/" into one header cell
                    ' above the data column.
                    mywb.Application.Cells(Val(Text1.Text) - 1, col2).Value = txts

                End If

                Dim factw As CCubeX4.IGridFact
                For Each factw In dcube1.VisibleFacts

                    ' GetViewCell takes the horizontal index first, then the vertical index. Each
                    ' visible fact moves col2 by salto.
                    mywb.Application.Cells(linha, col2).Value = pegaval(dcube1.GetViewCell(y, x).DisplayText(factw))

                    col2 = col2 + salto

                Next

            Next

            ' This is true when x is a multiple of 100, including 0, so progress updates every 100
            ' rows.
            If x / 100 = Int(x / 100) Then
                sw.WriteLine("Exportando linha " & Trim(x))
                Label3.Text = "Exportando linha " & Trim(x)
                Label3.Refresh()
                Me.Refresh()
            End If
            linha = linha + 1
        Next

        Catch
            ' On failure the log is closed and Excel quits without prompts, then the exception is
            ' passed on to the caller.
            sw.Close()
            myxl.DisplayAlerts = False
            myxl.Quit()
            Throw
        End Try

        Label3.Text = Label3.Text & vbCr & "Finalizando..."
        sw.WriteLine("Finalizando...")
        sw.Close()

        ' Alerts are turned off so that the save and close run without dialogs.
        myxl.Application.DisplayAlerts = False
        myxl.IgnoreRemoteRequests = True
        mywb.Save()

        myxl.ActiveWindow.Close(False)
        myxl.Quit()

        mywb = Nothing
        myxl = Nothing

        Label3.Text = Label3.Text & vbCr & "Concluído em: " & caminho


        If MessageBox.Show(ActiveForm, acha_idioma("Exportado com sucesso em: ", Nothing, 0) & caminho & acha_idioma(", deseja abrir agora?", Nothing, 0), projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim proc1 As New Process()
            proc1.StartInfo.FileName = caminho
            proc1.Start()
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Open1.ShowDialog()
        ' The path is always replaced, but the button, label and sheet list change only if the
        ' file exists.
        caminho = Open1.FileName

        If System.IO.File.Exists(caminho) = True Then
            Button1.Enabled = True
            Label2.Text = caminho
            add_pasta()
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
