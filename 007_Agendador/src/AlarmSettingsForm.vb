' Runs a tray scheduler that keeps each schedule as a section of an INI file under Configs.
' Schedules are loaded into parallel arrays indexed by their position in the comma-separated
' NomesAlarmes list. A timer tick fires each enabled schedule whose time of day falls between the
' previous tick and the current one, starting FenraVel.exe with its saved parameters and writing
' to a per-schedule log. The settings window edits one schedule at a time: selecting a name loads
' its keys into the controls, salvar writes them back and reloads the arrays, and excluir removes
' the name and its keys. The timer stops while the window is opened from the tray and restarts on
' Button1, with ultimoTick reset so that times passed while editing are not fired.
Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Tray form that keeps the schedules in an INI file, checks them once per second and starts
''' FenraVel.exe with each schedule's saved parameters.
''' </summary>
Public Class AlarmSettingsForm

    ''' <summary>
    ''' Parallel arrays: slot i holds the schedule whose name is item i of the NomesAlarmes list.
    ''' recarrega fills them and the tick loop reads slots 0 to 99.
    ''' </summary>
    Private nhoras(100) As String
    Private aguardar(100) As String
    Private umavez(100) As String
    Private nomesalarmes(100) As String
    Private alarmTime(100) As String
    Private alarmday(100) As String
    Private alarmEnabled(100) As Boolean
    Private alarmParametros(100) As String
    ''' <summary>
    ''' Raw comma-separated NomesAlarmes value as last read from the INI file.
    ''' </summary>
    Dim alarmes As String
    ''' <summary>
    ''' Time of the previous tick. Date.MinValue means no tick since start or since the window was
    ''' opened, and the next tick then looks back one timer interval.
    ''' </summary>
    Private ultimoTick As Date


    ''' <summary>
    ''' Writing a key with a Nothing value removes it, which INIDelete relies on.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" _
Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
    <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Copies the value into the buffer passed as lpReturnedString and returns the count of
    ''' characters copied, which INIRead uses to cut the buffer.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" _
    Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpDefault As String, _
   ByVal lpReturnedString As String, ByVal nSize As Integer, _
   ByVal lpFileName As String) As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AlarmNotifyIcon.Visible = True
        recarrega()


        AlarmTimer.Enabled = True
        ' A command line such as loja1/abc selects loja1 in ComboBox1 and sets the parameters to
        ' cliente/loja1/abc. Without a slash, only the parameters are filled.
        If Command() <> "" Then
            Dim cmd() As String = Split(Command(), "/")
            If UBound(cmd) > 0 Then
                Me.ComboBox1.Text = cmd(0)
            End If
            Me.parametros.Text = "cliente/" & Command()

        End If
        ' Starts hidden, with only the tray icon shown until the settings item or a double-click
        ' opens the window.
        Me.Hide()


    End Sub
    ''' <summary>
    ''' Rereads every schedule from the INI file. An empty name, such as the one after a trailing
    ''' comma, leaves nomesalarmes cleared in its slot, so the tick loop skips that slot. Only
    ''' nomesalarmes is cleared, so the other arrays can keep values from an earlier load.
    ''' </summary>
    Public Sub recarrega()
        alarmes = INIRead(pconfig(), "NomesAlarmes", "NomesAlarmes", "")
        Dim val() As String = Split(alarmes, ",")
        Me.ComboBox1.Items.Clear()
        For i = 0 To UBound(val)
            Me.ComboBox1.Items.Add(Trim(val(i)))
        Next
        Array.Clear(nomesalarmes, 0, nomesalarmes.Length)
        For i = 0 To UBound(val)
            If Trim(val(i)) <> "" Then
                nomesalarmes(i) = Trim(val(i))
                nhoras(i) = INIRead(pconfig(), Trim(val(i)), "nhoras", "")
                alarmTime(i) = INIRead(pconfig(), Trim(val(i)), "alarmdate", "")
                alarmday(i) = INIRead(pconfig(), Trim(val(i)), "alarmday", "")
                aguardar(i) = INIRead(pconfig(), Trim(val(i)), "alarmeaguardar", "False")
                ' The alarmenabled text is converted to Boolean, so it has to read True or False.
                alarmEnabled(i) = INIRead(pconfig(), Trim(val(i)), "alarmenabled", "False")
                alarmParametros(i) = INIRead(pconfig(), Trim(val(i)), "parametros", "")
                umavez(i) = INIRead(pconfig(), Trim(val(i)), "umavez", "")
            End If
        Next
    End Sub
    Private Sub AlarmNotifyIcon_MouseDown(sender As Object, e As MouseEventArgs) Handles AlarmNotifyIcon.MouseDown

        If e.Button = MouseButtons.Right Then
            TrayContextMenuStrip.Show()
        End If

    End Sub
    Private Sub AlarmTimer_Tick(sender As System.Object, e As System.EventArgs) Handles AlarmTimer.Tick

        Dim culture As New System.Globalization.CultureInfo("pt-BR")
        Dim agora As Date = Date.Now
        ' On the first tick the window starts one interval back. With a 1000 ms interval and agora
        ' at 08:00:00.4, the window runs from 07:59:59.4 to 08:00:00.4. A late tick still covers
        ' the whole gap since the last one.
        Dim anterior As Date = If(ultimoTick = Date.MinValue, agora.AddMilliseconds(-AlarmTimer.Interval), ultimoTick)
        ultimoTick = agora

        For i = 0 To 99
            If Trim(nomesalarmes(i)) <> "" Then
                Dim dias() As String = Split(alarmTime(i), ",")
                For j = 0 To dias.Length - 1
                    Dim cdatae As String = dias(j)
                    If IsDate(cdatae) Then
                        Dim [cdate] As Date = cdatae
                        If alarmEnabled(i) = "True" Then
                            ' Only the time of day is used, so the date saved with each time is
                            ' ignored. A run fires on the first tick at or after that time.
                            Dim alvo As Date = agora.Date.Add([cdate].TimeOfDay)
                            ' A time later than now is moved to yesterday, so a window crossing
                            ' midnight still catches it. At agora 00:00:00.3 with anterior
                            ' 23:59:59.3, a 23:59:59.5 time becomes yesterday 23:59:59.5 and
                            ' fires.
                            If alvo > agora Then alvo = alvo.AddDays(-1)
                            If alvo > anterior And alvo <= agora Then
                                ' The schedule's log file is deleted only when its first listed
                                ' time fires, so the log holds the runs from that point on.
                                If j = 0 Then
                                    grava_log("executando...", nomesalarmes(i), "", "limpa")
                                End If
                                Dim diasdasemana() As String = Split(alarmday(i), ",")
                                If diasdasemana.Length > 0 Then
                                    ' Split of an empty day list yields one empty item. That item
                                    ' means no weekday filter, and the schedule runs on any day.
                                    If diasdasemana.Length = 1 And Trim(diasdasemana(0)) = "" Then
                                        executar(i)
                                    End If
                                    For k = 0 To diasdasemana.Length - 1
                                        If diasdasemana(k) = "Todos dias" Or LCase(diasdasemana(k)) = LCase(Date.Now.ToString("dddd", New System.Globalization.CultureInfo("pt-BR"))) Then
                                            executar(i)
                                        End If
                                    Next
                                Else
                                    executar(i)
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs slot v right away without checking its enabled flag, times or days. The tick loop does
    ''' those checks before calling it, and Button2 skips them.
    ''' </summary>
    Sub executar(v As Integer)
        Me.AlarmNotifyIcon.BalloonTipText = "Executando..." & Trim(nomesalarmes(v))
        Me.AlarmNotifyIcon.BalloonTipTitle = "Agendador"
        Me.AlarmNotifyIcon.ShowBalloonTip(60000)
        ' The INI entry and the in-memory flag are both disabled here.
        If umavez(v) = "True" Then
            Dim d As String = pconfig()
            INIWrite(d, Trim(nomesalarmes(v)), "alarmenabled", "False", False)
            ' Clearing the flag makes the tick loop skip this slot at once. A later recarrega
            ' reads False from the file as well.
            alarmEnabled(v) = False
        End If
        grava_log("executando...", nomesalarmes(v), Now)
        Try
            Using p As New Process
            p.StartInfo.WorkingDirectory = Application.StartupPath
            ' The saved parameter text is passed as the whole argument string, without added
            ' quoting.
            p.StartInfo.Arguments = alarmParametros(v)
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.UseShellExecute = False
            p.StartInfo.FileName = "FenraVel.exe"
            p.StartInfo.RedirectStandardInput = False
            p.StartInfo.RedirectStandardOutput = False
            p.StartInfo.RedirectStandardError = False
            p.Start()
            p.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            If aguardar(v) = "True" Then
                ' Waiting blocks the UI thread, so no ticks run until the program exits. Setting
                ' ultimoTick afterwards makes the next tick look back only to the end of the wait,
                ' so times that passed during the run are not fired late.
                p.WaitForExit()
                ultimoTick = Date.Now
            End If
            End Using
        Catch ex As Exception
            ' A start failure goes to the schedule's log instead of stopping the tick loop.
            grava_log("erro ao executar: " & ex.Message, nomesalarmes(v), Now)
        End Try
    End Sub

    ''' <summary>
    ''' Works on log\log_ plus x1 plus .txt under the startup folder. With limpa equal to limpa it
    ''' deletes that file. Otherwise it appends one line with the current time, name and x2.
    ''' </summary>
    Public Sub grava_log(ByVal name As String, ByVal x1 As String, ByVal x2 As String, Optional ByVal limpa As String = "")


        If limpa = "limpa" Then
            ' The log file name comes from x1.
            If IO.File.Exists(Application.StartupPath & "\log\log_" & x1 & ".txt") = True Then
                IO.File.Delete(Application.StartupPath & "\log\log_" & x1 & ".txt")
            End If
        Else

            ' The log folder is created here if it is missing.
            IO.Directory.CreateDirectory(Application.StartupPath & "\log")
            ' Each call opens, appends and closes the file, so nothing stays open between runs.
            Dim objWriter As TextWriter = TextWriter.Synchronized(IO.File.AppendText(Application.StartupPath & "\log\log_" & x1 & ".txt"))

            objWriter.WriteLine(Now & " Nome= " & name & " " & x1 & " " & x2)
            objWriter.Close()
        End If
    End Sub
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        TrayContextMenuStrip.Hide()
        Me.Show()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        AlarmNotifyIcon.Visible = False
        ' The icon is hidden first so it is removed from the tray before the application ends.
        Application.Exit()
    End Sub

    Private Sub settingsOKButton_Click(sender As Object, e As EventArgs)
        salvar()
    End Sub


    ''' <summary>
    ''' Writes the controls into the section named by ComboBox1.Text. A new name creates a schedule
    ''' and an existing name overwrites its keys. The name is then added to NomesAlarmes if missing,
    ''' and the arrays are reloaded.
    ''' </summary>
    Public Sub salvar()
        Dim d As String = pconfig()
        Dim dsemana As String = ""
        ' Selected weekdays are joined by commas, e.g. segunda-feira,quarta-feira, and the tick
        ' loop splits them back.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If dsemana <> "" Then
                dsemana = dsemana & ","
            End If
            dsemana = dsemana & ListBox1.SelectedItems(i)
        Next
        INIWrite(d, Me.ComboBox1.Text, "nhoras", Me.TextBox1.Text, False)
        ' With no day selected the key is removed, so INIRead returns empty and the schedule runs
        ' on any day.
        If dsemana = "" Then
            INIDelete(d, Me.ComboBox1.Text, "alarmday")
        Else
            INIWrite(d, Me.ComboBox1.Text, "alarmday", dsemana, False)
        End If
        ' The first time is the picker value turned into text with the current culture. IsDate in
        ' the tick loop must parse it back.
        Dim str As String = Me.AlarmDateTimePicker.Value
        ' Without a positive hour count in TextBox1, only the single picker time is saved.
        If IsNumeric(Me.TextBox1.Text) AndAlso CInt(Val(Me.TextBox1.Text)) > 0 Then
            Dim hora As Date = Me.AlarmDateTimePicker.Value.AddHours(Val(Me.TextBox1.Text))
            ' The counter only sets how many repeats are made. With 08:00 and N=4, hora starts
            ' at 12:00 and i takes 12, 16, 20, 24, giving 08:00, 12:00, 16:00, 20:00 and 00:00.
            ' The last one fires at midnight because the date is ignored.
            For i = hora.Hour To 24 Step CInt(Val(Me.TextBox1.Text))

                str = str & "," & hora

                hora = hora.AddHours(Val(Me.TextBox1.Text))
            Next
        End If
        Call INIWrite(d, Me.ComboBox1.Text, "alarmdate", str, False)
        ' Checked becomes the text True or False, which recarrega converts and the tick loop
        ' compares.
        Call INIWrite(d, Me.ComboBox1.Text, "alarmenabled", Me.AlarmEnabledCheckBox.Checked, False)
        Call INIWrite(d, Me.ComboBox1.Text, "umavez", Me.umav.Checked, False)
        Call INIWrite(d, Me.ComboBox1.Text, "alarmeaguardar", Me.CheckBox1.Checked, False)
        Call INIWrite(d, Me.ComboBox1.Text, "parametros", Me.parametros.Text, False)

        alarmes = INIRead(pconfig(), "NomesAlarmes", "NomesAlarmes", "")
        Dim nomes() As String = Split(alarmes, ",")
        Me.ComboBox1.Items.Clear()

        Dim enc As Boolean = False
        For i = 0 To UBound(nomes)
            ' Names are compared after trimming, so spaces around a typed name do not add a
            ' duplicate.
            If Trim(nomes(i)) = Trim(Me.ComboBox1.Text) Then
                enc = True
                Exit For
            End If
        Next
        If Not enc Then
            ' A trailing comma is kept, so the list ends with an empty name. recarrega adds that
            ' empty name to ComboBox1 but skips it when filling the arrays. A list that excluir
            ' wrote without one gets its separator first.
            If Trim(alarmes) <> "" AndAlso Not alarmes.EndsWith(",") Then alarmes = alarmes & ","
            alarmes = alarmes & Me.ComboBox1.Text & ","
            Call INIWrite(pconfig(), "NomesAlarmes", "NomesAlarmes", alarmes)
        End If
        recarrega()
        MsgBox("Salvo com sucesso!")
    End Sub
    ''' <summary>
    ''' Removes the selected schedule after a Yes answer and does nothing when no item is selected.
    ''' The list is rebuilt from the items left in ComboBox1.
    ''' </summary>
    Public Sub excluir()
        If ComboBox1.SelectedIndex >= 0 Then
            If MsgBox("Deseja excluir agendamento: " & Me.ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim nome As String = Me.ComboBox1.Text
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                Dim nomes As String = ""
                For i = 0 To ComboBox1.Items.Count - 1
                    If Trim(nomes) <> "" Then
                        nomes = nomes & ","
                    End If
                    nomes = nomes & ComboBox1.Items(i)
                Next
                INIWrite(pconfig(), "NomesAlarmes", "NomesAlarmes", nomes)

                ' Only these keys are deleted. Any other key stays in the section.
                INIDelete(pconfig(), nome, "nhoras")
                INIDelete(pconfig(), nome, "alarmday")
                INIDelete(pconfig(), nome, "alarmdate")
                INIDelete(pconfig(), nome, "alarmenabled")
                INIDelete(pconfig(), nome, "programa")
                INIDelete(pconfig(), nome, "parametros")
                MsgBox("Agendamento excluído!")
                recarrega()
            End If
        End If
    End Sub
    Private Sub AlarmNotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles AlarmNotifyIcon.DoubleClick
        ' Stops checking while the window is open. Resetting ultimoTick makes the first tick after
        ' Button1 look back only one interval, so times passed while editing are skipped.
        AlarmTimer.Enabled = False
        ultimoTick = Date.MinValue
        Me.Show()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Resumes checking and returns to the tray.
        AlarmTimer.Enabled = True
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Loads the chosen schedule into the controls. A stored value that fails to convert, such as a
    ''' flag that is not True or False or a time that cannot be parsed, is reported and stops the
    ''' remaining controls from loading.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try


            Dim d As String = pconfig()
            Dim Value As String = INIRead(d, Me.ComboBox1.Text, "alarmday", "")
            Dim val() As String = Split(Value, ",")
            ListBox1.ClearSelected()
            For i = 0 To val.Length - 1
                For w = 0 To ListBox1.Items.Count - 1
                    ' Matching is exact, so saved day names must be spelled as the ListBox items.
                    If ListBox1.Items(w) = val(i) Then
                        ListBox1.SetSelected(w, True)
                    End If

                Next
            Next
            Me.TextBox1.Text = INIRead(d, Me.ComboBox1.Text, "nhoras", "")
            Dim horas As String = INIRead(d, Me.ComboBox1.Text, "alarmdate", "")
            If horas <> "" Then
                Dim dhoras() As String = Split(horas, ",")

                If dhoras.Length > 0 Then
                    ' Only the first time is shown. The repeats are rebuilt from nhoras on save.
                    Me.AlarmDateTimePicker.Value = dhoras(0)
                End If
            End If
            Me.AlarmEnabledCheckBox.Checked = INIRead(d, Me.ComboBox1.Text, "alarmenabled", "False")
            Me.umav.Checked = INIRead(d, Me.ComboBox1.Text, "umavez", "False")
            Me.CheckBox1.Checked = INIRead(d, Me.ComboBox1.Text, "alarmeaguardar", "False")
            Me.parametros.Text = INIRead(d, Me.ComboBox1.Text, "parametros", "")
        Catch ex As Exception
            MsgBox("Erro ao selecionar: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns Configs\config_agendador.ini under the startup folder and creates the folder first
    ''' when it is missing.
    ''' </summary>
    Function pconfig() As String
        If System.IO.Directory.Exists(Application.StartupPath & "\Configs") = False Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Configs")
        End If
        pconfig = Application.StartupPath & "\Configs\" & "config_agendador.ini"
        Return pconfig
    End Function
    ''' <summary>
    ''' Reads through a 2000-character buffer, so longer values come back cut. A key with an empty
    ''' value returns DefaultValue, since the count is then zero.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String,
ByVal KeyName As String, ByVal DefaultValue As String, Optional tp As Boolean = False, Optional utf As Boolean = False) As String
        Dim S As String
        Dim N As Integer
        S = Space$(2000)
        N = GetPrivateProfileString(SectionName, KeyName,
        DefaultValue, S, S.Length, INIPath)
        If (N > 0) Then
            INIRead = S.Substring(0, N)
        Else
            INIRead = DefaultValue
        End If
    End Function

    ''' <summary>
    ''' Passing Nothing as the value removes the key from the section.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String,
ByVal KeyName As String)

        Dim ret As Integer
        Dim empt As String = Nothing
        ret = WritePrivateProfileString(SectionName, KeyName, empt, INIPath)
    End Sub


    ''' <summary>
    ''' Writes one key as text. Failures that raise an exception are shown in a message box.
    ''' </summary>
    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String, Optional cif As Boolean = False)
        Try
            Dim ret As Integer
            ret = WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
        Catch ex As Exception
            MsgBox("Erro INIWrite: " & ex.ToString)
        End Try
    End Sub

    Private Sub AlarmSettingsForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every resize, including minimize and restore, reloads the arrays and the name list from
        ' the file.
        recarrega()
    End Sub

    Private Sub ReiniciarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReiniciarToolStripMenuItem.Click
        ' Reloads schedules from the INI file, picking up edits made to it outside the form.
        recarrega()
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
        Dim Path As String
        Dim reg As Microsoft.Win32.RegistryKey
        ' An empty answer or Cancel returns an empty string and stops here.
        Path = InputBox("Confirme o caminho do agendador: ", , Application.StartupPath & "\agendador.exe")
        If Path = "" Then Exit Sub
        ' A value under the current user's Run key makes Windows start that path at logon.
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With reg
            .SetValue("Agendador", Path)
        End With
        reg.Close()
        reg = Nothing
        MsgBox("Agendador ativado ao iniciar windows!")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Manual run: clears the selected schedule's log, then runs each slot whose trimmed name
        ' equals the ComboBox1 text, whatever its enabled flag, days or times.
        grava_log("executando...", Me.ComboBox1.Text, "", "limpa")
        For i = 0 To 99
            If Trim(nomesalarmes(i)) = Me.ComboBox1.Text Then
                Call executar(i)
            End If
        Next
    End Sub
End Class
