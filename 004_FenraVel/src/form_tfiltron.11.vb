' Fills the checked list with the distinct, non-null values of the field chosen in ComboBox3,
' taken from the data source chosen in ComboBox2. It reads that source's saved query from its
' .memo file and runs it through nform against the resolved connection. It then sorts the rows on
' the field and adds each distinct value. Tab handling is overridden so that Tab steps through the
' parts of a DateTimePicker, using the shared counter ifil.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.XPath
Imports Sap.Data.Hana
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports DevExpress.Utils

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged 'preenche os checkbox
        If Trim(ComboBox2.Text) <> "" And Trim(ComboBox3.Text) <> "" Then
            Dim waitForm As New WaitDialogForm("", "Aguarde, processando conteúdo...")
            waitForm.Show()
            Try
                Dim ntbl As String = Trim(ComboBox2.Text)
                Dim connstring As String = ""
                Dim tipoodbc As String = ""
                ' The connection is resolved as when ComboBox2 lists the fields: the project
                ' connection or the source's own string and type, then the _conexao.ini copy
                ' (dconexao), then the general file (conexgeral).
                conexao_fonte(ntbl, connstring, tipoodbc)
                ' The "path" placeholder in the connection string becomes the result of pparceiro
                ' for the project folder.
                connstring = Replace(connstring, "path", pparceiro(pastaprojeto, ""))
                Dim sarquivo As String = pastaprojeto & "\datasources\" & projeto & "\" & ntbl & ".memo"
                Dim squery As String = ""
                If File.Exists(sarquivo) = True Then
                    Dim objReader As New StreamReader(sarquivo)
                    Do While objReader.Peek() <> -1
                        ' Lines are joined with spaces into one query line, and the leading space
                        ' is trimmed later.
                        squery = squery & " " & objReader.ReadLine()
                    Loop
                    objReader.Close()
                End If
                ' With no .memo file or an empty one nothing happens, and the checked list keeps
                ' its old items.
                If Trim(squery) <> "" Then
                    squery = Trim(Replace(Replace(squery, ControlChars.Lf, ""), ControlChars.Cr, ""))
                    ' An empty connection string falls back to the general one from Module1.
                    If Trim(connstring) = "" Then
                        connstring = Module1.connstring()
                    End If
                    Dim tipoc As String = acha_tipoc(tipoodbc)
                    squery = nform.repc(nform.repq(squery), "", Nothing, Nothing)
                    Dim oTable As New DataTable
                    ' Sources whose type resolves to json are skipped entirely.
                    If Trim(LCase(tipoc)) <> "json" Then
                        ' ExecutaSQLDataTable takes its query from a TextBox, so a throwaway one
                        ' carries the text.
                        Dim novoTextbox As New TextBox
                        novoTextbox.Text = squery
                        oTable = nform.ExecutaSQLDataTable(novoTextbox, connstring, tipoc, False, "", "")
                        If Not oTable Is Nothing Then
                            oTable.DefaultView.Sort = ComboBox3.Text & " ASC"
                            oTable = oTable.DefaultView.ToTable
                            Dim conteudos = From dr In oTable Where Not dr.IsNull(Trim(ComboBox3.Text)) Select dr(Trim(ComboBox3.Text))
                            Dim unicos = conteudos.Distinct()
                            ' The list is cleared only once the query has returned a table.
                            Checked1.Properties.Items.Clear()
                            For Each s As String In unicos
                                Checked1.Properties.Items.Add(s)
                            Next
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Erro ao processar conteudo do campo: " & ex.Message)
            Finally
                ' In Finally, so the wait dialog closes on errors too.
                waitForm.Close()
            End Try
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim ctrlAtivo As Control = Me.ActiveControl
        ' Example with ifil=2: the first Tab sends Right and leaves 1, the second sends Right and
        ' leaves 0, and the third falls through, resets to 2 and moves focus normally.
        If TypeOf ctrlAtivo Is DateTimePicker And ifil <> 0 Then
            System.Windows.Forms.SendKeys.Send("{Right}")
            ifil -= 1
            Return True
        End If

        ' Reset on every normal Tab, so the next DateTimePicker entered gets two Right steps
        ' again.
        ifil = 2

        Return MyBase.ProcessTabKey(forward)
    End Function

    Private Sub CamposAutorizadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CamposAutorizadosToolStripMenuItem.Click
        form_camposautorizados.ShowDialog()
    End Sub
End Class
