' qfonte and nova of the tab editor, which 008's copy calls: from 010's Form5_abas (.4.vb, .3.vb).
Partial Class Form5_abas
    ''' <summary>
    ''' Reads the query editor font and colours from this project's INI section. An empty or
    ''' unreadable value keeps the current setting.
    ''' </summary>
    Public Sub qfonte()
        Dim sf = form1.FontFromString(INI.INIRead(form1.sPath, projeto, "query_fonte", "", False, False))
        If sf IsNot Nothing Then
            textbox11.Font = sf
        End If
        ' Colours are stored as signed ARGB integers, e.g. -16777216 is 0xFF000000, opaque black.
        Dim s = INI.INIRead(form1.sPath, projeto, "query_fonte_fundo", "", False, False)
        If s <> "" Then
            Try
                textbox11.BackColor = Color.FromArgb(CInt(s))
            Catch ex As Exception

            End Try
        End If

        s = INI.INIRead(form1.sPath, projeto, "query_fonte_letras", "", False, False)
        If s <> "" Then
            Try
                textbox11.ForeColor = Color.FromArgb(CInt(s))
            Catch ex As Exception

            End Try
        End If

    End Sub

    Public Sub nova()
        ' Keeps the new slot selected while its name is being entered.
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button4.BackColor = Color.White
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub
End Class
