''' <summary>
''' Lets the user choose four fonts for pivot output (cell and header, each in a normal and a web
''' variant) and keeps them in an INI file under a section named by Label1's text. On load, each
''' stored font string is turned into a Font and shown on its button: Button1 holds the cell font,
''' Button3 the header, Button6 the web cell and Button4 the web header. Clicking a button opens a
''' font dialog for that button. Saving writes all four button fonts back to the INI file. Each
''' button's own Font is the only state that carries the choice from load or dialog to save.
''' </summary>
Public Class form_pivot_font

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_pivot_font_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Me.Text = "Fonte Pivot"
        Me.Icon = form1.Icon
        Dim fonte As String
        ' A missing or blank key leaves the button's designer font in place, and that font is what
        ' Save later writes.
        fonte = INI.INIRead(vpath, Me.Label1.Text, "fonte_cell")
        If Trim(fonte) <> "" Then
            Button1.Font = form1.FontFromString(fonte)
        End If
        fonte = INI.INIRead(vpath, Me.Label1.Text, "fonte_header")
        If Trim(fonte) <> "" Then
            Button3.Font = form1.FontFromString(fonte)
        End If
        fonte = INI.INIRead(vpath, Me.Label1.Text, "fonte_cell_web")
        If Trim(fonte) <> "" Then
            Button6.Font = form1.FontFromString(fonte)
        End If
        fonte = INI.INIRead(vpath, Me.Label1.Text, "fonte_header_web")
        If Trim(fonte) <> "" Then
            Button4.Font = form1.FontFromString(fonte)
        End If

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click

        ' All four keys are written on every save, even ones that were blank on load, so their
        ' designer defaults get stored.
        INI.INIWrite(vpath, Me.Label1.Text, "fonte_cell", form1.FontToString(Button1.Font), False)
        INI.INIWrite(vpath, Me.Label1.Text, "fonte_header", form1.FontToString(Button3.Font), False)
        INI.INIWrite(vpath, Me.Label1.Text, "fonte_cell_web", form1.FontToString(Button6.Font), False)
        INI.INIWrite(vpath, Me.Label1.Text, "fonte_header_web", form1.FontToString(Button4.Font), False)
        MsgBox("Salvo com sucesso!")

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim dig As New FontDialog
        ' The dialog opens on the button's current font; cancelling keeps that font unchanged.
        dig.Font = Button1.Font
        If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button1.Font = dig.Font
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim dig As New FontDialog
        dig.Font = Button3.Font
        If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button3.Font = dig.Font
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dig As New FontDialog
        dig.Font = Button6.Font
        If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button6.Font = dig.Font
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dig As New FontDialog
        dig.Font = Button4.Font
        If dig.ShowDialog = Windows.Forms.DialogResult.OK Then
            Button4.Font = dig.Font
        End If
    End Sub
End Class
