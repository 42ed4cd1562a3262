' Fills the form's connection, datasource and alert pickers from configuration text files, then
' applies translation, fonts and connection setup. On load, le_conexao runs before altera_conexao
' and selectg, so the connection and datasource lists already exist when those run. The Tag set by
' the caller controls behaviour: "novo" keeps the datasource text on close, and any value other
' than "dashb" enables the datasource box. Both save handlers require a non-blank datasource name
' before calling salvar; one of them then closes the form.
Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    Private WithEvents Label9 As Label
    Private WithEvents Label14 As Label
    Private WithEvents Label15 As Label

    Private Sub form_dashb_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Any Tag other than "novo" clears the datasource text when the form closes.
        If Me.Tag = "novo" Then
        Else
            textbox1.Text = ""
        End If
    End Sub

    Private Sub form_dashb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MenuStrip1.Visible = True


        ToolStripTextBox1.Text = ""
        Me.Icon = form1.Icon
        isedit = False
        Dim pastaindic As String = Module1.pastaprojeto
        ' The relative path resolves against the current working directory, and its first line
        ' replaces the project folder default.
        If System.IO.File.Exists("pastaindic.txt") = True Then
            Dim x3 = System.IO.File.ReadAllLines("pastaindic.txt")
            pastaindic = x3(0)
        End If


        XtraTabControl1.SelectedTabPageIndex = 0

        ' Manual translation and the tutorial menu are applied before idioma, all keyed on the
        ' "projeto" screen.
        Module1.manual_translate(Me, "projeto")
        Module1.tutorial(Me.MenuStrip1, "projeto")
        Module1.idioma(Me, "projeto")

        ' Must run before altera_conexao and selectg, which come later in this method.
        le_conexao()

        Me.combobox3.Properties.Items.Clear()
        ' Several alerts can be checked at once, and the edit value updates as each item is
        ' toggled.
        Me.combobox3.Properties.AllowMultiSelect = True
        Me.combobox3.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.True
        Dim pasta As String = Module1.pastaprojeto + "\TXTs\alerta.txt"


        If System.IO.File.Exists(pasta) = True Then


            Dim leitor As System.IO.TextReader = New System.IO.StreamReader(pasta)
            Dim filestr As String = Nothing
            ' Peek returns -1 at end of stream, so every line is read, including blank ones.
            While leitor.Peek <> -1
                filestr = leitor.ReadLine()
                ' The alert name is the second ";" field, so a line without ";" is skipped.
                Dim datae = Split(filestr, ";")
                ' For example, the line "1; Estoque baixo ;5" adds "Estoque baixo", unchecked.
                If UBound(datae) >= 1 Then Me.combobox3.Properties.Items.Add(Trim(datae(1)), CheckState.Unchecked, True)

            End While
            leitor.Close()
        End If


        qfonte()

        altera_conexao()
        selectg()

        If Trim(Tag) <> "dashb" Then
            textbox1.Enabled = True
        End If


        MenuStrip1.Visible = True

    End Sub
    ''' <summary>
    ''' Rebuilds every connection and datasource list by scanning the file at Module1.sPath, then
    ''' the file at Module1.spathg, with the same rules; entries from the second file are appended
    ''' and duplicates are kept.
    ''' </summary>
    Sub le_conexao()

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(Module1.acha_idioma("Conexão do Projeto", Nothing, 0))
        textbox1.Items.Clear()
        conexao_etl.Items.Clear()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(Module1.acha_idioma("Conexão do Projeto", Nothing, 0))
        conexao_etl.Items.Add(Module1.acha_idioma("Conexão do Projeto", Nothing, 0))
        Me.ComboBox4.Properties.Items.Clear()
        Me.ComboBox4.Properties.AllowMultiSelect = True
        Me.ComboBox4.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.True
        ' Encoding.Default reads the file in the system ANSI code page.
        Dim parts() As String = System.IO.File.ReadAllLines(Module1.sPath, System.Text.Encoding.Default)

        Dim i3 As Integer
        Dim i4 As Integer
        Dim parte3 As String
        Dim j3 As Integer
        Dim datas As String
        Dim pp3 As String
        For i3 = 0 To UBound(parts)
            parte3 = parts(i3)
            ' A connection name is taken from the nearest earlier line that contains "]", which is
            ' treated as a section header.
            If InStr(parte3, "nome_stringODBC") > 0 Then
                pp3 = ""

                j3 = 0
                ' If no earlier line contains "]", j3 stays 0 and the entry is skipped.
                For i4 = i3 - 1 To 0 Step -1
                    j3 = InStr(parts(i4), "]")
                    If j3 > 0 Then
                        pp3 = parts(i4)
                        Exit For
                    End If
                Next i4
                If j3 > 0 Then

                    ' For the header "[Vendas]", j3 is 8, so Mid(pp3, 2, 6) gives "Vendas".
                    datas = Trim(Mid(pp3, 2, j3 - 2))

                    ' Names that translate to "Conexão do Projeto" are skipped, because that entry
                    ' was already added first.
                    If Trim(acha_idioma(datas, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(datas)
                        ComboBox2.Items.Add(datas)
                        conexao_etl.Items.Add(datas)
                    End If
                End If
            End If

            ' This is checked separately, so one line can feed both lists; "nomedatasource =
            ' Vendas2" adds "Vendas2".
            If InStr(parte3, "nomedatasource") > 0 Then
                Dim uu As Integer
                uu = InStr(parte3, "=")

                If uu >= 1 Then
                    Dim datag As String

                    datag = Trim(Mid(parte3, uu + 1))
                    textbox1.Items.Add(datag)

                    Me.ComboBox4.Properties.Items.Add(Trim(datag), CheckState.Unchecked, True)

                End If
            End If

        Next
        Dim sPathg As String = Module1.spathg
        Dim partsg() As String = System.IO.File.ReadAllLines(sPathg, System.Text.Encoding.Default)

        Dim i3g As Integer
        Dim i4g As Integer
        Dim parte3g As String
        Dim j3g As Integer
        Dim datasg As String
        Dim pp3g As String
        For i3g = 0 To UBound(partsg)
            parte3g = partsg(i3g)
            ' The same header lookup as for the first file.
            If InStr(parte3g, "nome_stringODBC") > 0 Then
                pp3g = ""

                j3g = 0
                For i4g = i3g - 1 To 0 Step -1
                    j3g = InStr(partsg(i4g), "]")
                    If j3g > 0 Then
                        pp3g = partsg(i4g)
                        Exit For
                    End If
                Next i4g
                If j3g > 0 Then

                    datasg = Trim(Mid(pp3g, 2, j3g - 2))

                    If Trim(acha_idioma(datasg, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(datasg)
                        ComboBox2.Items.Add(datasg)
                        conexao_etl.Items.Add(datasg)

                    End If
                End If
            End If

            ' The same datasource parsing as for the first file.
            If InStr(parte3g, "nomedatasource") > 0 Then
                Dim uu As Integer
                uu = InStr(parte3g, "=")

                If uu >= 1 Then
                    Dim datav As String

                    datav = Trim(Mid(parte3g, uu + 1))
                    textbox1.Items.Add(datav)
                    Me.ComboBox4.Properties.Items.Add(Trim(datav), CheckState.Unchecked, True)

                End If
            End If

        Next
    End Sub

    Private Sub SairERodarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A blank or whitespace-only name stops the save and returns focus to the box.
        If Trim(textbox1.Text) = "" Then
            MsgBox(Module1.acha_idioma("Nome de datasource requerido!", Nothing, 0), MsgBoxStyle.Critical)

            textbox1.Focus()

        Else
            salvar()


            ' Closing fires FormClosed, which clears the name unless Tag is "novo".
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Saves without closing, so the form stays open for more edits.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")

            textbox1.Focus()
            Return
        End If


        salvar()

    End Sub
End Class
