Imports System.Drawing

''' <summary>A tab's background image (`tabpagesN_fundo` of the project's config) on a copy of the demo project.</summary>
Public Class TabBackgroundTests
    Implements IDisposable

    ''' <summary>
    ''' Checks that the tab-background transparency menu item opens form_transparencia once the
    ''' first tab has a background image in the project's config. Each test works on its own temp
    ''' copy of Configs, and the constructor points the module globals at it.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavino_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim saida = Path.GetDirectoryName(New Uri(GetType(TabBackgroundTests).Assembly.CodeBase).LocalPath)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, "Configs"), Path.Combine(pasta, "Configs"))
        pastaprojeto = pasta
        projeto = "demo"
        modo = "desenv"
        sPath = pconfig()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The default form1 is shared across tests, so it is disposed and cleared to make the next
        ' access build a new one.
        Global.QuaviNo.My.MyProject.Forms.form1.Dispose()
        Global.QuaviNo.My.MyProject.Forms.form1 = Nothing
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub TransparenciaFundo_OpensTheDialogForATabWithABackgroundImage()
        Dim fundo = Path.Combine(pasta, "fundo.png")
        ' The image's content does not matter, only that a real file exists at the path written to
        ' the INI.
        Using b As New Bitmap(40, 30)
            b.Save(fundo)
        End Using
        INIWrite(sPath, "demo", "tabpages1_fundo", fundo)
        Dim f = Global.QuaviNo.My.MyProject.Forms.form1
        f.carrega_tabpages()
        Module1.tabp = f.TabControl1.TabPages(0) ' the tab selected, as SelectedPageChanged sets it
        Dim d = Global.QuaviNo.My.MyProject.Forms.form_transparencia
        Dim aberto = False
        ' Closing the dialog on Shown keeps the test from waiting on it, and the flag records that
        ' it opened.
        AddHandler d.Shown, Sub()
                                aberto = True
                                d.Close()
                            End Sub
        f.TransparênciaFundoToolStripMenuItem.PerformClick()
        Assert.True(aberto)
    End Sub
End Class
