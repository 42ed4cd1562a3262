Imports System.Data.Odbc
Imports System.Reflection
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors
Imports MenuMelleTecBI

''' <summary>
''' Test helpers: the demo project as shipped before each test, the demo database, the tiles a
''' menu shows, and the answers to the dialogs the code opens while a test waits in them.
''' </summary>
Friend Module Ui
    Public Const Odbc As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"
    Public ReadOnly Pasta As String = Application.StartupPath
    Public ReadOnly Config As String = Path.Combine(Pasta, "configs", "menubi_config.ini")
    Public ReadOnly Config1 As String = Path.Combine(Pasta, "configs", "config1.ini")

    ''' <summary>The shipped settings back in the program's folder, and the globals of a fresh start.</summary>
    Public Sub Restaura()
        Dim origem = Path.Combine(Pasta, "pristine")
        For Each f In Directory.GetFiles(origem, "*", SearchOption.AllDirectories)
            Dim destino = Path.Combine(Pasta, f.Substring(origem.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(destino))
            File.Copy(f, destino, True)
        Next
        projeto = "menubi" : modo = "desenv" : master = False : free = False
        xadm = "" : xger = "" : perfildesenv = "" : asistema = "" : menuu = Nothing
    End Sub

    Public Function Sql(comando As String, ParamArray valores() As Object) As Object
        Using cn As New OdbcConnection(Odbc), cm As New OdbcCommand(comando, cn)
            For Each v In valores : cm.Parameters.AddWithValue("?", v) : Next
            cn.Open()
            Return cm.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A login row of the test (removed first, with its projects).</summary>
    Public Sub Usuario(nome As String, senha As String, adm As String)
        Apaga(nome)
        Sql("insert into UserFenraVel (usuario, senha, potimizacao, cadusuarios, somenteorca, congelado, extrairdados, variavel1) values (?,?,?,'N','N','N','','')", nome, senha, adm)
    End Sub

    Public Sub Apaga(nome As String)
        Sql("delete from UserFenraVel where usuario=?", nome)
        Sql("delete from projetos where usuario=?", nome)
    End Sub

    ''' <summary>The menu as a logged-in user sees it (the user typed in the login form).</summary>
    Public Function Menu(usuario As String) As Form1
        Forms.splash.Show()
        Forms.splash.TextBox1.Text = usuario
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public ReadOnly Property Forms As Global.MenuMelleTecBI.My.MyProject.MyForms
        Get
            Return Global.MenuMelleTecBI.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The tiles of the menu, by panel name, as they are now shown.</summary>
    Public Function Tiles(f As Form1) As Dictionary(Of String, PictureEdit)
        Dim host = f.Controls.OfType(Of ViewHost)().Single()
        Return host.Controls.OfType(Of PictureEdit)().ToDictionary(Function(p) p.Name)
    End Function

    Public Function Visiveis(f As Form1) As String()
        Return Tiles(f).Values.Where(Function(p) p.Visible).Select(Function(p) p.Name).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>The mouse passing over a tile, as before a right click.</summary>
    Public Sub Passa(tile As Control)
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tile, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)})
    End Sub

    ''' <summary>Waits (pumping messages) until the file exists; gives its text or "".</summary>
    Public Function Espera(arquivo As String) As String
        Dim fim = Now.AddSeconds(15)
        While Now < fim
            If File.Exists(arquivo) AndAlso New FileInfo(arquivo).Length > 0 Then Threading.Thread.Sleep(200) : Return File.ReadAllText(arquivo).Trim()
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Return ""
    End Function

    ''' <summary>An executable script that writes its name and arguments to saida.</summary>
    Public Sub Script(arquivo As String, saida As String)
        File.WriteAllText(arquivo, "#!/bin/sh" & vbLf & "echo ""$0 $*"" > '" & saida & "'" & vbLf)
        Process.Start("chmod", "+x """ & arquivo & """").WaitForExit()
    End Sub
End Module

''' <summary>
''' Answers the dialogs the code opens while the test's call waits in them: every message box is
''' kept (its text) and answered (the next queued answer, else OK); other forms go, in order, to
''' the queued actions. After 60 s every open dialog is closed, so a stuck test ends and fails.
''' </summary>
Friend Class Dialogos
    Implements IDisposable

    Private ReadOnly relogio As New Timer With {.Interval = 150}
    Private ReadOnly respostas As New Queue(Of DialogResult)
    Private ReadOnly telas As New Queue(Of Func(Of Form, Boolean))
    Private ReadOnly tratados As New HashSet(Of Form)
    Private ReadOnly limite As Date = Now.AddSeconds(60)
    Public ReadOnly Mensagens As New List(Of String)
    Public ReadOnly Vistas As New List(Of Form)

    Public Sub New()
        AddHandler relogio.Tick, AddressOf Tique
        relogio.Start()
    End Sub

    Public Function Responde(resposta As DialogResult) As Dialogos
        respostas.Enqueue(resposta)
        Return Me
    End Function

    ''' <summary>When a form of type T shows, acao runs on it (once).</summary>
    Public Function Tela(Of T As Form)(acao As Action(Of T)) As Dialogos
        telas.Enqueue(Function(f)
                          If Not TypeOf f Is T Then Return False
                          f.BeginInvoke(Sub() acao(DirectCast(f, T)))
                          Return True
                      End Function)
        Return Me
    End Function

    ''' <summary>When a form whose class is named nome shows, acao runs on it (once).</summary>
    Public Function Tela(nome As String, acao As Action(Of Form)) As Dialogos
        telas.Enqueue(Function(f)
                          If f.GetType().Name <> nome Then Return False
                          f.BeginInvoke(Sub() acao(f))
                          Return True
                      End Function)
        Return Me
    End Function

    Private Sub Tique(sender As Object, e As EventArgs)
        Dim abertas = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Reverse().ToList()
        tratados.RemoveWhere(Function(f) Not abertas.Contains(f))
        If Now > limite Then
            For Each f In abertas : If f.Modal Then f.Close()
            Next
            Return
        End If
        For Each f In abertas
            If tratados.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                tratados.Add(f)
                Mensagens.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim r = If(respostas.Count > 0, respostas.Dequeue(), DialogResult.OK)
                f.BeginInvoke(Sub() f.DialogResult = r)
                Return
            End If
            If telas.Count > 0 AndAlso telas.Peek()(f) Then
                tratados.Add(f)
                Vistas.Add(f)
                telas.Dequeue()
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Dispose()
    End Sub
End Class
