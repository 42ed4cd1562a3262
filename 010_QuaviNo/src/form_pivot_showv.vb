''' <summary>
''' Writes grid rows into the INI section named by Label1's text, with the key and value layout
''' chosen by the tipo field.
''' </summary>
Public Class form_pivot_showv
    ''' <summary>
    ''' Set from outside before saving. "%" stores column 1 as the key with column 0 as the value;
    ''' anything else uses column 0 plus "_showv" as the key with column 1 as the value.
    ''' </summary>
    Public tipo As String

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click

        If Me.GridView2.Rows.Count > 0 Then
            ' Commits the cell still being edited, so its value is saved.
            GridView2.EndEdit()
            For Each rows As DataGridViewRow In Me.GridView2.Rows
                ' Rows with a blank first cell are skipped.
                If Trim(rows.Cells(0).Value) <> "" Then
                    If Me.tipo = "%" Then
                        INI.INIWrite(vpath, Me.Label1.Text, rows.Cells(1).Value, rows.Cells(0).Value, False)
                    Else
                        INI.INIWrite(vpath, Me.Label1.Text, rows.Cells(0).Value & "_showv", rows.Cells(1).Value, False)
                    End If

                End If
            Next

            MsgBox("Salvo com sucesso!")
        End If


    End Sub


    Private Sub form_pivot_showv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Text = "Esconder colunas Pivot"
    End Sub
End Class
