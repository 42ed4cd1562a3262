' Persists a designer-style layout for dashboard controls: each control's position, size and
' parent are stored in the INI file at vpathf(0) under a section named after the control. Stored
' coordinates include the tab page's scroll offsets, so saving adds the scroll values and loading
' subtracts them. The mouse handlers drive this in "desenv" mode: a press moves the control onto
' tabp, a release drops it into the panel underneath and saves it. Helpers also parse numeric
' text, map condition codes to operators, toggle exploded pie slices, find or create tab pages,
' and save charts to XML plus INI keys.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraTab

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public Sub MoveToIniPosition(cont As Control)

        Dim vpath1 As String
        vpath1 = vpathf(0)

        ' Undoes the scroll offset added by SalvaPosicao, with 10 as the default. For example, a
        ' stored left of 300 with the page scrolled 100 gives Left = 200.
        cont.Left = INI.GetIntegerFromIni(vpath1, cont.Name, "left", 10) - tabp.HorizontalScroll.Value
        cont.Top = INI.GetIntegerFromIni(vpath1, cont.Name, "top", 10) - tabp.VerticalScroll.Value

    End Sub

    Public Function gera_numero(x As String) As Double

        ' Dots are dropped as thousands separators. Every other character that is not a digit or a
        ' comma becomes a space, so "R$ 1.234,56" becomes "   1234,56" before CDbl. A minus sign
        ' is replaced too, so "-5" gives 5.
        x = x.Replace(".", "")
        Dim result As Double
        ' The upper bound is read once, which is safe here because each replacement keeps the
        ' string the same length.
        For i = 1 To Len(x)
            If (Asc(Mid(x, i, 1)) < 48 Or Asc(Mid(x, i, 1)) > 57) And Mid(x, i, 1) <> "," Then
                x = Mid(x, 1, i - 1) & " " & Mid(x, i + 1)
            End If
        Next

        ' Empty text, or text with no digit or comma left, yields 0 instead of calling CDbl.
        If Trim(x) <> "" Then
            result = CDbl(x)
        Else
            result = 0
        End If

        gera_numero = result

    End Function

    Function fcondi(txt As String) As String

        Dim result As String
        ' With Option Strict off, the trimmed text is converted to a number and compared with each
        ' integer case. Code 4 and codes outside 0 to 8 leave result as Nothing, and text that is
        ' not numeric raises a conversion error.
        Select Case Trim(txt)
            Case 0 : result = ""
            Case 1 : result = "="
            Case 2 : result = "<>"
            Case 3 : result = "entre"
            Case 4
            Case 5 : result = "<"
            Case 6 : result = ">"
            Case 7 : result = "<="
            Case 8 : result = ">="
        End Select

        fcondi = result

    End Function
    ''Ref: http://www.devexpress.com/Support/Center/Question/Details/Q465550/chartcontrol-is-bound-to-a-sqldatasource-making-the-first-slice-an-exploded-pie
    Private Sub PerformExplodedPointsAction(nome As String, ByVal chart1 As ChartControl)

        ' The first series must have points, because its points are the ones added to every
        ' series. Each series view must be a pie view, otherwise the CType casts below throw.
        If chart1.Series().Count > 0 AndAlso chart1.Series(0).Points.Count > 0 Then

            Dim added As Boolean = False

            For Each series As Series In chart1.Series
                For i As Integer = 0 To series.Points.Count - 1
                    ' If any point is already exploded before anything is added, all are
                    ' cleared and the call ends. Otherwise every point of the first series is
                    ' exploded in each series. So repeated calls switch between the two states.
                    If Not added And CType(series.View, PieSeriesViewBase).ExplodedPoints.Count > 0 Then
                        CType(series.View, PieSeriesViewBase).ExplodedPoints.Clear()
                        Exit Sub
                    End If

                    CType(series.View, PieSeriesViewBase).ExplodedPoints.Add(chart1.Series(0).Points(i))
                    added = True
                Next

            Next
        End If
    End Sub

    Private Sub chart_MouseLeave(sender As Object, e As EventArgs)

        Dim chart As ChartControl = CType(sender, ChartControl)

        If chart IsNot Nothing Then

            chart.BorderOptions.Color = Color.Gray

        End If
    End Sub
    ''http://www.devexpress.com/Support/Center/Question/Details/A2344
    Private Sub chart_MouseEnter(sender As Object, e As EventArgs)

        Dim chart As ChartControl = CType(sender, ChartControl)

        If chart IsNot Nothing Then

            ' Together with chart_MouseLeave, this gives a hover highlight: blue while the pointer
            ' is over the chart, gray after it leaves.
            chart.BorderOptions.Color = Color.Blue

        End If
    End Sub

    Private Sub Control_MouseDown(sender As Object, e As MouseEventArgs)

        ''pb eh quando o usuario clica e arrasta para fora para mover componente ok ele pega mas depois perde
        rightcontrol = sender

        ' rightcontrol is set on every button press, but only non-right presses in design mode
        ' start a move. Panels keep their parent; every other control is moved onto tabp and the
        ' new parent is recorded.
        If modo = "desenv" And Not e.Button = Windows.Forms.MouseButtons.Right Then

            Try

                If Not TypeOf sender Is Panel Then
                    sender.Parent = tabp
                    INI.INIWrite(vpathf(0), sender.Name, "parent", tabp.Name, False)

                End If

                ' Keeps the control drawn above its siblings while it is being dragged.
                sender.BringToFront()

            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try

        End If

    End Sub
    Private Sub Control_MouseMove(sender As Object, e As MouseEventArgs)
        ' Keeps rightcontrol pointing at the control currently under the pointer.
        rightcontrol = sender
    End Sub
    Private Sub Control_MouseUp(sender As Object, e As MouseEventArgs)

        Dim vpanel As Panel

        If modo = "desenv" And Not indelete Then
            If Not TypeOf sender Is Panel Then
                ' The probe point is one pixel up and left of the control's corner. The control is
                ' placed into whichever panel panelUnder finds there, and the resulting parent
                ' name is saved.
                vpanel = panelUnder(sender.Left - 1, sender.Top - 1)
                posicComponenteDentroPanel(vpanel, sender)
                INI.INIWrite(vpathf(0), sender.Name, "parent", sender.parent.Name, False)
            End If
        End If

        If modo = "desenv" Then
            ' Dragging the navbar label repositions pnNavBar, whose location is stored under
            ' project-level keys in spath rather than per control.
            If TypeOf sender Is Label AndAlso (DirectCast(sender, Label).Name = lbNavBar.Name) Then
                CorrectNavbarPosition()
                INI.INIWrite(spath, projeto, "NavbarLeft", CType(pnNavBar.Left, String), False)
                INI.INIWrite(spath, projeto, "NavbarTop", CType(pnNavBar.Top, String), False)
            Else

                SalvaPosicao(sender)
                SalvaTamanho(sender)

            End If
        End If
        ' Reset on every release, so a set indelete skips the panel placement for one release
        ' only.
        indelete = False
    End Sub
    Public Sub SalvaPosicao(controle As Control)
        If Not controle Is Nothing Then

            ' Stores content coordinates: Left 200 on a page scrolled by 100 is saved as 300,
            ' which is the inverse of MoveToIniPosition.
            INI.INIWrite(vpathf(0), controle.Name, "left", controle.Left + tabp.HorizontalScroll.Value, False)
            INI.INIWrite(vpathf(0), controle.Name, "top", controle.Top + tabp.VerticalScroll.Value, False)

        End If

    End Sub
    Public Sub SalvaTamanho(controle As Control)
        If Not controle Is Nothing Then
            INI.INIWrite(vpathf(0), controle.Name, "width", controle.Width, False)
            INI.INIWrite(vpathf(0), controle.Name, "height", controle.Height, False)

        End If

    End Sub
    Public Function criatab(acha1 As String) As XtraTabPage

        Dim pos As Integer
        Dim result As XtraTabPage
        result = Nothing
        For i = 0 To TabControl1.TabPages.Count - 1
            ' The equality is evaluated inside Trim, turned into "True" or "False", and converted
            ' back. So the test compares the untrimmed page text with the trimmed name, and the
            ' first match is returned.
            If Trim(TabControl1.TabPages(i).Text = Trim(acha1)) Then
                result = TabControl1.TabPages(i)
                Return result
            End If
        Next

        '' if not found, create it

        pos = TabControl1.TabPages.Count + 1
        ' pos is the 1-based number the new page will have, so the fourth page reads the key
        ' "tabpages4_backcolor".
        Dim backColor1 As String = INI.INIRead(spath, projeto, "tabpages" & Trim(pos) & "_backcolor", "", False, False)


        If pos > 1 Then

            Dim page As New XtraTabPage
            page.text = acha1
            TabControl1.TabPages.Add(page)

            ' New pages accept drag and drop through the same handlers as the first tab page.
            AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragEnter, AddressOf TabPage1_DragEnter
            AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragDrop, AddressOf TabPage1_DragDrop
            TabControl1.TabPages(TabControl1.TabPages.Count - 1).AllowDrop = True

            carrega_sql("sim", "", "", False, "", "")
            result = TabControl1.TabPages.Item((TabControl1.TabPages.Count - 1))

        End If

        ''corrigir tabpage backcolor da tabpage recem criada

        If Trim(backColor1) <> "" Then

            Try
                ' The value is first read as an HTML hex colour, for example "FF0000" becomes
                ' "#FF0000". If that throws, it is treated as a colour name such as "Red".
                TabControl1.TabPages(pos - 1).BackColor = ColorTranslator.FromHtml("#" & backColor1)
            Catch ex As Exception
                TabControl1.TabPages(pos - 1).BackColor = Color.FromName(backColor1)
            End Try

        End If

        TabControl1.TabPages(pos - 1).Text = acha1
        criatab = result

    End Function
    Private Sub criabi(x As Integer, y As Integer)

        Dim v As Form_bi

        ' Marks the tab in the project INI as containing a BI object. These INI writes happen even
        ' when the dialog below is not shown.
        INI.INIWrite(spath, projeto, "tabpages" & Trim(tabpp() + 1) & "_contemBI", "True", False)
        gbinuppe = gbinuppe + 1

        idioma(ContextMenuStrip4bi, "BI")

        ''cria objeto

        Dim vtab As String = projeto & "_Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
        Dim vname As String = "bi_1"
        INI.INIWrite(vpath, vname, "vcheia", "sim", False)
        INI.INIWrite(vpath, vname, "otimizar", "nao", False)
        INI.INIWrite(vpath, vname, "nomeinterno", vtab, False)
        INI.INIWrite(vpath, vname, "nomevisivel", vtab, False)
        INI.INIWrite(vpath, vname, "bicubo", "True", False)

        INI.INIWrite(vpath, vname, "left", 0, False)
        ''certificar de que a posicao abaixo nao eh encima a funcao do menu 
        Try

            ' Both timers are stopped while the modal Form_bi dialog is open. After it closes,
            ' carrega_sql and le_timer run, and vgauge names the object in any error message.
            If modo = "desenv" And Not vmenu Then

                Timer1.Enabled = False
                Timer2.Enabled = False

                vgauge = vname


                v = New Form_bi

                v.ShowDialog()

                carrega_sql("", "", "", False, "", "")
                le_timer()

            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm(), ex.Message & " Objeto: " & vgauge)
        End Try

    End Sub

    ''visual
    Public Sub salva_chartv(chart As ChartControl, type As String)

        Dim vpath1 As String
        Dim vtp As String
        ' The folder name defaults to the selected tab's 1-based index. acha_tabn on tabp's text
        ' overrides it when that returns a positive number, and any failure keeps the default.
        vtp = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vctp As Integer
            vctp = Trim(acha_tabn(tabp.Text))
            If vctp > 0 Then vtp = "Tabpage" & Trim(vctp)
        Catch ex As Exception
        End Try
        ' The layout goes to a path such as pastaprojeto\pasta\ini\Tabpage2\chart1.xml.
        chart.SaveToFile(pastaprojeto & "\" & pasta & "\ini\" & vtp & "\" & chart.Name & ".xml")


        vpath1 = vpathf(0)

        ' The INI section records the chart as the "novo" model, along with its parent,
        ' scroll-adjusted position, type and a border setting of "1".
        INI.INIWrite(vpath1, chart.Name, "modelo", "novo", False)
        If Not chart.Parent Is Nothing Then
            INI.INIWrite(vpath1, chart.Name, "parent", chart.Parent.Name, False)
        End If
        SalvaPosicao(chart)
        INI.INIWrite(vpath1, chart.Name, "tipo", type, False)
        INI.INIWrite(vpath1, chart.Name, "tborda", "1", False)

    End Sub

End Class
