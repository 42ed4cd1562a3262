''' <summary>
''' Builds a pick list of dimension fields from the comma-separated file dimension.txt under
''' form1.caminhocubo and the folder named by ni, so ni must be set before the form loads. A row is
''' offered only when its fifth field is "S" and its first field is absent from both
''' form_tendenciacubo.nome_linha and nome_coluna. ListBox1 shows each row's second field while
''' ListBox2 keeps its first field at the same index. Choosing from the menu joins the selected
''' first fields into selecionados and closes the form.
''' </summary>
Public Class form_campos
    Public ni As String
    Public selecionados As String

    Private Sub form_campos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        selecionados = ""
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        Dim arquivo As String

        arquivo = form1.caminhocubo & "\" & ni & "\dimension.txt"

        If System.IO.File.Exists(arquivo) Then

            Dim objReaderd As New System.IO.StreamReader(arquivo)
            Dim LinhaComDimensao As String
            Dim LinhaDimensaoSplitada() As String
            Dim campos() As String
            Dim disponivel As Boolean

            While objReaderd.Peek() <> -1

                LinhaComDimensao = objReaderd.ReadLine()

                If Trim(LinhaComDimensao) <> "" Then

                    LinhaDimensaoSplitada = Split(LinhaComDimensao, ",")

                    ' Every non-blank line must have at least five comma fields, or indexing field
                    ' 4 throws.
                    If Trim(LinhaDimensaoSplitada(4)) = "S" Then

                        campos = Split(form_tendenciacubo.nome_linha, ",")
                        disponivel = True

                        For pp = 0 To UBound(campos)


                            If Trim(campos(pp)) = Trim(LinhaDimensaoSplitada(0)) Then
                                disponivel = False
                            End If

                        Next

                        If disponivel = True Then

                            campos = Split(form_tendenciacubo.nome_coluna, ",")

                            For pp = 0 To UBound(campos)


                                If Trim(campos(pp)) = Trim(LinhaDimensaoSplitada(0)) Then
                                    disponivel = False
                                End If

                            Next
                            If disponivel = True Then

                                ' Adding to both lists together keeps indexes aligned, so index i
                                ' in ListBox1 maps to the key at index i in ListBox2.
                                ListBox1.Items.Add(Trim(LinhaDimensaoSplitada(1)))
                                ListBox2.Items.Add(Trim(LinhaDimensaoSplitada(0)))

                            End If

                        End If

                    End If

                End If

            End While

            objReaderd.Close()

        End If

    End Sub

    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click


        selecionados = ""

        ' Loops over ListBox1's selection count but reads keys from ListBox2, which depends on the
        ' mirroring in ListBox1_SelectedIndexChanged.
        For JJJ = 0 To ListBox1.SelectedItems.Count - 1

            ' Puts a comma only between keys; for example, keys A and B give "A,B".
            If Trim(selecionados) <> "" Then

                selecionados = selecionados & ","

            End If

            selecionados = selecionados & ListBox2.SelectedItems(JJJ)

        Next

        Me.Close()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        If ListBox1.SelectedItems.Count > 0 Then

            SelecionarToolStripMenuItem.Enabled = True

        Else

            SelecionarToolStripMenuItem.Enabled = False

        End If

        ' Clearing first means ListBox2 then holds only the item at ListBox1's current index.
        ListBox2.ClearSelected()
        If ListBox1.SelectedIndex >= 0 Then
            ListBox2.SetSelected(ListBox1.SelectedIndex, True)
        End If

    End Sub
End Class
