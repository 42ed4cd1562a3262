Public Class form_scheduler

    Private Sub form_scheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Scheduler BI"

        Dim nomes As String = ""
        Dim lista() As String

        nomes = INI.INIRead(pastaprojeto & "\Configs\config_agendador.ini", "NomesAlarmes", "NomesAlarmes", "", False, False)
        lista = Split(nomes, ",")

        ComboBox1.Items.Clear()
        For i As Integer = 0 To UBound(lista) Step 1
            If Trim(lista(i)) <> "" Then ComboBox1.Items.Add(Trim(lista(i)))
        Next

    End Sub

    Private Sub settingsOKButton_Click(sender As Object, e As EventArgs) Handles settingsOKButton.Click

        Dim caminhoini As String = pastaprojeto & "\Configs\config_agendador.ini"

        Dim nomes As String

        nomes = INI.INIRead(caminhoini, "NomesAlarmes", "NomesAlarmes", "", False, False)

        ' The combo text is the section name, so saving under an existing name overwrites that
        ' job's settings.
        INI.INIWrite(caminhoini, ComboBox1.Text, "alarmdate", AlarmDateTimePicker.Value, False)
        INI.INIWrite(caminhoini, ComboBox1.Text, "alarmenabled", "True", False)

        INI.INIWrite(caminhoini, ComboBox1.Text, "programa", programa.Text, False)
        INI.INIWrite(caminhoini, ComboBox1.Text, "parametros", parametros.Text, False)

        nomes = INI.INIRead(caminhoini, "NomesAlarmes", "NomesAlarmes", "", False, False)
        Dim lista() As String = Split(nomes, ",")

        'avaliar se já existe este nome na combo de seleção; se não existir, então inserir
        Dim nome As String = ComboBox1.Text
        ComboBox1.Items.Clear()

        Dim temnomerepetido As Boolean = False
        For i As Integer = 0 To UBound(lista) Step 1
            ' Both sides are trimmed, so " vendas" and "vendas" count as the same job and no
            ' duplicate name is appended.
            If Trim(lista(i)) = Trim(nome) Then
                temnomerepetido = True
                Exit For
            End If
        Next

        If temnomerepetido = False Then
            ' Names are stored with a trailing comma, so "a,b," splits into "a", "b" and an empty
            ' entry, which the form load skips. A list that a delete wrote without one gets its
            ' separator first.
            If Trim(nomes) <> "" AndAlso Not nomes.EndsWith(",") Then nomes = nomes & ","
            nomes = nomes & nome & ","
            INI.INIWrite(caminhoini, "NomesAlarmes", "NomesAlarmes", nomes, False)

        End If
        form_scheduler_Load(sender, e)
        ComboBox1.Text = nome

        MsgBox("Salvo com sucesso!")

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim caminhoini As String = pastaprojeto & "\Configs\config_agendador.ini"

        ' A section with no alarmdate leaves the date as it is.
        Dim dataalarme As String = INI.INIRead(caminhoini, ComboBox1.Text, "alarmdate", "", False, False)
        If dataalarme <> "" Then AlarmDateTimePicker.Value = CDate(dataalarme)

        programa.Text = INI.INIRead(caminhoini, ComboBox1.Text, "programa", "", False, False)

        parametros.Text = INI.INIRead(caminhoini, ComboBox1.Text, "parametros", "", False, False)

    End Sub

End Class
