' Fills the Checked1 checklist with the distinct values of the field chosen in ComboBox3, taken
' from the stored query of the data source chosen in ComboBox2, and lets Tab step through the
' parts of a DateTimePicker before leaving it. The selection handler resolves the source's
' connection and reads the query from the source's .memo file. It then runs the query through
' form1's preprocessing and execution and sorts and deduplicates one column. The Tab override
' keeps the ifil counter between key presses.
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Trim(Me.ComboBox2.Text) <> "" And Trim(Me.ComboBox3.Text) <> "" Then
            ' The wait dialog is closed in Finally, so it goes away even when the file read or the
            ' query throws.
            Dim frmespera As New DevExpress.Utils.WaitDialogForm("", "Aguarde, processando conteúdo...")
            frmespera.Show()
            Try
                Dim sqlt As String, conne As String, tipoc As String
                Dim fonte As String = Trim(Me.ComboBox2.Text), caminho As String, conteudo As String, n As String, Sr As System.IO.StreamReader
                sqlt = ""
                conne = ""
                ' The connection is resolved as when ComboBox2 lists the fields: the project
                ' connection or the source's own string and type, then the _conexao.ini copy
                ' (dconexao), then the general file (conexgeral).
                conexao_fonte(fonte, sqlt, conne)
                sqlt = Replace(sqlt, "path", Module1.pparceiro(Module1.pastaprojeto, ""))
                caminho = Module1.pastaprojeto + "\datasources\" + Module1.projeto + "\" + fonte + ".memo"
                conteudo = ""
                ' Memo lines are joined with a space so a query split across lines keeps its words
                ' apart; a missing or empty file leaves conteudo blank and nothing runs.
                If System.IO.File.Exists(caminho) = True Then
                    Sr = New System.IO.StreamReader(caminho)
                    Do While Sr.Peek <> -1 'verifica/reconhece o final do texto no arquivo memo
                        n = Sr.ReadLine()
                        conteudo = conteudo & " " & n
                    Loop
                    Sr.Close()
                End If
                If Trim(conteudo) <> "" Then
                    conteudo = Trim(Replace(Replace(conteudo, vbLf, ""), vbCr, ""))
                    ' Without a source-specific connection string, the general connstring() is
                    ' used.
                    If Trim(sqlt) = "" Then
                        sqlt = connstring()
                    End If
                    tipoc = acha_tipoc(conne)
                    conteudo = My.Forms.form1.repc(My.Forms.form1.repq(conteudo), "", Nothing, Nothing)
                    Dim dt As New DataTable
                    ' Json sources are skipped, leaving Checked1 as it was.
                    If Trim(LCase(tipoc)) <> "json" Then
                        Dim ed As New TextBox
                        ed.Text = conteudo
                        dt = My.Forms.form1.ExecutaSQLDataTable(ed, sqlt, tipoc, False, "")
                        If dt IsNot Nothing Then
                            ' Sorting before ToTable makes the Distinct list below come out in
                            ' ascending order, since Distinct keeps first occurrences.
                            dt.DefaultView.Sort = Me.ComboBox3.Text & " ASC"
                            dt = dt.DefaultView.ToTable
                            Dim valores As Object = (From dr As DataRow In dt Where Not dr.IsNull(Trim(Me.ComboBox3.Text)) Select dr.Item(Trim(Me.ComboBox3.Text))).Distinct
                            Me.Checked1.Properties.Items.Clear()
                            For Each itm As String In valores
                                Me.Checked1.Properties.Items.Add(itm)
                            Next
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Erro ao processar conteudo do campo: " & ex.Message)
            Finally
                frmespera.Close()
            End Try
        End If

    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim currentControl As Control = Me.ActiveControl
        ' While a DateTimePicker is focused, Tab sends Right to move to its next part. Starting
        ' from ifil = 2, two presses stay in the picker, and the third resets ifil to 2 and moves
        ' focus normally.
        If TypeOf currentControl Is System.Windows.Forms.DateTimePicker And ifil <> 0 Then
            SendKeys.Send("{Right}")
            ifil -= 1
            Return (True)
        Else
            ifil = 2
        End If

        Return (MyBase.ProcessTabKey(forward))
    End Function

    Private Sub CamposAutorizadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CamposAutorizadosToolStripMenuItem.Click
        form_camposautorizados.ShowDialog()
    End Sub
End Class
