' Lets the user keep a set of named scheduled jobs in config_agendador.ini under the project
' folder. The NomesAlarmes key holds the comma-separated job names, and each name is an INI
' section with a date, a program, its parameters and three flags. Choosing a name loads its
' section into the controls. Saving writes the controls back and adds the name to the list if it
' is new. Deleting rebuilds the list from the remaining combo items and removes the job's keys. A
' menu item also registers an executable to start when the current user logs on to Windows.
Imports Microsoft.Win32

Public Class form_scheduler


    ''' <summary>
    ''' Takes its icon from nform and fills the job list when the form opens.
    ''' </summary>
    Private Sub form_scheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        Me.Text = "Scheduler BI"
        recarrega()
    End Sub
    ''' <summary>
    ''' Rebuilds the combo items from the NomesAlarmes list, trimming each name.
    ''' </summary>
    Sub recarrega()
        ' An empty NomesAlarmes key still splits into one empty element, which is skipped below
        ' together with any other blank element.
        Dim alarmes() As String = Split(INIRead(pastaprojeto & "\Configs\config_agendador.ini", "NomesAlarmes", "NomesAlarmes", "", False, False), ",")
        Me.ComboBox1.Items.Clear()
        For i As Integer = 0 To UBound(alarmes)
            If Trim(alarmes(i)) <> "" Then Me.ComboBox1.Items.Add((Trim(alarmes(i))))
        Next
    End Sub

    Private Sub salvar()
        Dim inif As String = pastaprojeto & "\Configs\config_agendador.ini"
        Dim lista2 As String
        lista2 = INIRead(inif, "NomesAlarmes", "NomesAlarmes", "", False, False)
        ' Keys go under the section named by the combo text, so typing a new name and saving
        ' creates a new job. The date and the flags are stored as text, which the selection
        ' handler reads back with CDate and CBool.
        INIWrite(inif, Me.ComboBox1.Text, "alarmdate", Me.AlarmDateTimePicker.Value, False)
        INIWrite(inif, Me.ComboBox1.Text, "programa", Me.programa.Text, False)
        INIWrite(inif, Me.ComboBox1.Text, "parametros", Me.parametros.Text, False)
        INIWrite(inif, Me.ComboBox1.Text, "alarmenabled", Me.AlarmEnabledCheckBox.Checked, False)
        INIWrite(inif, Me.ComboBox1.Text, "umavez", Me.umav.Checked, False)
        INIWrite(inif, Me.ComboBox1.Text, "alarmeaguardar", Me.CheckBox1.Checked, False)
        lista2 = INIRead(inif, "NomesAlarmes", "NomesAlarmes", "", False, False)
        Dim alarmes() As String = Split(lista2, ",")
        Dim nome As String = Me.ComboBox1.Text
        Me.ComboBox1.Items.Clear()
        Dim existe As Boolean = False
        ' Names are compared after trimming. For example, "backup, relatorio," splits into
        ' "backup", " relatorio" and "", so saving "relatorio" finds a match and the list is left
        ' as it is.
        For i As Integer = 0 To UBound(alarmes)
            If Trim(alarmes(i)) = Trim(nome) Then
                existe = True : Exit For

            End If
        Next
        If Not existe Then
            ' This keeps a comma between names. For example, "a,b" becomes "a,b," and then
            ' "a,b,c,", while an empty list becomes just "c,". The trailing comma yields an empty
            ' element that recarrega skips.
            If Trim(lista2) <> "" AndAlso Not lista2.EndsWith(",") Then lista2 = lista2 & ","
            lista2 = lista2 & nome & ","
            INIWrite(inif, "NomesAlarmes", "NomesAlarmes", lista2, False)
        End If
        ' Reloading clears the items, so the saved name is put back afterwards to keep that job
        ' shown.
        recarrega()
        Me.ComboBox1.Text = nome
        MsgBox("Salvo com sucesso!")
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim inif As String = pastaprojeto & "\Configs\config_agendador.ini"
        ' The date is only applied when the section has an alarmdate value (none while Excluir
        ' removes the chosen job: Mono then clears the selection).
        Dim dataalarme As String = INIRead(inif, Me.ComboBox1.Text, "alarmdate", "", False, False)
        If dataalarme <> "" Then Me.AlarmDateTimePicker.Value = CDate(dataalarme)
        Me.programa.Text = INIRead(inif, Me.ComboBox1.Text, "programa", "", False, False)
        Me.parametros.Text = INIRead(inif, Me.ComboBox1.Text, "parametros", "", False, False)

        ' A missing key falls back to "False", so a job without flags loads with every box
        ' unchecked.
        Me.AlarmEnabledCheckBox.Checked = CBool(INIRead(inif, Me.ComboBox1.Text, "alarmenabled", "False", False, False))
        Me.umav.Checked = CBool(INIRead(inif, Me.ComboBox1.Text, "umavez", "False", False, False))
        Me.CheckBox1.Checked = CBool(INIRead(inif, Me.ComboBox1.Text, "alarmeaguardar", "False", False, False))
    End Sub

    Private Sub excluir()
        ' If no item is selected, such as a name that was typed but never saved, there is nothing
        ' to delete.
        If Me.ComboBox1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Deseja excluir agendamento: " & Me.ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            Dim inif As String = pastaprojeto & "\Configs\config_agendador.ini"


            Dim nome As String = Me.ComboBox1.Text
            ' The item is removed first, so the rebuilt list holds only the remaining names. They
            ' are joined without a trailing comma; for example, removing "b" from a, b, c gives
            ' "a,c".
            Me.ComboBox1.Items.RemoveAt(Me.ComboBox1.SelectedIndex)
            Dim lista2 As String = ""
            For i As Integer = 0 To Me.ComboBox1.Items.Count - 1
                If Trim(lista2) <> "" Then lista2 = lista2 & ","
                lista2 = lista2 & Me.ComboBox1.Items(i)
            Next

            INIWrite(inif, "NomesAlarmes", "NomesAlarmes", lista2, False)
            ' Each of the six keys that salvar writes is deleted one by one, using the name
            ' captured before removal.
            INIDelete(inif, nome, "alarmdate")
            INIDelete(inif, nome, "alarmenabled")
            INIDelete(inif, nome, "programa")
            INIDelete(inif, nome, "parametros")
            INIDelete(inif, nome, "umavez")
            INIDelete(inif, nome, "alarmeaguardar")
            MsgBox("Agendamento excluído!")
            recarrega()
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
        ' Cancelling the InputBox returns an empty string, and that stops the registration.
        Dim exe As String = InputBox("Confirme o caminho do agendador: ", , Application.StartupPath & "\agendador.exe")
        If exe = "" Then Exit Sub
        ' CreateSubKey opens the per-user Run key for writing, creating it if needed. The
        ' "Agendador" value set below makes Windows launch that path when this user logs on.
        Dim objRegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        objRegKey.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

        objRegKey.SetValue("Agendador", exe)
        objRegKey.Close()
        MsgBox("Agendador ativado ao iniciar windows!")
    End Sub
End Class
