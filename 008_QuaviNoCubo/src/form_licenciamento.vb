''' <summary>
''' Licensing (menu Licenciamento, modo desenv): the registration dialog of form_serialn (004) for
''' this computer, whose name goes to the licence server with the user's login. The menu only shows
''' it, so the dialog itself tells the server's answer as the start-up check (form1.Form1_shown)
''' does, and keeps an accepted serial where that check keeps it: the licence line of wclst.dll.
''' </summary>
Public Class form_licenciamento
    Inherits form_serialn

    Public Sub New()
        MyBase.New()
        computador = fnc_RetiraAcentos(Net.Dns.GetHostName)
    End Sub

    Private Sub form_licenciamento_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim spath3 = pastaprojeto + "\Configs\" + "config1.ini"
        If serial1 = "falso" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(acha_idioma("Login ou senha inválidos, contate o fabricante!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf serial1 = "-3" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(acha_idioma("Conexão de validação não realizada, contate o fabricante!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Trim(serial1) <> "" Then
            ' The licence file as the start-up check finds it: wclst.dll, else wclst_<server_lic or computer>.dll
            Dim servlic = INIRead(spath3, "section", "server_lic", "", False, False)
            Dim spath4 = pastaprojeto + "\wclst.dll"
            If Not IO.File.Exists(spath4) Then spath4 = pastaprojeto + "\wclst_" + If(Trim(servlic) <> "", servlic, computador) + ".dll"
            If Not IO.File.Exists(spath4) Then spath4 = pastaprojeto + "\wclst.dll"
            Dim linhas As New List(Of String)
            If IO.File.Exists(spath4) Then linhas.AddRange(IO.File.ReadAllLines(spath4))
            Do While linhas.Count < 3
                linhas.Add("")
            Loop
            ' last use and expiry stay; the third line is the licence string
            linhas(2) = serial1
            IO.File.WriteAllLines(spath4, linhas)
            DevExpress.XtraEditors.XtraMessageBox.Show(acha_idioma("Licenciamento realizado com sucesso!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            INIWrite(spath3, "section", "tipo", "cliente")
        End If
    End Sub
End Class
