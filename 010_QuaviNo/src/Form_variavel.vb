''' <summary>
''' Dialog that edits a filter expression in TextBox1 and keeps spreadsheet row, column and field
''' settings in the projeto section of the INI file at sPath. Load reads those three keys into
''' TextBox4 to TextBox6. The check boxes each append one condition to TextBox1 and then disable
''' themselves. Confirm and the "mem" button write the keys back through planil before hiding, and
''' Button3.Tag records how the form closed: empty, "can" or "mem".
''' </summary>
Public Class Form_variavel
    Private Sub Form_variavel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = Form1.Text
        Me.Icon = Form1.Icon

        Me.TextBox4.Text = Trim(INIRead(sPath, projeto, "planil_linha", "", False, False))
        TextBox5.Text = Trim(INIRead(sPath, projeto, "planil_coluna", "", False, False))
        TextBox6.Text = Trim(INIRead(sPath, projeto, "planil_campo", "", False, False))

        ' With no stored field name, CheckEdit2's Tag becomes the default field used by the sheet
        ' clause.
        If Trim(TextBox6.Text) = "" Then
            TextBox6.Text = CheckEdit2.Tag
        End If


        ' Enabled is restored before Checked is cleared, since clearing a checked box raises
        ' CheckedChanged and its handler appends a clause.
        CheckEdit2.Enabled = True
        CheckEdit1.Enabled = True
        CheckEdit3.Enabled = True
        CheckEdit2.Checked = False
        CheckEdit1.Checked = False
        CheckEdit3.Checked = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Trim(textbox2.Text) = "" Then
            MessageBox.Show(ActiveForm, "Digite uma identificacao", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            textbox2.Focus()
            Exit Sub
        End If

        ' Only the "=" character is checked here.
        If InStr(Trim(textbox2.Text), "=") > 0 Then
            MessageBox.Show(ActiveForm, "Digite apenas letras ou numeros!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            textbox2.Focus()
            Exit Sub
        End If

        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show(ActiveForm, "Voce deve selecionar um grupo para inserir sua variavel.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' An empty Tag marks a confirmed close, as opposed to "can" or "mem".
        Button3.Tag = ""
        planil()

        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Button3.Tag = "can"
        Me.Hide()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox3.Text) <> "" Then
            ListBox1.Items.Add(Trim(TextBox3.Text))
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Button3.Tag = "mem"
        planil()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Values are written as typed, untrimmed, while Load trims them on reading.
    ''' </summary>
    Sub planil()
        INIWrite(sPath, projeto, "planil_linha", Me.TextBox4.Text, False)
        INIWrite(sPath, projeto, "planil_coluna", TextBox5.Text, False)
        INIWrite(sPath, projeto, "planil_campo", TextBox6.Text, False)
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' The date and sheet filters disable each other, so only one of their clauses is appended.
        CheckEdit1.Enabled = False
        CheckEdit2.Enabled = False
        ' With Tag "data" this gives " and data='#dt1#'"; if the INI key date2 is "True" it
        ' becomes " and data>='#dt1#' and data<='#dt2#'".
        Dim tx As String = " and " & CheckEdit1.Tag & "='#dt1#'"
        If INIRead(sPath, projeto, "date2", "", False, False) = "True" Then
            tx = " and " & CheckEdit1.Tag & ">='#dt1#' and " & CheckEdit1.Tag & "<='#dt2#'"
        End If
        TextBox1.Text = TextBox1.Text & tx
    End Sub

    Private Sub CheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit2.CheckedChanged
        CheckEdit2.Enabled = False
        CheckEdit1.Enabled = False

        TextBox1.Text = TextBox1.Text & " and " & Trim(TextBox6.Text) & "='#planil#'"
    End Sub

    Private Sub CheckEdit3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit3.CheckedChanged
        CheckEdit3.Enabled = False

        TextBox1.Text = TextBox1.Text & " and (" & IIf(InStr(LCase(TextBox1.Text), "dre.") > 0, "dre.", "") & Trim(INIRead(sPath, projeto, "campo_filtro", "", False, False)) & " ='#tfiltro#'"

        If Trim(INIRead(sPath, projeto, "todos_filtro", "", False, False)) = "True" Then
            TextBox1.Text = TextBox1.Text & " or '#tfiltro#'='Todos'"
        End If
        TextBox1.Text = TextBox1.Text & ")"

    End Sub
End Class
