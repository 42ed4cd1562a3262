Imports System.Diagnostics
Imports FenraVel

''' <summary>
''' FenraVel.exe's jobs through its own forms, on the files beside the program (the shipped
''' *_novo templates put in place as splash does on its first start).
''' </summary>
Public Class FenraVelTests
    Implements IDisposable

    Private ReadOnly pasta As String = Application.StartupPath
    Private ReadOnly config1 As String = Path.Combine(Application.StartupPath, "configs", "config1.ini")
    Private ReadOnly menu As String = Path.Combine(Application.StartupPath, "configs", "MenuBI_config.ini")

    Public Sub New()
        ' The first start of splash (fm_main_Load) renames the shipped templates into place.
        For Each db In {"user", "menu", "favoritos", "auditoria"}
            File.Copy(Path.Combine(pasta, db & "_novo.db"), Path.Combine(pasta, db & ".db"), True)
        Next
        For Each ini In {"config1", "config_geral", "MenuBI_config"}
            File.Copy(Path.Combine(pasta, "configs", ini & "_novo.ini"), Path.Combine(pasta, "configs", ini & ".ini"), True)
        Next
        File.Delete(Path.Combine(pasta, "wclst.dll"))
        Module1.pastaprojeto = pasta
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Runs a job, answering each modal dialog it opens; returns the texts the dialogs showed.</summary>
    Private Shared Function Answer(result As DialogResult, job As Action, Optional fill As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       texts.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & f.Text)
                                       If fill IsNot Nothing Then fill(f)
                                       f.DialogResult = result
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function

    ''' <summary>Starts the licence server stand-in (stubs/FenraVelLicServer) on a free port.</summary>
    Private Shared Function LicServer(ByRef port As Integer) As Process
        Dim script As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "FenraVelLicServer", "licserver.py"))
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", """" & script & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        port = CInt(p.StandardOutput.ReadLine())
        Return p
    End Function

    <Fact>
    Public Sub Login_WrongPassword_IsRefused()
        Dim s As New splash
        s.xstring = "Provider=SQLite; Data Source =" & Path.Combine(pasta, "user.db") & ";Version=3;"
        s.textbox1.Text = "admin"
        s.Textbox2.Text = "errada"
        Dim shown = Answer(DialogResult.OK, AddressOf s.valida)
        Assert.Contains(shown, Function(x) x.Contains("Usuario ou senha inválidos!"))
        Assert.NotEqual("admin", GlobalVariables.LoginName)
    End Sub

    <Fact>
    Public Sub Licence_Activation_IsRefusedByLicenceServer()
        Dim port As Integer
        Dim server As Process = LicServer(port)
        Try
            INI.INIWrite(config1, "section", "url_lic", "http://127.0.0.1:" & port & "/biweb/serial.aspx")
            Dim f As New form_serialn With {.computador = "host1"}
            Answer(DialogResult.None, Sub() f.ShowDialog(),
                   Sub(dlg)
                       Dim d = TryCast(dlg, form_serialn)
                       If d Is Nothing Then Exit Sub
                       d.TextBox1.Text = "cliente"
                       d.TextBox2.Text = "senha"
                       d.SimpleButton1.PerformClick()
                   End Sub)
            Assert.Equal("falso", f.serial1)
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Licence_Activation_WithoutServer_GivesNoConnection()
        INI.INIWrite(config1, "section", "url_lic", "http://127.0.0.1:9/biweb/serial.aspx")
        Dim f As New form_serialn With {.computador = "host1"}
        Answer(DialogResult.None, Sub() f.ShowDialog(), Sub(dlg) TryCast(dlg, form_serialn)?.SimpleButton1.PerformClick())
        Assert.Equal("-3", f.serial1)
    End Sub
End Class
