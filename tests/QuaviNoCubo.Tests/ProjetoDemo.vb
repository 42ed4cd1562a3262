Imports System.Windows.Forms

''' <summary>
''' A copy of the demo project that ships beside quavinocubo.exe, with a cube tile on its first tab
''' (section bi_1 of layout.ini, cube "vendas" in BI\vendas\, the file criadata.exe builds from
''' the demo table vendas), and the globals Form1_shown sets from the command line desenv/demo.
''' The window itself is not shown (Form1_shown holds the licence check).
''' </summary>
Public Class ProjetoDemo
    Implements IDisposable

    Public ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavinocubo_" & Guid.NewGuid().ToString("N"))
    Public Shared ReadOnly saida As String = Path.GetDirectoryName(New Uri(GetType(ProjetoDemo).Assembly.CodeBase).LocalPath)
    Public ReadOnly layout As String

    Public Sub New()
        For Each item In {"Configs", "demo", "images", "BI"}
            My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, item), Path.Combine(pasta, item))
        Next
        Directory.CreateDirectory(Path.Combine(pasta, "BI", "vendas"))
        Directory.CreateDirectory(Path.Combine(pasta, "temp")) ' form1_Load makes it; the export dialogs open there
        File.Copy(Path.Combine(saida, "vendas.cub"), Path.Combine(pasta, "BI", "vendas", "vendas.cub"), True)
        layout = Path.Combine(pasta, "demo", "ini", "Tabpage1", "layout.ini")
        File.WriteAllText(layout, "[bi_1]" & vbCrLf & "left=10" & vbCrLf & "top=10" & vbCrLf & "width=600" & vbCrLf & "height=400" & vbCrLf &
                          "nomeinterno=vendas" & vbCrLf & "volumes=True" & vbCrLf &
                          "value=select data, produto, regiao, vendedor, quantidade, valor from vendas" & vbCrLf)
        pastaprojeto = pasta
        projeto = "demo"
        Module1.pasta = "demo"
        modo = "desenv"
        sPath = pconfig()
        sPath1 = pasta & "\Configs\config1.ini"
        conexaou = INIRead(sPath1, "section", "conexaou", "")
        INIWrite(sPath, "topmost", "esconder", "true") ' carrega_sql shows the window only without this
        Module1.tabp = Nothing
    End Sub

    ''' <summary>The main window with the first tab loaded (carrega_tabpages, then carrega_sql as Form1_shown does).</summary>
    Public Function Abre() As form1
        Dim f As form1 = Global.QuaviNoCubo.My.MyProject.Forms.form1
        f.caminhocubo = pasta & "\BI"
        f.carrega_tabpages()
        f.emcarga = False ' as Form1_shown does after it
        Module1.tabp = f.TabControl1.TabPages(0)
        f.carrega_sql()
        Return f
    End Function

    ''' <summary>A local SMTP server (aiosmtpd) writing to the maildir caixa, set as the project's mail server.</summary>
    Public Shared Function ServidorDeEmail(caixa As String) As Diagnostics.Process
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        INIWrite(sPath, "demo", "origem", "bi@example.org")
        INIWrite(sPath, "demo", "servidor", "127.0.0.1", True)
        INIWrite(sPath, "demo", "porta", CStr(porta), True)
        Dim smtp = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & porta & " -c aiosmtpd.handlers.Mailbox """ & caixa & """") With {.UseShellExecute = False})
        Threading.Thread.Sleep(1500)
        Return smtp
    End Function

    ''' <summary>The colours in the cube tile's area of an image of the tab (layout.ini: left 10, top 10, 600 x 400).</summary>
    Public Shared Function CoresDoCubo(b As System.Drawing.Bitmap) As Integer
        Return (From x In Enumerable.Range(10, 600) From y In Enumerable.Range(10, 400) Select b.GetPixel(x, y)).Distinct().Count()
    End Function

    ''' <summary>The cube viewer the tile put on the first tab.</summary>
    Public Shared Function Cubo(f As form1) As Form_ccubex
        Return CType(Module1.tabp.Controls("form_ccubex"), Form_ccubex)
    End Function

    ''' <summary>The modal windows Responde answered (caption: texts of their controls).</summary>
    Public Shared ReadOnly Dialogos As New List(Of String)

    ''' <summary>
    ''' Answers each modal dialog (MsgBox, InputBox) that the job opens; a file dialog gets the
    ''' file name typed in and its Save/Open button pressed, as a user does. usuario, when given,
    ''' sees each dialog first and does the user's part there (True: that dialog is not answered).
    ''' </summary>
    Public Shared Sub Responde(result As DialogResult, job As Action, Optional arquivo As String = Nothing, Optional usuario As Func(Of Form, Boolean) = Nothing)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Modal Then Continue For
                                   Dim todos = Controles(f)
                                   Dim nome = todos.OfType(Of ComboBox)().FirstOrDefault(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown)
                                   Dim botao = todos.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Open")
                                   ' Mono's message box draws its text: it is read from the form's field
                                   Dim texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)
                                   Dialogos.Add(f.Text & ": " & CStr(texto) & " " & String.Join(" | ", todos.Select(Function(c) c.Text)))
                                   If Environment.GetEnvironmentVariable("DIALOGS") IsNot Nothing Then Console.WriteLine("DIALOG " & Dialogos.Last())
                                   If usuario IsNot Nothing AndAlso usuario(f) Then Continue For
                                   If arquivo IsNot Nothing AndAlso nome IsNot Nothing AndAlso botao IsNot Nothing Then
                                       nome.Text = arquivo
                                       botao.PerformClick()
                                   Else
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
    End Sub

    Private Shared Function Controles(c As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each filho As Control In c.Controls
            lista.Add(filho)
            lista.AddRange(Controles(filho))
        Next
        Return lista
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Global.QuaviNoCubo.My.MyProject.Forms.form1 IsNot Nothing Then Global.QuaviNoCubo.My.MyProject.Forms.form1.Dispose()
        Global.QuaviNoCubo.My.MyProject.Forms.form1 = Nothing
        ' The other windows the job opened go too: left to the domain's unload, Mono finalizes a window
        ' with an owner after its controls' fonts and the runner dies before its summary
        For Each campo In Global.QuaviNoCubo.My.MyProject.Forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If GetType(Form).IsAssignableFrom(campo.FieldType) Then CType(campo.GetValue(Global.QuaviNoCubo.My.MyProject.Forms), Form)?.Dispose()
        Next
        Try
            Directory.Delete(pasta, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
