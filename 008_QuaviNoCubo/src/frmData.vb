' Lets the user mark date parts (year, month, day, weekday, week of year, hour, date, time) with
' an "Explodir" check and, when CheckBox1 is checked, a "Posição" choice, and keeps those choices
' in a pipe-delimited ini file. Load builds the grid, fills one default row per option, then
' overlays saved values matched by option text. Save writes the grid back to the same path and
' copies it under form1.caminhocubo. Both paths come from pasta, the tab folder, label4 and
' label1, so load and save must derive them identically.
Imports System.IO

Public Class frmData
    ''' <summary>
    ''' Names the subfolder under form1.caminhocubo that receives the copied file on save.
    ''' </summary>
    Public nbi As String = ""
    Public nfi As String = ""

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim tabela As String
        ' Default folder is one-based from the selected tab index, e.g. index 0 gives "Tabpage1";
        ' replaced when acha_tabn returns a positive number for tabp.Text.
        tabela = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        ' Any exception from the lookup or its conversion to Integer is swallowed, keeping the
        ' default folder.
        Try
            Dim tabn As Integer = Trim(form1.acha_tabn(tabp.Text))
            If tabn > 0 Then tabela = "Tabpage" & Trim(tabn)
        Catch ex As Exception

        End Try
        ' Each level of pasta\ini\tabela is created in turn so the StreamWriter below can open its
        ' file.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\" & pasta) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta)
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\" & pasta & "\ini") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\" & pasta & "\ini\" & tabela) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini\" & tabela)
        End If
        Dim arquivo As String = Application.StartupPath & "\" & pasta & "\ini\" & tabela & "\" & label4.Text & "_" & label1.Text & "_dataopcoes.ini"
        ' Commits the cell still being edited so its value reaches the file.
        GridView1.EndEdit()
        ' False overwrites any earlier file; the default encoding matches the reader in Load.
        Dim sw As StreamWriter = New StreamWriter(arquivo, False, System.Text.Encoding.Default)
        For Each r As DataGridViewRow In GridView1.Rows
            ' Rows with blank option text are skipped; each kept row becomes name|check|position,
            ' e.g. "Ano|True|Linha".
            If Trim(Trim(r.Cells(0).Value)) <> "" Then sw.WriteLine(Trim(r.Cells(0).Value) & "|" & Trim(r.Cells(1).Value) & "|" & Trim(r.Cells(2).Value))
        Next
        sw.Close()
        status.Text = "Salvo com sucesso"


        ' The copy's name uses label1 only, without the label4 prefix used locally.
        Dim nfic As String = form1.caminhocubo & "\" & nbi & "\" & label1.Text & "_dataopcoes.ini"

        ' True lets the copy replace an existing file of the same name.
        File.Copy(arquivo, nfic, True)

    End Sub

    Private Sub frmData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")

        ' Columns are defined by hand below, so their order fixes the cell indexes 0, 1 and 2 used
        ' elsewhere.
        GridView1.AutoGenerateColumns = False

        GridView1.Columns.Clear()
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()

        GridView1.Columns.Add("nome", acha_idioma("Opção", Nothing, 0))

        Dim colex As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        colex.HeaderText = acha_idioma("Explodir", Nothing, 0)
        colex.Name = "explodir"
        GridView1.Columns.Add(colex)

        ' The position column exists only when CheckBox1 is checked, so rows have either two or
        ' three cells.
        If CheckBox1.Checked Then
            Dim colco As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
            colco.HeaderText = acha_idioma("Posição", Nothing, 0)
            colco.Name = "posicao"
            colco.Items.Add(acha_idioma("Fora do Cubo", Nothing, 0))
            colco.Items.Add(acha_idioma("Linha", Nothing, 0))
            colco.Items.Add(acha_idioma("Coluna", Nothing, 0))
            colco.Items.Add(acha_idioma("Visivel", Nothing, 0))
            GridView1.Columns.Add(colco)
        End If

        Dim tabela As String
        tabela = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim tabn As Integer = Trim(form1.acha_tabn(tabp.Text))

            If tabn > 0 Then tabela = "Tabpage" & Trim(tabn)

        Catch ex As Exception

        End Try
        ' label4 feeds the file name, so it must be set before narq is built.
        label4.Text = vgauge
        label56.Text = "Tabpage" & form1.TabControl1.SelectedTabPageIndex + 1

        Dim opcoes() As String = {acha_idioma("Ano", Nothing, 0), acha_idioma("Mês", Nothing, 0), acha_idioma("Dia", Nothing, 0), acha_idioma("Dia da Semana", Nothing, 0), acha_idioma("Semana do Ano", Nothing, 0), acha_idioma("Hora", Nothing, 0), acha_idioma("Data", Nothing, 0), acha_idioma("Horário", Nothing, 0)}

        ' Every option starts unchecked and, with the position column, at "Fora do Cubo".
        For i As Integer = 0 To UBound(opcoes)
            Dim row As String()
            If CheckBox1.Checked Then
                row = New String() {opcoes(i), "False", acha_idioma("Fora do Cubo", Nothing, 0)}
            Else
                row = New String() {opcoes(i), "False"}
            End If

            GridView1.Rows.Add(row)
        Next i

        If System.IO.Directory.Exists(Application.StartupPath & "\" & pasta & "\ini\" & tabela) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini\" & tabela)
        End If
        Dim narq As String = Application.StartupPath & "\" & pasta & "\ini\" & tabela & "\" & label4.Text & "_" & label1.Text & "_dataopcoes.ini"

        ' Without a saved file the defaults stay.
        If Not File.Exists(narq) Then Exit Sub
        Dim resul As String
        Dim sr As StreamReader = New StreamReader(narq, System.Text.Encoding.Default)
        Do While sr.Peek() <> -1
            resul = sr.ReadLine()
            If Trim(resul) <> "" Then
                Dim vv() As String = Split(resul, "|", -1, CompareMethod.Binary)
                For k As Integer = 0 To GridView1.RowCount - 1
                    ' Lines whose first field matches no row's option text are ignored.
                    If Trim(vv(0)) = Trim(GridView1.Rows(k).Cells(0).Value) Then
                        GridView1.Rows(k).Cells(1).Value = vv(1)
                        If vv.Length >= 3 Then
                            ' An empty third field leaves the default position in place.
                            If Trim(vv(2)) <> "" Then GridView1.Rows(k).Cells(2).Value = Trim(vv(2))
                        End If
                    End If
                Next
            End If
        Loop
        sr.Close()

    End Sub


End Class
