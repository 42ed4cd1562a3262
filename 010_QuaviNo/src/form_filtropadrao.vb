''' <summary>
''' Lets the user choose default filter values for one column and stores them in an INI file, in a
''' section named by Label1's text. atualiza queries the data source selected on form1's dashboard
''' once, keeps the result in the shared dt table, and fills ListBox1 with the distinct values of
''' the column named in ComboBox1. It then reselects any saved values. The save menu writes the
''' selections, the column name and the checkbox state back to that section.
''' </summary>
Public Class form_filtropadrao

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf form_filtropadrao_Load
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' Selected items are joined with a pipe, so A and B become "A|B"; atualiza splits on the
        ' same pipe to restore them.
        Dim vs As String = ""
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(vs) <> "" Then
                vs = vs & "|"
            End If
            vs = vs & ListBox1.SelectedItems(i)
        Next
        INIWrite(vpath, Label1.Text, "filtropadrao", vs, False)
        INIWrite(vpath, Label1.Text, "filtropadraoc", ComboBox1.Text, False)
        INIWrite(vpath, Label1.Text, "filtropadraoprim", CheckBox1.Checked, False)
        MsgBox("Salvo com sucesso!")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        atualiza()
    End Sub
    ''' <summary>
    ''' Holds the query result; once filled it is reused, so picking another column lists new values
    ''' without querying again.
    ''' </summary>
    Dim dt As DataTable
    Public Sub atualiza()
        ListBox1.Items.Clear()
        ' Only the first call builds the connection and the query; later calls go straight to
        ' listing.
        If dt Is Nothing Then
            ListBox1.Items.Clear()
            Dim dsn = form1.dash.SelectedDataSource.Name
            Dim conn, q, path As String
            q = ""
            conn = decifrar(INIRead(sPath, projeto, dsn & "_nomeconexao", String.Empty, False, False))
            Dim ponsql = False

            ' The query is read from a memo file for each data source, with its lines joined by
            ' spaces before decifrar is applied.
            path = pastaprojeto + "\datasources\" & projeto & "\" & dsn + ".memo"
            If IO.File.Exists(path) Then
                Dim objReader As New IO.StreamReader(path)
                Do While objReader.Peek() <> -1
                    q = q & " " & objReader.ReadLine()
                Loop
                objReader.Close()
            End If
            q = decifrar(q)

            Dim stringc, tipoc, tiposqlc As String
            stringc = ""
            tiposqlc = ""

            If ponsql = False Then
                ' The literal "Conexão do Projeto" selects the project's own connection string
                ' instead of a named connection section.
                If conn = "Conexão do Projeto" Then
                    stringc = INIRead(sPath, projeto, "stringODBC")
                    tiposqlc = acha_conexao("")
                Else
                    stringc = decifrar(INIRead(sPath, conn, "nome_stringODBC", String.Empty, False, False))
                    tiposqlc = decifrar(INIRead(sPath, conn, "tipo_stringODBC", String.Empty, False, False))

                End If
                ' When conexgeral in spathg is "True", the connection values are read from spathg,
                ' overriding those chosen above.
                If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    stringc = decifrar(INIRead(spathg, conn, "nome_stringODBC", String.Empty, False, False))
                    tiposqlc = decifrar(INIRead(spathg, conn, "tipo_stringODBC", String.Empty, False, False))
                End If
                q = Trim(Replace(Replace(decifrar(q), vbLf, ""), vbCr, ""))
            End If
            If Trim(stringc) = "" Then stringc = connstring()

            tipoc = tiposqlc
            Dim banco = acha_tipoc(tipoc)
            stringc = Replace(stringc, "path", pparceiro(pastaprojeto, ""))
            grava_log("filtro padrao", stringc, banco, "")

            q = form1.repc(form1.repq(decifrar(q)), "", Nothing, Nothing)
            Dim sqlc As New TextBox
            sqlc.Text = q
            dt = form1.ExecutaSQLDataTable(sqlc, stringc, banco, False, "")
        End If
        Try
            Dim dvf As DataView = dt.DefaultView
            ' ToTable with distinct set to True keeps one row per value of the chosen column, so
            ' each value is listed once.
            Dim dtf As DataTable = dvf.ToTable(True, ComboBox1.Text)

            For i = 0 To dtf.Rows.Count - 1
                ListBox1.Items.Add(dtf.Rows(i).Item(0))
            Next
            Dim vsf As String = ""
            vsf = INIRead(vpath, Label1.Text, "filtropadrao")
            If Trim(vsf) <> "" Then
                Dim vsfs() As String = Split(vsf, "|")
                ' Each saved value is trimmed and compared with every list item, and matches are
                ' selected; saved values not in the list are ignored.
                For v = 0 To UBound(vsfs)
                    For v1 = 0 To ListBox1.Items.Count - 1
                        If Trim(vsfs(v)) = Trim(ListBox1.Items(v1)) Then
                            ListBox1.SetSelected(v1, True)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            ' Any failure, such as ComboBox1 naming a column that dt lacks, is shown to the user
            ' instead of being thrown.
            MsgBox("Erro ao popular: " & ex.Message)
        End Try


    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' While checked, the list is emptied and locked, so a save then stores an empty value
        ' list.
        If CheckBox1.Checked Then
            ListBox1.Items.Clear()
            ListBox1.Enabled = False
        Else
            ListBox1.Enabled = True
        End If
    End Sub
End Class
