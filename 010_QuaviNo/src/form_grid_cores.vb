''' <summary>
''' Edits five color settings for one component, using the section named by Label1.Text in the INI
''' file at vpath, so Label1 must hold that name before Load runs. Load copies the five stored
''' values into labels. Each color button opens a ColorDialog preset with the section's saved
''' palette and the stored color, and shows the chosen color's name in a label. The label values are
''' written back only by the save-and-exit item, while the remove item deletes the five keys.
''' </summary>
Public Class form_grid_cores
    Private Sub form_grid_cores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Cores Grid"
        Icon = form1.Icon
        ' Each label mirrors one INI key. An absent key reads as empty, so its label starts blank.
        Label5.Text = Trim(INIRead(vpath, Label1.Text, "ccfonte", "", False, False))
        Label6.Text = Trim(INIRead(vpath, Label1.Text, "chfonte", "", False, False))
        Label3.Text = Trim(INIRead(vpath, Label1.Text, "rchfonte", "", False, False))
        Label4.Text = Trim(INIRead(vpath, Label1.Text, "rchcfonte", "", False, False))
        Label11.Text = Trim(INIRead(vpath, Label1.Text, "chcfonte", "", False, False))
    End Sub

    ''' <summary>
    ''' The five button handlers follow one pattern and differ only in the key read and the label
    ''' updated. This one handles the chcfonte key and Label11.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim colorDialog1 As New System.Windows.Forms.ColorDialog
        ' The dialog starts from the stored value rather than from Label11, so a color picked
        ' earlier in this session but not yet saved is not preselected.
        Dim cor_k As String = Trim(INIRead(vpath, Label1.Text, "chcfonte", "", False, False))
        ' Loads the palette before the color is set. The palette is read from custom_0 to
        ' custom_15 of this section, so all five buttons share one palette.
        monta_custom("button7", Label1.Text, colorDialog1)
        If cor_k <> "" Then
            Try
                ' Stored values come from Color.Name, which can be hex digits or a known name. A
                ' name such as Red does not parse as hex, so the first call throws and
                ' Color.FromName is tried instead.
                colorDialog1.Color = ColorTranslator.FromHtml("#" & cor_k)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Color.FromName(cor_k)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        ' On Cancel, the label and the saved palette both stay unchanged.
        If colorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label11.Text = colorDialog1.Color.Name
            ' The palette is written immediately, while the label's color reaches the INI file
            ' only through save and exit.
            salva_custom("button7", Label1.Text, colorDialog1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button7, for the rchfonte key and Label3.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim colorDialog1 As New System.Windows.Forms.ColorDialog
        Dim cor_k As String = Trim(INIRead(vpath, Label1.Text, "rchfonte", "", False, False))
        monta_custom("button8", Label1.Text, colorDialog1)
        If cor_k <> "" Then
            Try
                colorDialog1.Color = ColorTranslator.FromHtml("#" & cor_k)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Color.FromName(cor_k)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If colorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label3.Text = colorDialog1.Color.Name
            salva_custom("button8", Label1.Text, colorDialog1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button7, for the rchcfonte key and Label4.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim colorDialog1 As New System.Windows.Forms.ColorDialog
        Dim cor_k As String = Trim(INIRead(vpath, Label1.Text, "rchcfonte", "", False, False))
        monta_custom("button9", Label1.Text, colorDialog1)
        If cor_k <> "" Then
            Try
                colorDialog1.Color = ColorTranslator.FromHtml("#" & cor_k)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Color.FromName(cor_k)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If colorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label4.Text = colorDialog1.Color.Name
            salva_custom("button9", Label1.Text, colorDialog1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button7, for the ccfonte key and Label5.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim colorDialog1 As New System.Windows.Forms.ColorDialog
        Dim cor_k As String = Trim(INIRead(vpath, Label1.Text, "ccfonte", "", False, False))
        monta_custom("button4", Label1.Text, colorDialog1)
        If cor_k <> "" Then
            Try
                colorDialog1.Color = ColorTranslator.FromHtml("#" & cor_k)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Color.FromName(cor_k)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If colorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label5.Text = colorDialog1.Color.Name
            salva_custom("button4", Label1.Text, colorDialog1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button7, for the chfonte key and Label6.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim colorDialog1 As New System.Windows.Forms.ColorDialog
        Dim cor_k As String = Trim(INIRead(vpath, Label1.Text, "chfonte", "", False, False))
        monta_custom("button3", Label1.Text, colorDialog1)
        If cor_k <> "" Then
            Try
                colorDialog1.Color = ColorTranslator.FromHtml("#" & cor_k)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Color.FromName(cor_k)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If colorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Label6.Text = colorDialog1.Color.Name
            salva_custom("button3", Label1.Text, colorDialog1)
        End If
    End Sub

    Sub salva_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As ColorDialog)
        Dim custom_class() As Integer = colordialog1.CustomColors.Clone
        Dim custom_line As String = ""
        Dim i As Integer
        ' Writes one key per palette slot, named custom_0, custom_1 and so on, each holding the
        ' slot's integer value as text.
        For i = 0 To colordialog1.CustomColors.Length - 1
            INIWrite(vpath, comp, "custom_" & Trim(CStr(i)), Trim(CStr(custom_class(i))), False)
        Next i
    End Sub
    Sub monta_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As ColorDialog)
        Dim custom_class(16) As Integer
        Dim i As Integer
        ' Fills indices 0 to 15 from the section. A missing key takes the default 16777215, and a
        ' stored value that is not numeric makes the implicit conversion to Integer throw.
        For i = 0 To 15
            custom_class(i) = INIRead(vpath, comp, "custom_" & Trim(CStr(i)), "16777215", False, False)
        Next i
        colordialog1.CustomColors = custom_class
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' Writes all five labels, including blank ones, so a key never picked is saved as an empty
        ' value.
        INIWrite(vpath, Label1.Text, "ccfonte", Label5.Text, False)
        INIWrite(vpath, Label1.Text, "chfonte", Label6.Text, False)
        INIWrite(vpath, Label1.Text, "rchfonte", Label3.Text, False)
        INIWrite(vpath, Label1.Text, "rchcfonte", Label4.Text, False)
        INIWrite(vpath, Label1.Text, "chcfonte", Label11.Text, False)
        MsgBox("Cor salva com sucesso. Pressione F5 para atualizar a tela!")
        Close()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        ' Discards label changes. Palette changes made through the dialogs were already saved.
        Close()
    End Sub

    Private Sub RemoverCoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverCoresToolStripMenuItem.Click
        ' Deletes only the five color keys, so the custom_ palette keys stay. The labels are not
        ' cleared, so choosing save and exit afterwards writes their values back.
        If MsgBox("Deseja remover todas as formatações de cores do componente: " & Label1.Text, vbYesNo) = vbYes Then
            INIDelete(vpath, Label1.Text, "ccfonte")
            INIDelete(vpath, Label1.Text, "chfonte")
            INIDelete(vpath, Label1.Text, "rchfonte")
            INIDelete(vpath, Label1.Text, "rchcfonte")
            INIDelete(vpath, Label1.Text, "chcfonte")
            MsgBox("Formatações de cores excluídas com sucesso!")
        End If
    End Sub
End Class
