''' <summary>
''' Edits named scheduled jobs kept in config_agendador.ini in the project's Configs folder. Section
''' and key NomesAlarmes hold a comma-separated list of job names, and each job has its own section,
''' named after the job, holding a date, a program, its parameters and three flags. recarrega fills
''' the combo box from that list, and picking a name loads that job's section into the controls.
''' salvar writes the controls back and adds any new name to the list, while excluir rebuilds the
''' list without the selected name and deletes that job's keys.
''' </summary>
Public Class form_schedulern

    Private Sub form_schedulern_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = nform.Icon
        Text = "Scheduler BI"
        recarrega()
    End Sub
    Public Sub recarrega()
        clines = Nothing
        ' Split always returns at least one element, so an empty list gives one blank item, and
        ' the trailing comma that salvar writes adds a blank last item ("a,b," gives "a", "b",
        ' "").
        Dim nomealarmes() = Split(INI.INIRead(pastaprojeto & "\Configs\config_agendador.ini", "NomesAlarmes", "NomesAlarmes", "", False, False), ",")
        ComboBox1.Items.Clear()
        For x As Integer = 0 To UBound(nomealarmes)
            ComboBox1.Items.Add(Trim(nomealarmes(x)))
        Next
    End Sub
    Private Sub salvar()
        Dim inipath = pastaprojeto & "\Configs\config_agendador.ini"
        Dim nomealarmes = INI.INIRead(inipath, "NomesAlarmes", "NomesAlarmes", "", False, False)

        ' The combo box text is the section name, so typing a new name creates a new job section;
        ' the date is stored as a string and converted back when the job is selected.
        INI.INIWrite(inipath, ComboBox1.Text, "alarmdate", AlarmDateTimePicker.Value, False)
        INI.INIWrite(inipath, ComboBox1.Text, "programa", programa.Text, False)
        INI.INIWrite(inipath, ComboBox1.Text, "parametros", parametros.Text, False)
        INI.INIWrite(inipath, ComboBox1.Text, "alarmenabled", AlarmEnabledCheckBox.Checked, False)
        INI.INIWrite(inipath, ComboBox1.Text, "umavez", umav.Checked, False)
        INI.INIWrite(inipath, ComboBox1.Text, "alarmeaguardar", CheckBox1.Checked, False)

        ' Reading the list again here replaces the value read before the writes.
        nomealarmes = INI.INIRead(inipath, "NomesAlarmes", "NomesAlarmes", "", False, False)
        Dim nomealarmesArray() = Split(nomealarmes, ",")
        Dim nomejob As String = ComboBox1.Text

        ComboBox1.Items.Clear()
        Dim achou As Boolean = False
        For x As Integer = 0 To UBound(nomealarmesArray)
            ' Names are compared only after trimming, so " a" matches an existing "a".
            If Trim(nomealarmesArray(x)) = Trim(nomejob) Then
                achou = True
                Exit For
            End If
        Next
        If achou = False Then
            ' Example: "a,b" becomes "a,b," and then "a,b,c," when saving job c; an empty list
            ' becomes "c,".
            If Len(nomealarmes) > 0 AndAlso Not nomealarmes.EndsWith(",") Then
                nomealarmes = nomealarmes & ","
            End If
            nomealarmes = nomealarmes & nomejob & ","
            INI.INIWrite(inipath, "NomesAlarmes", "NomesAlarmes", nomealarmes, False)
        End If
        recarrega()
        ' recarrega cleared the combo box, so the saved name is put back into its text.
        ComboBox1.Text = nomejob
        MsgBox("Salvo com sucesso!")
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim inipath = pastaprojeto & "\Configs\config_agendador.ini"
        Dim alarmdate As String = INI.INIRead(inipath, ComboBox1.Text, "alarmdate", "", False, False)
        ' An empty or missing date leaves the picker unchanged, while missing text keys become
        ' empty and missing flags become False.
        If Trim(alarmdate) <> "" Then
            AlarmDateTimePicker.Value = alarmdate
        End If
        programa.Text = INI.INIRead(inipath, ComboBox1.Text, "programa", "", False, False)
        parametros.Text = INI.INIRead(inipath, ComboBox1.Text, "parametros", "", False, False)
        ' The stored "True"/"False" strings are converted to Boolean, which matches how salvar
        ' writes the checkbox values.
        AlarmEnabledCheckBox.Checked = INI.INIRead(inipath, ComboBox1.Text, "alarmenabled", "False", False, False)
        umav.Checked = INI.INIRead(inipath, ComboBox1.Text, "umavez", "False", False, False)
        CheckBox1.Checked = INI.INIRead(inipath, ComboBox1.Text, "alarmeaguardar", "False", False, False)
    End Sub
    Private Sub excluir()
        ' SelectedIndex is -1 when a typed name is not in the list, so only existing items can be
        ' deleted.
        If ComboBox1.SelectedIndex >= 0 Then
            If MsgBox("Deseja excluir agendamento: " & ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim inipath = pastaprojeto & "\Configs\config_agendador.ini"
                Dim nomejob As String = ComboBox1.Text
                ' The item is removed first so the loop below rebuilds the list from the remaining
                ' names; this list has no trailing comma.
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                Dim nomes As String = ""
                For x As Integer = 0 To ComboBox1.Items.Count - 1
                    ' Because the check looks at the accumulated text, blank items at the start of
                    ' the list add no comma and drop out.
                    If Trim(nomes) <> "" Then
                        nomes = nomes & ","
                    End If
                    nomes = nomes & ComboBox1.Items(x)
                Next
                INI.INIWrite(inipath, "NomesAlarmes", "NomesAlarmes", nomes, False)
                INI.INIDelete(inipath, nomejob, "alarmdate")
                INI.INIDelete(inipath, nomejob, "alarmenabled")
                INI.INIDelete(inipath, nomejob, "programa")
                INI.INIDelete(inipath, nomejob, "parametros")
                INI.INIDelete(inipath, nomejob, "umavez")
                INI.INIDelete(inipath, nomejob, "alarmeaguardar")
                MsgBox("Agendamento excluído!")
                recarrega()
            End If
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        excluir()
    End Sub


    Private Sub AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Click
        Dim agendamentoPath = InputBox("Confirme o caminho do agendador: ", "", Application.StartupPath & "\agendador.exe")
        ' InputBox returns an empty string on Cancel, which also ends the action.
        If agendamentoPath = "" Then Exit Sub
        Dim RKey As Microsoft.Win32.RegistryKey
        'effectue une clé dans le rep Run du registre Windows
        RKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        'ouvre le rep run du registre 
        RKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        ' The value name is fixed, so registering again overwrites the previous path.
        RKey.SetValue("Agendador", agendamentoPath)
        RKey.Close()
        MsgBox("Agendador ativado ao iniciar windows!")
    End Sub


    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)

    End Sub
End Class
