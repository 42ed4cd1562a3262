Imports FenraVel

' FenraVel.exe's IA (the data of the tab for the assistant) and Exportar > PowerPoint on the demo
' project the menu opened (BiComponentTests puts the demo tab's files back), and the alert
' recipients of the project settings (ProjectJobsTests' SMTP server).
Partial Public Class BiComponentTests

    ''' <summary>
    ''' IA with fresh data: the rows the tab's BI shows (its query on the project's MariaDB) go to
    ''' temp\admin_demo_Tabpage1_.xlsx, and the question runs on to the upload to the OpenAI API,
    ''' which cannot be reached here: form_ia shows its own error for a failed call.
    ''' </summary>
    <Fact>
    Public Sub IA_WritesTheDataOfTheTab_AndRunsToTheRequest()
        ' A BI of the tab as Form_bi saves it: its query in bi_1.memo.
        INI.INIWrite(layout, "bi_1", "value", "bi_1_memo", False)
        Dim memo As String = Path.Combine(Path.GetDirectoryName(layout), "bi_1.memo")
        File.WriteAllText(memo, "select produto, valor from vendas" & vbCrLf)
        Dim dados As String = Path.Combine(pasta, "temp", "admin_demo_Tabpage1_.xlsx")
        File.Delete(dados)
        INI.INIWrite(Module1.sPath, "demo", "gptkey", Module1.cifrar("sk-teste"), False)
        Dim a As admin = AbreDemo()
        Dim resposta As String = Nothing
        Try
            Answer(DialogResult.Yes, Sub() Aciona(a, "IA_Click"),
                   Sub(dlg)
                       Dim ia = TryCast(dlg, form_ia)
                       If ia Is Nothing OrElse resposta IsNot Nothing Then Exit Sub
                       ia.TextBox1.Text = "Qual produto vendeu mais?"
                       ia.EnviarPerguntaToolStripMenuItem.PerformClick()
                       resposta = ia.TextBox1.Text
                   End Sub)
            Using livro As New ClosedXML.Excel.XLWorkbook(dados)
                Dim folha = livro.Worksheet("bi_1")
                Assert.Equal("produto", folha.Cell(1, 1).GetString())
                Assert.Equal("Notebook", folha.Cell(2, 1).GetString())
                Assert.Equal(7200.0, folha.Cell(2, 2).GetDouble())
            End Using
            Assert.StartsWith("IA: Erro ao executar: ", resposta)
        Finally
            File.Delete(dados)
        End Try
    End Sub

    ''' <summary>
    ''' Exportar > PowerPoint: form_power's Load stops at the licence the library refuses; behind it
    ''' the test names the file and two rows of the tab (slides 1 and 2) and exports: the .pptx holds
    ''' the two slides, each with the tab's picture, at the page size given.
    ''' </summary>
    <Fact>
    Public Sub PowerPoint_WritesTheSlidesWithTheTabPictures()
        Dim saida As String = Path.Combine(Path.GetTempPath(), "demo_" & Guid.NewGuid().ToString("N") & ".pptx")
        Dim a As admin = AbreDemo()
        Dim feito As Boolean = False
        Dim shown As List(Of String)
        Try
            shown = Answer(DialogResult.OK, Sub() Aciona(a, "ajudappt_Click"),
                           Function(dlg)
                               Dim f = TryCast(dlg, form_power)
                               If f Is Nothing Then Return False
                               If Not feito Then
                                   feito = True
                                   f.BeginInvoke(Sub()
                                                     f.Label2.Text = saida
                                                     f.TextBox2.Text = "720"
                                                     f.TextBox3.Text = "405"
                                                     f.carrega_grid()
                                                     f.GridView1.Rows.Add("Tabpage1", "Aba 1", "", "", 1, "0", "0", "", "")
                                                     f.GridView1.Rows.Add("Tabpage1", "Aba 1", "", "", 2, "36", "36", "320", "180")
                                                     f.GridView1.Rows(0).Selected = True
                                                     f.GridView1.Rows(1).Selected = True
                                                     f.Button1.PerformClick()
                                                     If f.Visible Then f.DialogResult = DialogResult.Cancel
                                                 End Sub)
                               End If
                               Return True
                           End Function)
        Finally
            File.Delete(Path.Combine(pasta, "ppoint_demo.ini"))
        End Try
        Assert.Contains(shown, Function(x) x.Contains("licence refused"))
        Assert.Contains(shown, Function(x) x.Contains("Exportado com sucesso!"))
        Using p = DocumentFormat.OpenXml.Packaging.PresentationDocument.Open(saida, False)
            Dim pres = p.PresentationPart.Presentation
            Assert.Equal(2, pres.SlideIdList.Count())
            Assert.Equal({1, 1}, pres.SlideIdList.Elements(Of DocumentFormat.OpenXml.Presentation.SlideId)().Select(Function(s) CType(p.PresentationPart.GetPartById(s.RelationshipId), DocumentFormat.OpenXml.Packaging.SlidePart).Slide.Descendants(Of DocumentFormat.OpenXml.Presentation.Picture)().Count()))
            Assert.Equal(720 * 12700, pres.SlideSize.Cx.Value)
        End Using
        File.Delete(saida)
    End Sub

    ''' <summary>
    ''' Exportar > PowerPoint: a row whose group cell lists two groups (as the export splits it, by
    ''' commas) is saved and read back when the form loads the grid again, each value in its column.
    ''' </summary>
    <Fact>
    Public Sub PowerPoint_RowWithSeveralGroups_IsReadBackAsSaved()
        Dim a As admin = AbreDemo()
        Dim feito As Boolean = False
        Dim lida As String() = Nothing
        Try
            Answer(DialogResult.OK, Sub() Aciona(a, "ajudappt_Click"),
                   Function(dlg)
                       Dim f = TryCast(dlg, form_power)
                       If f Is Nothing Then Return False
                       If Not feito Then
                           feito = True
                           f.BeginInvoke(Sub()
                                             f.carrega_grid()
                                             f.GridView1.Rows.Add("Tabpage1", "Aba 1", "", "diretoria,vendas", 2, "36", "36", "320", "180")
                                             f.SalvarToolStripMenuItem.PerformClick()
                                             f.carrega_grid()
                                             lida = f.GridView1.Rows(0).Cells.Cast(Of DataGridViewCell)().Skip(3).Select(Function(c) CStr(c.Value)).ToArray()
                                             f.DialogResult = DialogResult.Cancel
                                         End Sub)
                       End If
                       Return True
                   End Function)
        Finally
            File.Delete(Path.Combine(pasta, "ppoint_demo.ini"))
        End Try
        Assert.Equal({"diretoria,vendas", "2", "36", "36", "320", "180"}, lida)
    End Sub

    ''' <summary>
    ''' Exportar > PowerPoint with no output chosen yet (the project's saved rows in ppoint_demo.ini):
    ''' picking the output with "(selecionar novo)" loads the grid, and Exportar writes its row's slide.
    ''' </summary>
    <Fact>
    Public Sub PowerPoint_FirstOutputPicked_LoadsTheGridAndExports()
        Dim saida As String = Path.Combine(Path.GetTempPath(), "demo_" & Guid.NewGuid().ToString("N") & ".pptx")
        Dim linhas As String = Path.Combine(pasta, "ppoint_demo.ini")
        File.WriteAllText(linhas, "Tabpage1,,,1,0,0,," & vbCrLf)
        Dim a As admin = AbreDemo()
        Dim feito As Boolean = False
        Dim shown As List(Of String)
        Try
            shown = Answer(DialogResult.OK, Sub() Aciona(a, "ajudappt_Click"),
                           Function(dlg)
                               Dim f = TryCast(dlg, form_power)
                               If f Is Nothing Then
                                   ' The file dialog: the output's name typed, then Save.
                                   Dim nome = dlg.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                   If nome Is Nothing Then Return False
                                   nome.Text = saida
                                   dlg.Controls.OfType(Of Button)().First(Function(c) c.Text = "Save").PerformClick()
                                   Return True
                               End If
                               If Not feito Then
                                   feito = True
                                   f.BeginInvoke(Sub()
                                                     f.GetType().GetMethod("LinkLabel1_LinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
                                                     For Each r As DataGridViewRow In f.GridView1.Rows
                                                         r.Selected = Not r.IsNewRow
                                                     Next
                                                     f.Button1.PerformClick()
                                                     If f.Visible Then f.DialogResult = DialogResult.Cancel
                                                 End Sub)
                               End If
                               Return True
                           End Function)
        Finally
            File.Delete(linhas)
        End Try
        Assert.Contains(shown, Function(x) x.Contains("Exportado com sucesso!"))
        Using p = DocumentFormat.OpenXml.Packaging.PresentationDocument.Open(saida, False)
            Assert.Equal(1, p.PresentationPart.SlideParts.Single().Slide.Descendants(Of DocumentFormat.OpenXml.Presentation.Picture)().Count())
        End Using
        File.Delete(saida)
    End Sub
End Class

Partial Public Class ProjectJobsTests
    ''' <summary>
    ''' Usuários para Email (fcadalerta): two recipients typed into its grid are written by Salvar to
    ''' TXTs\alerta.txt and listed as destinations; Testar email sends to each through a local SMTP server.
    ''' </summary>
    <Fact>
    Public Sub ProjectSettings_AlertRecipients_AreKeptAndGetTheTestMail()
        Dim caixa As String = Path.Combine(temp, "caixa")
        Dim port As Integer = FreePort()
        Servidor("-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox """ & caixa & """", port)
        Dim alerta As String = Path.Combine(pasta, "TXTs", "alerta.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(alerta))
        File.Delete(alerta)
        Try
            Dim shown = Settings(AdminWith("demo"), DialogResult.OK,
                                 Sub(p)
                                     ' Typed as a user does once fcadalerta shows: on the new row the name,
                                     ' Tab, the address; then Salvar.
                                     p.BeginInvoke(Sub()
                                                       Dim a = Application.OpenForms.OfType(Of fcadalerta)().Single()
                                                       Dim g As DataGridView = a.GridView1
                                                       For Each r In {({"ana", "ana@example.org"}), ({"bia", "bia@example.org"})}
                                                           g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(0)
                                                           For c = 0 To 1
                                                               g.CurrentCell = g.Rows(g.CurrentCell.RowIndex).Cells(c)
                                                               g.BeginEdit(True)
                                                               g.EditingControl.Text = r(c)
                                                           Next
                                                           g.EndEdit()
                                                       Next
                                                       a.SalvarToolStripMenuItem.PerformClick()
                                                       a.Close()
                                                   End Sub)
                                     Clica(p.Button4)
                                     p.TextBox6.Text = "bi@example.org"
                                     p.TextBox9.Text = "127.0.0.1"
                                     p.TextBox13.Text = CStr(port)
                                     p.CheckBox33.Checked = True
                                     ' One recipient picked at a time (the list toggles on a click).
                                     For i = 0 To p.textbox7.Items.Count - 1
                                         p.textbox7.ClearSelected()
                                         p.textbox7.SelectedIndex = i
                                         Clica(p.Button3)
                                     Next
                                 End Sub)
            Assert.Equal({"ana;ana@example.org", "bia;bia@example.org"}, File.ReadAllLines(alerta))
            Assert.Equal(2, shown.Where(Function(x) x.Contains("Teste realizado com sucesso.")).Count())
            Dim mails = Directory.GetFiles(Path.Combine(caixa, "new")).Select(Function(f) File.ReadAllText(f)).ToList()
            Assert.Contains(mails, Function(m) m.Contains("ana@example.org"))
            Assert.Contains(mails, Function(m) m.Contains("bia@example.org"))
        Finally
            File.Delete(alerta)
        End Try
    End Sub
End Class
