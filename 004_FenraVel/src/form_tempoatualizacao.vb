' A dialog for choosing an update interval in the combo box: changing the selection only checks
' the text's format, and the OK button calls nform's save and timer routines, then stores the text
' in ttempoatualizacao and Tag.
Imports DevExpress.XtraEditors
Public Class form_tempoatualizacao
    Private Sub form_tempoatualizacao_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = iconn
        Me.Text = "Tempo de Atualização"
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged

        Dim qarquivo As System.IO.StreamWriter
        Dim qarquivo1 As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"

        If Not IsNumeric(ComboBoxEdit1.Text) Then
            ' Only non-numeric, non-blank text with at least two colons triggers the warning, e.g.
            ' "01:02:03"; "00:30" or "abc" pass without a message.
            If Not IsNumeric(ComboBoxEdit1.Text) And Trim(ComboBoxEdit1.Text) <> "" And InStr(ComboBoxEdit1.Text, ":") > 0 Then
                Dim ipra As Integer = InStr(ComboBoxEdit1.Text, ":")
                If ipra > 0 Then
                    ipra = InStr(ipra + 1, ComboBoxEdit1.Text, ":")
                    If ipra > 0 Then
                        MsgBox("Tempo de atualização inválido, deve ser em MINUTOS:SEGUNDOS - exemplo: 00:30" & vbCr & "Válido para ambiente windows em modo CLIENTE FINAL !")
                        Exit Sub
                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Because ttempoatualizacao is assigned after salva_tempo and le_timer run, any use of it
    ''' inside them reads the value from before this click.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        nform.salva_tempo()
        nform.le_timer()
        ttempoatualizacao = ComboBoxEdit1.Text
        Me.Tag = ttempoatualizacao
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching ttempoatualizacao or Tag.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        Me.Close()


    End Sub
End Class
