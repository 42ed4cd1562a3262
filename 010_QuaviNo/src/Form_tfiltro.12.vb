' When a column is picked in ComboBox3 for the query named in ComboBox2, this code resolves a
' connection from INI settings, loads the query's SQL from a .memo file and runs it. It then fills
' Checked1 with that column's distinct non-null values in ascending order. A wait dialog covers
' the work, and errors go to a message box. Tab handling is overridden so that Tab steps through a
' DateTimePicker's parts before leaving it, with ifil as the countdown.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Countdown of Tab presses still to turn into Right arrows inside a DateTimePicker. It is 0 at
    ''' first, so the first Tab there leaves normally and sets it to 2.
    ''' </summary>
    Private ifil%

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Nothing happens unless both the query and the column are non-blank.
        If Trim(ComboBox2.Text) <> "" And Trim(ComboBox3.Text) <> "" Then
            Dim pWait = CType(New WaitDialogForm("", "Aguarde, processando conteúdo..."), Form)
            pWait.Show()
            Try
                Dim nome_stringODBC, tipo_stringODBC, sstringodbc, path_sql, SQL As String
                Dim consultaSQL As String = Trim(ComboBox2.Text)

                nome_stringODBC = "" : tipo_stringODBC = ""
                ' The connection is resolved as ComboBox2 lists the columns: the _conexao file
                ' when dconexao is set, then the general file when conexgeral is "True".
                Dim wini As String = Mid(form1.sPath, 1, Len(form1.sPath) - 4) & "_conexao.ini"
                Dim nomeconexao As String = INIRead(form1.sPath, Module1.projeto, consultaSQL & "_nomeconexao")
                If nomeconexao = "Conexão do Projeto" Then
                    nome_stringODBC = INIRead(form1.sPath, Module1.projeto, "stringODBC")
                    tipo_stringODBC = form1.acha_conexao()
                    If form1.dconexao Then nome_stringODBC = INIRead(wini, Module1.projeto, "stringODBC")
                Else
                    nome_stringODBC = Module1.decifrar(INIRead(form1.sPath, consultaSQL, "nome_stringODBC", String.Empty, False, False))
                    tipo_stringODBC = Module1.decifrar(INIRead(form1.sPath, consultaSQL, "tipo_stringODBC", String.Empty, False, False))
                    If form1.dconexao Then
                        nome_stringODBC = Module1.decifrar(INIRead(wini, consultaSQL, "nome_stringODBC", String.Empty, False, False))
                        tipo_stringODBC = form1.acha_conexao()
                    End If
                End If
                ' When the general settings file has conexgeral "True", its per-query values
                ' replace whatever was resolved above.
                If Trim(INIRead(form1.spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    nome_stringODBC = Module1.decifrar(INIRead(form1.spathg, consultaSQL, "nome_stringODBC", String.Empty, False, False))
                    tipo_stringODBC = Module1.decifrar(INIRead(form1.spathg, consultaSQL, "tipo_stringODBC", String.Empty, False, False))
                End If
                ' Every "path" token inside the connection string becomes the folder returned by
                ' form1.pparceiro.
                nome_stringODBC = Replace(nome_stringODBC, "path", form1.pparceiro(form1.pastaprojeto, ""))

                path_sql = form1.pastaprojeto & "\datasources\" & Module1.projeto & "\" & consultaSQL & ".memo"
                SQL = ""
                ' A missing .memo file leaves SQL empty, and the list is then left untouched.
                If System.IO.File.Exists(path_sql) Then
                    Dim arquivo As New System.IO.StreamReader(path_sql)
                    While arquivo.Peek <> -1
                        ' Each line is prefixed with a space so words at line ends don't fuse.
                        SQL &= " " & arquivo.ReadLine
                    End While
                    arquivo.Close()
                End If

                If Trim(SQL) <> "" Then
                    SQL = Trim(Replace(Replace(SQL, vbLf, ""), vbCr, ""))

                    ' A blank connection falls back to form1.connstring().
                    If Trim(nome_stringODBC) = "" Then nome_stringODBC = form1.connstring()
                    sstringodbc = tipo_stringODBC
                    Dim tipoc As String = form1.acha_tipoc(sstringodbc)
                    SQL = form1.repc(form1.repq(SQL), "", Nothing, Nothing)

                    Dim dt_fil As New DataTable
                    ' For a "json" connection type, Checked1 keeps its previous items.
                    If Trim(LCase(tipoc)) <> "json" Then
                        dt_fil = form1.ExecutaSQLDataTable(SQL, nome_stringODBC, tipoc, False, "")
                        If Not dt_fil Is Nothing Then
                            ' Sorting ascending on the chosen column before taking values yields
                            ' the items in order.
                            dt_fil.DefaultView.Sort = ComboBox3.Text & " ASC"
                            dt_fil = dt_fil.DefaultView.ToTable

                            ' Null cells are skipped, and duplicates are dropped by value
                            ' equality.
                            Dim lista = (From dr As DataRow In dt_fil Where Not dr.IsNull(Trim(ComboBox3.Text)) Let List As Object = dr(Trim(ComboBox3.Text)) Select List).Distinct
                            Checked1.Properties.Items.Clear()
                            ' Each value is converted to String by the loop variable's type.
                            For Each item As String In lista
                                Checked1.Properties.Items.Add(item)
                            Next
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Erro ao processar conteudo do campo: " & ex.Message)
            Finally
                ' Runs on success and on error, so the wait dialog never stays open.
                pWait.Close()
            End Try
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim activectl = Me.ActiveControl()
        ' With 2 left, the next two Tabs send Right (2→1→0) and the third moves focus.
        If TypeOf (activectl) Is DateTimePicker And ifil <> 0 Then
            SendKeys.Send("{Right}") : ifil -= 1
            Return True
        Else
            ifil = 2 'alterado para 2 para corrigir problema que campos de filtro booleano selecionados com tab desacertavam no focus e valor.
            Return MyBase.ProcessTabKey(forward)
        End If
    End Function

    Private Sub CamposAutorizadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CamposAutorizadosToolStripMenuItem.Click
        ' Modal, so this form waits until the dialog closes.
        form_camposautorizados.ShowDialog()
    End Sub

End Class
