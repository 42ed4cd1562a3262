' Drives a dashboard form that lists the connections and data sources declared in INI files and
' lets the user save a chosen data source. On load, the form is translated and le_conexao fills
' the connection and data-source combos. It scans the project INI (sPath), the global INI (spathg)
' and, when dconexao is set, a companion _conexao.ini. The alert combo is filled from
' TXTs\alerta.txt, and qfonte, altera_conexao and selectg then run. The form's Tag steers
' behaviour: values other than "dashb" enable the data-source box, and values other than "novo"
' clear it on close.
Imports Devart.Data
Imports iTextSharp.text.pdf.qrcode

Imports System.IO
Imports DevExpress.Utils.Extensions


Imports System.Drawing

Imports DevExpress.XtraTab
Imports System.Drawing.Printing
Imports System.Timers
Imports DevExpress.XtraPrinting.Native.Exporters

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils


Imports DevExpress.XtraRichEdit.Layout.Engine

Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label

    Private Sub form_dashb_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Any Tag other than "novo" empties the data-source text as the form closes.
        If Me.Tag <> "novo" Then
            textbox1.Text = ""
        End If

    End Sub

    Private Sub form_dashb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MenuStrip1.Visible = True
        ToolStripTextBox1.Text = ""
        Me.Icon = nform.Icon

        isedit = False

        Dim pasta As String
        pasta = pastaprojeto

        If System.IO.File.Exists("pastaindic.txt") = True Then

            Dim pasta_ant As String = System.IO.File.ReadAllLines("pastaindic.txt")(0)

        End If

        XtraTabControl1.SelectedTabPageIndex = 0

        ' Translation and tutorial setup run before le_conexao, whose labels also pass through
        ' acha_idioma.
        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")

        idioma(Me, "projeto")

        le_conexao()


        combobox3.Properties.Items.Clear()

        ' Multi-select with forced edit-value updates lets several alerts be checked at once, with
        ' each check pushed into the edit value.
        combobox3.Properties.AllowMultiSelect = True
        combobox3.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.[True]

        Dim path2 As String = pastaprojeto & "\TXTs\alerta.txt"
        If System.IO.File.Exists(path2) = True Then
            Dim objReader1 As New System.IO.StreamReader(path2)

            Dim linha As String
            Dim palavra() As String
            Do While objReader1.Peek() <> -1
                linha = objReader1.ReadLine
                palavra = Split(linha, ";")

                ' Only lines with at least two ";" fields count, and the second field is the
                ' label, e.g. "7; Estoque baixo" adds "Estoque baixo" unchecked.
                If UBound(palavra) >= 1 Then
                    combobox3.Properties.Items.Add(Trim(palavra(1)), CheckState.Unchecked, True)
                End If

            Loop

            objReader1.Close()

        End If


        qfonte()


        ' These run only after le_conexao and the alert list have filled the combos.
        altera_conexao()
        selectg()



        If Trim(Me.Tag) <> "dashb" Then
            textbox1.Enabled = True

        End If
        MenuStrip1.Visible = True

        ' A per-login key built as LoginName & "_check52" in the global INI hides the
        ' connection-editing menu item when it reads "True"; a missing key defaults to "False".
        If Trim(INI.INIRead(spathg, "Section", GlobalVariables.LoginName & "_check52", "False", False, False)) = "True" Then
            EditarConexõesToolStripMenuItem.Visible = False

        End If


        If textbox1.Text <> "" Then

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds every connection and data-source combo from scratch, so calling it again does not
    ''' stack old entries.
    ''' </summary>
    Public Sub le_conexao()


        ComboBox2.Items.Clear() 'remove combo relatorio
        ' The project connection is re-added first, so it is always index 0 in ComboBox1,
        ' ComboBox2 and conexao_etl; textbox1 and ComboBox4 get no such entry.
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        textbox1.Items.Clear() 'remove combo datasource

        conexao_etl.Items.Clear()

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))
        conexao_etl.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        ComboBox4.Properties.Items.Clear()
        ComboBox4.Properties.AllowMultiSelect = True
        ComboBox4.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.[True]


        Dim t() As String 'le arquivo e adiciona tudo o que ja existe nos combos
        ' Encoding.Default reads the file in the system ANSI code page, which keeps accented
        ' section names intact.
        t = System.IO.File.ReadAllLines(sPath, System.Text.Encoding.Default) 'LÊ TODAS LINHAS DA TABELA INIS


        For i As Integer = 0 To UBound(t)

            Dim txt As String = t(i)
            Dim x As Integer, z As String
            If InStr(txt, "nome_stringODBC") > 0 Then

                z = ""

                x = 0
                ' Walks upward to the nearest line containing "]", which is taken as the section
                ' header that owns this key.
                For y As Integer = i - 1 To 0 Step -1
                    x = InStr(t(y), "]")
                    If x > 0 Then
                        z = t(y)

                        Exit For
                    End If
                Next

                If x > 0 Then
                    ' Drops the first character and stops before "]", e.g. "[Vendas]" gives x = 8
                    ' and Mid(z, 2, 6) = "Vendas".
                    Dim conexao As String = Trim(Mid(z, 2, x - 2))

                    ' A section whose translated name equals "Conexão do Projeto" is skipped, so
                    ' the fixed first entry is not listed twice.
                    If Trim(acha_idioma(conexao, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(conexao)
                        ComboBox2.Items.Add(conexao)

                        conexao_etl.Items.Add(conexao)
                    End If

                End If
            End If

            If InStr(txt, "nomedatasource") > 0 Then
                ' The value is everything after the first "=", trimmed, e.g. "nomedatasource =
                ' Clientes" adds "Clientes"; a line without "=" gives f = 0 and is ignored.
                Dim f As Integer = InStr(txt, "=")
                If f >= 1 Then
                    Dim sData As String = Trim(Mid(txt, f + 1))

                    textbox1.Items.Add(sData)

                    ComboBox4.Properties.Items.Add(Trim(sData), CheckState.Unchecked, True)

                End If
            End If


        Next

        Dim r() As String 'le arquivo e adiciona tudo o que ja existe nos combos
        ' Same scan over the global INI; nothing checks for names already added, so a name found
        ' in both files is listed twice.
        r = System.IO.File.ReadAllLines(spathg, System.Text.Encoding.Default) 'LÊ TODAS LINHAS DA TABELA INIS
        For i As Integer = 0 To UBound(r)

            Dim txt As String = r(i)
            Dim x As Integer, z As String

            If InStr(txt, "nome_stringODBC") > 0 Then


                z = ""


                x = 0
                For y As Integer = i - 1 To 0 Step -1
                    x = InStr(r(y), "]")
                    If x > 0 Then
                        z = r(y)

                        Exit For
                    End If
                Next

                If x > 0 Then
                    Dim conexao As String = Trim(Mid(z, 2, x - 2))

                    If Trim(acha_idioma(conexao, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(conexao)
                        ComboBox2.Items.Add(conexao)

                        conexao_etl.Items.Add(conexao)
                    End If

                End If
            End If


            If InStr(txt, "nomedatasource") > 0 Then
                Dim f As Integer = InStr(txt, "=")
                If f >= 1 Then
                    Dim sData As String = Trim(Mid(txt, f + 1))

                    textbox1.Items.Add(sData)

                    ComboBox4.Properties.Items.Add(Trim(sData), CheckState.Unchecked, True)

                End If
            End If


        Next

        If dconexao = True Then
            Dim r3() As String 'le arquivo e adiciona tudo o que ja existe nos combos
            ' The companion path swaps the last four characters of sPath, e.g. "C:\p\proj.ini"
            ' becomes "C:\p\proj_conexao.ini".
            r3 = System.IO.File.ReadAllLines(Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini", System.Text.Encoding.Default) 'LÊ TODAS LINHAS DA TABELA INIS
            For i As Integer = 0 To UBound(r3)

                Dim txt As String = r3(i)
                Dim x As Integer, z As String

                If InStr(txt, "nome_stringODBC") > 0 Then


                    z = ""


                    x = 0
                    For y As Integer = i - 1 To 0 Step -1
                        x = InStr(r3(y), "]")
                        If x > 0 Then
                            z = r3(y)

                            Exit For
                        End If
                    Next

                    If x > 0 Then
                        Dim conexao As String = Trim(Mid(z, 2, x - 2))

                        If Trim(acha_idioma(conexao, Nothing, 0)) <> "Conexão do Projeto" Then
                            ComboBox1.Items.Add(conexao)
                            ComboBox2.Items.Add(conexao)

                            conexao_etl.Items.Add(conexao)
                        End If

                    End If
                End If


                If InStr(txt, "nomedatasource") > 0 Then
                    Dim f As Integer = InStr(txt, "=")
                    If f >= 1 Then
                        Dim sData As String = Trim(Mid(txt, f + 1))

                        textbox1.Items.Add(sData)
                        ComboBox4.Properties.Items.Add(Trim(sData), CheckState.Unchecked, True)

                    End If
                End If


            Next

        End If

    End Sub

    Private Sub SairERodarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Blank or whitespace-only names are rejected and focus returns to the box before anything
        ' is saved.
        If Trim(textbox1.Text) = "" Then
            MsgBox(acha_idioma("Nome de datasource requerido!", Nothing, 0), vbCritical)
            textbox1.Focus()
            Exit Sub

        End If

        ' salvar runs before Close, so the FormClosed handler clears the box only after the name
        ' has been saved.
        salvar()
        Me.Close()
    End Sub
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Same blank-name check as the save-and-close item, but the form stays open after salvar.
        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If
        salvar()


    End Sub

End Class
