''' <summary>
''' Dialog that takes a variable identifier, a group from ListBox1 and spreadsheet row, column and
''' field settings kept in an INI file under the section named by projeto. It also builds filter
''' clauses in TextBox1 through three check boxes. Load reads the three spreadsheet values, and
''' planil writes them back when Button2 or Button4 closes the form. Button3.Tag holds the outcome
''' of the hidden form: empty for Button2, "can" for Button3 and "mem" for Button4.
''' </summary>
Public Class Form_variavel
    Private Sub Form_variavel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = nform.Text
        Me.Icon = nform.Icon


        TextBox4.Text = Trim(INI.INIRead(sPath, projeto, "planil_linha", "", False, False))
        TextBox5.Text = Trim(INI.INIRead(sPath, projeto, "planil_coluna", "", False, False))
        TextBox6.Text = Trim(INI.INIRead(sPath, projeto, "planil_campo", "", False, False))
        If Trim(TextBox6.Text) = "" Then
            ' With no saved field name, the field falls back to CheckEdit2's Tag, which
            ' CheckEdit2's clause then uses.
            TextBox6.Text = CheckEdit2.Tag
        End If

        CheckEdit2.Enabled = True
        CheckEdit1.Enabled = True
        CheckEdit3.Enabled = True
        CheckEdit2.Checked = False
        CheckEdit1.Checked = False
        CheckEdit3.Checked = False

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Trim(textbox2.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Digite uma identificacao", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            textbox2.Focus()
            Return
        End If

        ' "=" is the only character this check rejects.
        If InStr(Trim(textbox2.Text), "=") > 0 Then
            MessageBox.Show(Form.ActiveForm, "Digite apenas letras ou numeros!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            textbox2.Focus()
            Return
        End If

        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show(Form.ActiveForm, "Voce deve selecionar um grupo para inserir sua variavel.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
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
    ''' Values are written untrimmed, and Load trims them when it reads them back.
    ''' </summary>
    Sub planil()
        INI.INIWrite(sPath, projeto, "planil_linha", Me.TextBox4.Text, False)
        INI.INIWrite(sPath, projeto, "planil_coluna", TextBox5.Text, False)
        INI.INIWrite(sPath, projeto, "planil_campo", TextBox6.Text, False)
    End Sub
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' Disabling both boxes means only one of the date and spreadsheet clauses can be added.
        CheckEdit1.Enabled = False : CheckEdit2.Enabled = False
        Dim txt2 As String = " and " & CheckEdit1.Tag & "='#dt1#'"
        If INI.INIRead(sPath, projeto, "date2", "", False, False) = "True" Then
            ' With Tag "data" and date2 "True", this gives " and data>='#dt1#' and data<='#dt2#'".
            ' Otherwise it gives " and data='#dt1#'".
            txt2 = " and " & CheckEdit1.Tag & ">='#dt1#' and " & CheckEdit1.Tag & "<='#dt2#'"
        End If
        TextBox1.Text = TextBox1.Text & txt2
    End Sub

    Private Sub CheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit2.CheckedChanged
        CheckEdit2.Enabled = False : CheckEdit1.Enabled = False
        TextBox1.Text = TextBox1.Text & " and " & Trim(TextBox6.Text) & "='#planil#'"
    End Sub
    Private Sub CheckEdit3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit3.CheckedChanged
        CheckEdit3.Enabled = False
        ' The filter column gets the "dre." prefix only if TextBox1 already has "dre." in any
        ' letter case. For example, campo_filtro "loja" gives " and (dre.loja ='#tfiltro#'".
        TextBox1.Text = TextBox1.Text & " and (" & IIf(InStr(LCase(TextBox1.Text), "dre.") > 0, "dre.", "") & Trim(INI.INIRead(sPath, projeto, "campo_filtro", "", False, False)) & " ='#tfiltro#'"
        If Trim(INI.INIRead(sPath, projeto, "todos_filtro", "", False, False)) = "True" Then
            TextBox1.Text = TextBox1.Text & " or '#tfiltro#'='Todos'"
        End If
        ' Closes the parenthesis opened above, after any "or" branch.
        TextBox1.Text = TextBox1.Text & ")"
    End Sub
End Class
