' Edits scheduled jobs kept in config_agendador.ini under the project folder, and can register a
' scheduler executable to start with Windows. Each job is an INI section named after the job. It
' holds the date, program, parameters and three flags. The NomesAlarmes key keeps a
' comma-separated list of job names, which recarrega loads into the combo box. Choosing a name
' reads its section into the controls, salvar writes the controls back and adds a new name to the
' list, and excluir removes the name from the list and deletes the section's keys.
Imports Microsoft.Win32
Public Class form_scheduler

    Private Sub form_scheduler_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Text = "Scheduler BI"
        ' Fills the job list so a name can be picked at once.
        Call recarrega()
    End Sub

    Public Sub recarrega()
        Dim arquivoini As String = pastaprojeto & "\Configs\config_agendador.ini"
        Dim dados As String = INI.INIRead(arquivoini, "NomesAlarmes", "NomesAlarmes",
           "", False, False)
        ' Saved lists end with a comma, so "A,B," splits into "A", "B" and "", and an empty key
        ' gives one empty entry; empty entries are skipped.
        Dim alarmNames() As String = Split(dados, ",")
        ComboBox1.Items.Clear()
        For x As Integer = 0 To UBound(alarmNames)
            If Trim(alarmNames(x)) <> "" Then ComboBox1.Items.Add(Trim(alarmNames(x)))
        Next
    End Sub
    ''' <summary>
    ''' Writes the six keys under the section named by the combo text first, so editing an existing
    ''' job keeps its place in the list; only then is the name added if it is missing.
    ''' </summary>
    Private Sub salvar()
        Dim arquivoini As String = pastaprojeto & "\Configs\config_agendador.ini"
        Dim dados As String = INI.INIRead(arquivoini, "NomesAlarmes", "NomesAlarmes", "", False, False)
        ' The date is stored as its string form and read back with CDate when a job is chosen, so
        ' both sides depend on the same culture format.
        INI.INIWrite(arquivoini, ComboBox1.Text, "alarmdate", AlarmDateTimePicker.Value, False)
        INI.INIWrite(arquivoini, ComboBox1.Text, "programa", programa.Text, False)
        INI.INIWrite(arquivoini, ComboBox1.Text, "parametros", parametros.Text, False)
        INI.INIWrite(arquivoini, ComboBox1.Text, "alarmenabled", AlarmEnabledCheckBox.Checked, False)
        INI.INIWrite(arquivoini, ComboBox1.Text, "umavez", umav.Checked, False)
        INI.INIWrite(arquivoini, ComboBox1.Text, "alarmeaguardar", CheckBox1.Checked, False)
        dados = INI.INIRead(arquivoini, "NomesAlarmes", "NomesAlarmes", "", False, False)
        Dim alarmNames() As String = Split(dados, ",")
        Dim nome As String = ComboBox1.Text
        ComboBox1.Items.Clear()
        Dim achou As Boolean = False
        For x As Integer = 0 To UBound(alarmNames)
            ' Names are compared after trimming, so " A" matches an existing "A" and is not added
            ' twice.
            If Trim(alarmNames(x)) = Trim(nome) Then
                achou = True
                Exit For
            End If
        Next
        If Not achou Then
            ' Lists written by excluir have no trailing comma, so one is added first: "A,B" with
            ' new name "C" becomes "A,B,C,", and an empty list becomes "C,".
            If Trim(dados) <> "" AndAlso Not dados.EndsWith(",") Then dados = dados & ","
            dados = dados & nome & ","
            INI.INIWrite(arquivoini, "NomesAlarmes", "NomesAlarmes", dados, False)
        End If
        Call recarrega()
        ' Restores the typed name, since the list was cleared and refilled above.
        ComboBox1.Text = nome
        MsgBox("Salvo com sucesso!")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim arquivoini As String = pastaprojeto & "\Configs\config_agendador.ini"
        ' The date is only applied when the section has an alarmdate value (none while Excluir
        ' removes the chosen job: Mono then clears the selection).
        Dim dataalarme As String = INI.INIRead(arquivoini, ComboBox1.Text, "alarmdate", "", False, False)
        If dataalarme <> "" Then AlarmDateTimePicker.Value = CDate(dataalarme)
        programa.Text = INI.INIRead(arquivoini, ComboBox1.Text, "programa",
           "", False, False)
        parametros.Text = INI.INIRead(arquivoini, ComboBox1.Text, "parametros",
           "", False, False)
        ' Flags are stored as the Boolean's text and read with CBool. A missing key falls back to
        ' "False", so an unknown name unchecks all three boxes.
        AlarmEnabledCheckBox.Checked = CBool(INI.INIRead(arquivoini, ComboBox1.Text, "alarmenabled",
                              "False", False, False))
        umav.Checked = CBool(INI.INIRead(arquivoini, ComboBox1.Text, "umavez",
                              "False", False, False))
        CheckBox1.Checked = CBool(INI.INIRead(arquivoini, ComboBox1.Text, "alarmeaguardar",
                              "False", False, False))
    End Sub
    Private Sub excluir()
        ' Only an item picked from the list can be deleted; a name that was only typed in has
        ' SelectedIndex -1, and nothing happens.
        If ComboBox1.SelectedIndex >= 0 Then
            If MsgBox("Deseja excluir agendamento: " & ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim arquivoini As String = pastaprojeto & "\Configs\config_agendador.ini"
                Dim nome As String = ComboBox1.Text
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                ' The remaining items are joined with commas and no trailing comma, so removing
                ' "B" from A, B, C stores "A,C".
                Dim nomes As String = ""
                For x As Integer = 0 To ComboBox1.Items.Count - 1
                    If Trim(nomes) <> "" Then nomes = nomes & ","
                    nomes = nomes & ComboBox1.Items(x)
                Next
                INI.INIWrite(arquivoini, "NomesAlarmes", "NomesAlarmes", nomes, False)
                ' Each key of the job's section is deleted one by one, matching the six keys
                ' salvar writes.
                INI.INIDelete(arquivoini, nome, "alarmdate")
                INI.INIDelete(arquivoini, nome, "alarmenabled")
                INI.INIDelete(arquivoini, nome, "programa")
                INI.INIDelete(arquivoini, nome, "parametros")
                INI.INIDelete(arquivoini, nome, "umavez")
                INI.INIDelete(arquivoini, nome, "alarmeaguardar")
                MsgBox("Agendamento excluído!")
                ' Refills the combo box from the list just written.
                Call recarrega()
            Else
                Exit Sub
            End If

        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Call salvar()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Call excluir()
    End Sub

    Private Sub AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Click
        Dim exe As String
        ' Cancelling the prompt returns an empty string, and nothing is stored.
        exe = InputBox("Confirme o caminho do agendador: ", "", Application.StartupPath + "\agendador.exe")
        If exe = "" Then Exit Sub
        ' CreateSubKey opens the per-user Run key for writing, creating it if absent; Windows
        ' starts the programs listed there when this user logs on.
        Dim StartUpApps As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With StartUpApps
            .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' The value name is fixed, so confirming again replaces the previous path rather than
            ' adding a second entry.
            .SetValue("Agendador", exe)
        End With
        ' Releases the key handle once the value is written.
        StartUpApps.Close()
        MsgBox("Agendador ativado ao iniciar windows!")
    End Sub


End Class
