Imports System.Reflection
Imports System.Windows.Forms

''' <summary>The dashboard in end-user mode: refresh interval and tab rotation typed in the tool strip, screen export.</summary>
Public Class AtualizacaoTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1

    Public Sub New()
        modo = "cliente"
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    ''' <summary>The user leaves the box: its LostFocus event, as the tool strip raises it.</summary>
    Private Shared Sub SaiDe(item As ToolStripControlHost)
        GetType(ToolStripControlHost).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    ''' <summary>Minutes, or hours and minutes ("1:30").</summary>
    <Theory>
    <InlineData("2", 120000)>
    <InlineData("1:30", 5400000)>
    Public Sub Refresh_TypedIntervalIsKeptAndTimed(texto As String, intervalo As Integer)
        f.ToolStripComboBox1.Text = texto
        SaiDe(f.ToolStripComboBox1)
        Assert.Equal(texto, INIRead(sPath, projeto, "rtimer", "", False, False))
        Assert.True(f.Timer1.Enabled)
        Assert.Equal(intervalo, f.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub TabRotation_SecondsAreKeptAndTimed()
        f.ToolStripTextBox1.Text = "30"
        SaiDe(f.ToolStripTextBox1)
        Assert.Equal("30", INIRead(sPath, projeto, "rabas", "", False, False))
        Assert.True(f.Timer2.Enabled)
        Assert.Equal(30000, f.Timer2.Interval)
        ' zero seconds stops the rotation
        f.ToolStripTextBox1.Text = "0"
        SaiDe(f.ToolStripTextBox1)
        Assert.False(f.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub ExportScreen_SavesTheTabAsAJpegImage()
        Dim imagem = Path.Combine(p.pasta, "tela.jpg")
        ' Exportar Tela > Imagem: the file dialog, then "Mensagem exportada em ..., deseja abrir agora?" (No)
        ProjetoDemo.Responde(DialogResult.No, Sub() f.ImagemToolStripMenuItem.PerformClick(), imagem)
        Using b As New System.Drawing.Bitmap(imagem)
            Assert.Equal(System.Drawing.Imaging.ImageFormat.Jpeg.Guid, b.RawFormat.Guid)
            Assert.Equal(Module1.tabp.Width, b.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ExportScreen_ImageGoesToTheFolderTheDialogOpensAt()
        ' the dialog opens at the project's temp: Save with its file name, then "deseja abrir agora?" No
        ProjetoDemo.Responde(DialogResult.No, Sub() f.ImagemToolStripMenuItem.PerformClick(), "MelleTecBI.jpg")
        Assert.True(File.Exists(Path.Combine(p.pasta, "temp", "MelleTecBI.jpg")))
    End Sub

    <Fact>
    Public Sub ExportScreen_ImageShowsTheCubeTile()
        ' the window on the screen as it stands (Form1_shown, the start and licence check, not run)
        GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, True)
        f.Show()
        Dim imagem = Path.Combine(p.pasta, "tela.jpg")
        ProjetoDemo.Responde(DialogResult.No, Sub() f.ImagemToolStripMenuItem.PerformClick(), imagem)
        Using b As New System.Drawing.Bitmap(imagem)
            Dim cores = ProjetoDemo.CoresDoCubo(b)
            Assert.True(cores > 1, cores & " colour(s)")
        End Using
    End Sub

    <Fact>
    Public Sub Email_SendsTheTabImageToTheSmtpServer()
        Dim caixa = Path.Combine(p.pasta, "caixa")
        ' what Form_envia_mail saves for the user
        INIWrite(sPath, "_email", "titulo", "Vendas do dia")
        INIWrite(sPath, "_email", "emails", "ana@example.org")
        INIWrite(sPath, "_email", "abas", "Vendas")
        Using smtp = ProjetoDemo.ServidorDeEmail(caixa)
            ProjetoDemo.Responde(DialogResult.OK, Sub() f.EnviarToolStripMenuItem.PerformClick())
            smtp.Kill()
        End Using
        Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("E-mail(s) enviado(s)!"))
        Dim mail = File.ReadAllText(Directory.GetFiles(Path.Combine(caixa, "new")).Single())
        Assert.Contains("Subject: Vendas do dia", mail)
        Assert.Contains("MelleTecBI.jpg", mail)
    End Sub
End Class
