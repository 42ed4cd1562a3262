Imports System.Windows.Forms
Imports Agendador

''' <summary>The scheduler's jobs, run through AlarmSettingsForm on the INI beside the program.</summary>
Public Class AlarmSettingsFormTests
    Implements IDisposable

    ''' <summary>
    ''' The form is expected to load its schedules from this path, so the constructor overwrites the
    ''' file before each test.
    ''' </summary>
    Private ReadOnly ini As String = Path.Combine(Application.StartupPath, "Configs", "config_agendador.ini")
    Private ReadOnly runs As String = Path.Combine(Application.StartupPath, "fenravel_args.txt")
    Private ReadOnly form As AlarmSettingsForm

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "log"))
        ' Each test starts from one enabled schedule, carga, due at 8:00 today. The NomesAlarmes
        ' list ends in a comma, and Save_WritesScheduleAndName expects appends to keep that shape.
        File.WriteAllText(ini, "[NomesAlarmes]" & vbCrLf & "NomesAlarmes=carga," & vbCrLf &
                          "[carga]" & vbCrLf & "alarmdate=" & Date.Today.AddHours(8) & vbCrLf & "alarmenabled=True" & vbCrLf &
                          "parametros=cliente/demo/etl=carga" & vbCrLf)
        ' FenraVel.exe stand-in of the test: records the arguments it was started with.
        Dim fake As String = Path.Combine(Application.StartupPath, "FenraVel.exe")
        ' The script echoes its arguments into runs. Marking it executable with chmod ties these
        ' tests to a Unix-like host.
        File.WriteAllText(fake, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & runs & "'" & vbLf)
        Process.Start("chmod", "+x '" & fake & "'").WaitForExit()
        ' runs is deleted so that WaitForRun sees only what the current test started.
        File.Delete(runs)
        form = New AlarmSettingsForm()
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so each test gets its
    ''' own form and tray icon.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.AlarmNotifyIcon.Visible = False
        form.Dispose()
    End Sub

    ''' <summary>Answers each modal dialog (MsgBox, InputBox) that the job opens.</summary>
    Private Shared Sub Answer(result As DialogResult, job As Action)
        ' This is a Windows Forms timer, so it ticks through the message loop that a modal MsgBox
        ' or InputBox runs while job is blocked. Each tick sets DialogResult on every modal form,
        ' which closes it with the given answer.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' ToList takes a snapshot, because closing a form changes OpenForms
                               ' during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then f.DialogResult = result
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            ' The timer stops even when job throws, so it cannot answer dialogs of a later test.
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Polls up to 50 times, 100 ms apart, about five seconds in all. It returns the trimmed
    ''' arguments once the file has text, or Nothing if it never does.
    ''' </summary>
    Private Function WaitForRun() As String
        For i = 1 To 50
            If File.Exists(runs) AndAlso File.ReadAllText(runs) <> "" Then Return File.ReadAllText(runs).Trim()
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Start_LoadsSchedulesFromIni()
        form.Show()
        Assert.Contains("carga", form.ComboBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Save_WritesScheduleAndName()
        form.ComboBox1.Text = "backup"
        form.TextBox1.Text = ""
        ' Index 1 of the day list is expected to be Segunda-feira, as the alarmday assertion below
        ' shows.
        form.ListBox1.SetSelected(1, True)
        form.AlarmEnabledCheckBox.Checked = True
        form.parametros.Text = "cliente/demo"
        Answer(DialogResult.OK, AddressOf form.salvar)
        Assert.Equal("carga,backup,", form.INIRead(ini, "NomesAlarmes", "NomesAlarmes", ""))
        Assert.Equal("Segunda-feira", form.INIRead(ini, "backup", "alarmday", ""))
        Assert.Equal("True", form.INIRead(ini, "backup", "alarmenabled", ""))
        Assert.Equal("cliente/demo", form.INIRead(ini, "backup", "parametros", ""))
        ' A list that a delete rewrote without its trailing comma (as FenraVel's scheduler does, on
        ' the same INI) gets a new schedule listed apart.
        form.INIWrite(ini, "NomesAlarmes", "NomesAlarmes", "carga,backup")
        form.recarrega()
        form.ComboBox1.Text = "novo"
        form.TextBox1.Text = ""
        Answer(DialogResult.OK, AddressOf form.salvar)
        Assert.Equal("carga,backup,novo,", form.INIRead(ini, "NomesAlarmes", "NomesAlarmes", ""))
    End Sub

    <Fact>
    Public Sub Save_RepeatEveryNHours_StoresEachTime()
        form.ComboBox1.Text = "carga"
        form.AlarmDateTimePicker.Value = Date.Today.AddHours(8)
        ' TextBox1 repeats the schedule every N hours. With 4 from 8:00, alarmdate gets 8, 12, 16,
        ' 20 and then 0, the following midnight, separated by commas.
        form.TextBox1.Text = "4"
        Answer(DialogResult.OK, AddressOf form.salvar)
        Dim times = form.INIRead(ini, "carga", "alarmdate", "").Split(","c).Select(Function(t) CDate(t).Hour)
        Assert.Equal({8, 12, 16, 20, 0}, times)
    End Sub

    <Fact>
    Public Sub Delete_RemovesScheduleFromIni()
        ' recarrega re-reads the INI into ComboBox1, so index 0 is carga.
        form.recarrega()
        form.ComboBox1.SelectedIndex = 0
        Answer(DialogResult.Yes, AddressOf form.excluir)
        Assert.DoesNotContain("carga", form.INIRead(ini, "NomesAlarmes", "NomesAlarmes", ""))
        Assert.DoesNotContain("carga", form.ComboBox1.Items.Cast(Of String)())
        ' Deleting must clear every key of the schedule's section, not only its name in the list.
        For Each chave In {"nhoras", "alarmday", "alarmdate", "alarmenabled", "programa", "parametros"}
            Assert.Equal("", form.INIRead(ini, "carga", chave, ""))
        Next
    End Sub

    <Fact>
    Public Sub RunNow_StartsFenraVelWithStoredParameters()
        form.Show()
        form.ComboBox1.Text = "carga"
        ' Button2 starts the named schedule at once, passing its stored parametros as the
        ' arguments.
        form.Button2.PerformClick()
        Assert.Equal("cliente/demo/etl=carga", WaitForRun())
    End Sub

    <Fact>
    Public Sub DueSchedule_StartsFenraVelOnTimerTick()
        Dim tick = GetType(AlarmSettingsForm).GetMethod("AlarmTimer_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The tick compares the time to the second: a few tries, in case the second turns over.
        For attempt = 1 To 3
            ' alarmdate is set to the current second, and the private tick handler is invoked
            ' directly rather than waiting for the form's timer.
            form.INIWrite(ini, "carga", "alarmdate", Date.Now)
            form.recarrega()
            tick.Invoke(form, {Nothing, EventArgs.Empty})
        Next
        Assert.Equal("cliente/demo/etl=carga", WaitForRun())
    End Sub

    <Fact>
    Public Sub Autostart_WritesRunValue()
        ' The menu item shows a message, answered with OK. The Run key must then hold an Agendador
        ' value ending in agendador.exe.
        Answer(DialogResult.OK, Sub() form.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.PerformClick())
        Dim run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Assert.EndsWith("agendador.exe", CStr(run.GetValue("Agendador")))
    End Sub
End Class
