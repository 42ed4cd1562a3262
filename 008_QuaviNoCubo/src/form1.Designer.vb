Partial Class form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form1))
        Me.tutorialm = New DevExpress.XtraBars.BarStaticItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusfiltros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutoriaisGeraisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutoriaisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DicasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsandoOBIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsandoPlanilhasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurandoOProjetoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanilhasComBancoDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanilhaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BIToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteRemotoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarTelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImagemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarEmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarAbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RodizioEmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.DesenvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorDeQuerysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DicionárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FazerCópiaDoProjetoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Projetom = New System.Windows.Forms.ToolStripMenuItem()
        Me.NomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.atu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Propriedadesm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuáriosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltrosAdicionaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenciamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarScrollQdoNecessárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTabelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlternarProjetosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GalleryDropDown16 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown17 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown18 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown19 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown20 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown21 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown22 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.VendasdemoDataSetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl()
        Me.Dashboard = New DevExpress.XtraNavBar.NavBarGroup()
        Me.Grafico = New DevExpress.XtraNavBar.NavBarItem()
        Me.bi = New DevExpress.XtraNavBar.NavBarItem()
        Me.Smilesx = New DevExpress.XtraNavBar.NavBarItem()
        Me.Semaforox = New DevExpress.XtraNavBar.NavBarItem()
        Me.Combo = New DevExpress.XtraNavBar.NavBarItem()
        Me.dropdown = New DevExpress.XtraNavBar.NavBarItem()
        Me.button = New DevExpress.XtraNavBar.NavBarItem()
        Me.imagem = New DevExpress.XtraNavBar.NavBarItem()
        Me.lookup = New DevExpress.XtraNavBar.NavBarItem()
        Me.calendar = New DevExpress.XtraNavBar.NavBarItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MostrarNoTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarAAplicaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsconderAAplicaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarOsGadgetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsconderOsGadgetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FecharAAplicaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeletorDeEstilosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlternarPainéisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryBuilderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarComponenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrillInternoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrilldownComBIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecionarCorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirCorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerNoBIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrillComToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutaProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewImpressãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrillInternoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Retornar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarGridToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarParaÁreaDeTransferênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesmarcarTodosCheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcarTodosCheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarCorDeFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarCorDasLetrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip22 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4p = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarDaMemóriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarCélulasComLinkemAmareloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarCelulaComQUeryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparCelulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InserirLinhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParaBaixoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParaCimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalizarPastaPlanilhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirPlanilhaNaOrigemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2p = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarSemRecarregarDadosDepoisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstiloManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.vmapa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarDaMemóriaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrilldownNoGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrilldownNoBIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtivarTemplateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutarProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4bi = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CenárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RankingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnáliseDeTendênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriarVariávelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Excel972003ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXTColunadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HtmlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiretoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NenhumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbsolutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualScolunaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualSlinhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualSemCampoOriginalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualScolunaSemCampoOriginalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualSlinhaSemCampoOriginalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentualSTotalGeralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompactaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarFiltrosAplicadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimparTodosFiltrosAplicadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.atualizadoem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormataçãoCondicionalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerNoGráficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarEmTabelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LocalizarCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip5_tabp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetornarTelaNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtivarRéguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoverLinhaGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimeiroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltimoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TutorialxMinutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pmitem = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Save1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorDeQuerysToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip8bi = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarImagemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip7list = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarTelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorDeQuerysToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip8_tab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenomearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorDeFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsticarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlinharAbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsquerdaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DireitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RodapéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransparênciaFundoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SincronizarWEBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisibilidadeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandirGrupoAbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetrairGrupoDeAbasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisibilidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TornarInvisívelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuEditarTodos = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip8bii = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip5_image = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2pg = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarTítuloDaCélulaToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirTileToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip3Text = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavBarItem2 = New DevExpress.XtraNavBar.NavBarItem()
        Me.GalleryDropDown1 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown2 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown3 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown4 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown5 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown6 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown7 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.ReportExplorerDockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.FieldListDockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GalleryDropDown8 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown9 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown10 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown11 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown12 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown13 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown14 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.GalleryDropDown15 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.NoDocumentsView1 = New DevExpress.XtraBars.Docking2010.Views.NoDocuments.NoDocumentsView(Me.components)
        Me.ContextMenuStrip4pan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.pnNavBar = New System.Windows.Forms.Panel()
        Me.lbNavBar = New System.Windows.Forms.Label()
        Me.Context_calendario = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.NavBarItem4 = New DevExpress.XtraNavBar.NavBarItem()
        Me.AbrirLOGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.GalleryDropDown16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendasdemoDataSetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip22.SuspendLayout()
        Me.ContextMenuStrip4p.SuspendLayout()
        Me.ContextMenuStrip2p.SuspendLayout()
        Me.ContextMenuStrip4bi.SuspendLayout()
        Me.ContextMenuStrip5_tabp.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        CType(Me.pmitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip8bi.SuspendLayout()
        Me.ContextMenuStrip7list.SuspendLayout()
        Me.ContextMenuStrip8_tab.SuspendLayout()
        Me.ContextMenuEditarTodos.SuspendLayout()
        Me.ContextMenuStrip8bii.SuspendLayout()
        Me.ContextMenuStrip5_image.SuspendLayout()
        Me.ContextMenuStrip2pg.SuspendLayout()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GalleryDropDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoDocumentsView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip4pan.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.pnNavBar.SuspendLayout()
        Me.Context_calendario.SuspendLayout()
        Me.SuspendLayout()
        '
        'tutorialm
        '
        Me.tutorialm.Caption = "Video tutorial"
        Me.tutorialm.Id = 0
        Me.tutorialm.ImageOptions.Image = CType(resources.GetObject("tutorialm.ImageOptions.Image"), System.Drawing.Image)
        Me.tutorialm.Name = "tutorialm"
        Me.tutorialm.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(963, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(68, 42)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StatusStrip1)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(77, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(883, 47)
        Me.Panel1.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusfiltros})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 45)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(883, 22)
        Me.StatusStrip1.TabIndex = 58
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusfiltros
        '
        Me.statusfiltros.Name = "statusfiltros"
        Me.statusfiltros.Size = New System.Drawing.Size(42, 17)
        Me.statusfiltros.Text = "Filtros:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 7.400001!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.ManualToolStripMenuItem, Me.ExportarTelaToolStripMenuItem, Me.AtualizarEmToolStripMenuItem, Me.ToolStripComboBox1, Me.ToolStripMenuItem21, Me.AbasToolStripMenuItem, Me.DesenvToolStripMenuItem, Me.Projetom})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(883, 45)
        Me.MenuStrip1.TabIndex = 54
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SairToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.SairToolStripMenuItem.Text = "&Sair"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem1, Me.ManualWebToolStripMenuItem, Me.TutoriaisGeraisToolStripMenuItem, Me.SuporteRemotoToolStripMenuItem})
        Me.ManualToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ManualToolStripMenuItem.Image = CType(resources.GetObject("ManualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ManualToolStripMenuItem.Text = "Ajuda"
        '
        'ManualToolStripMenuItem1
        '
        Me.ManualToolStripMenuItem1.Image = CType(resources.GetObject("ManualToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ManualToolStripMenuItem1.Name = "ManualToolStripMenuItem1"
        Me.ManualToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.ManualToolStripMenuItem1.Text = "Manual"
        '
        'ManualWebToolStripMenuItem
        '
        Me.ManualWebToolStripMenuItem.Image = CType(resources.GetObject("ManualWebToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ManualWebToolStripMenuItem.Name = "ManualWebToolStripMenuItem"
        Me.ManualWebToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ManualWebToolStripMenuItem.Text = "Manual Web"
        '
        'TutoriaisGeraisToolStripMenuItem
        '
        Me.TutoriaisGeraisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TutoriaisToolStripMenuItem1, Me.DicasToolStripMenuItem1, Me.XToolStripMenuItem, Me.UsandoOBIToolStripMenuItem, Me.UsandoPlanilhasToolStripMenuItem, Me.ConfigurandoOProjetoToolStripMenuItem, Me.PlanilhasComBancoDeDadosToolStripMenuItem, Me.GraficoToolStripMenuItem1, Me.PlanilhaToolStripMenuItem1, Me.BIToolStripMenuItem1})
        Me.TutoriaisGeraisToolStripMenuItem.Image = CType(resources.GetObject("TutoriaisGeraisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TutoriaisGeraisToolStripMenuItem.Name = "TutoriaisGeraisToolStripMenuItem"
        Me.TutoriaisGeraisToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.TutoriaisGeraisToolStripMenuItem.Text = "Tutoriais Gerais"
        '
        'TutoriaisToolStripMenuItem1
        '
        Me.TutoriaisToolStripMenuItem1.Name = "TutoriaisToolStripMenuItem1"
        Me.TutoriaisToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.TutoriaisToolStripMenuItem1.Text = "Tutoriais"
        '
        'DicasToolStripMenuItem1
        '
        Me.DicasToolStripMenuItem1.Name = "DicasToolStripMenuItem1"
        Me.DicasToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.DicasToolStripMenuItem1.Text = "Dicas"
        '
        'XToolStripMenuItem
        '
        Me.XToolStripMenuItem.Name = "XToolStripMenuItem"
        Me.XToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.XToolStripMenuItem.Text = "Primeiros Passos"
        '
        'UsandoOBIToolStripMenuItem
        '
        Me.UsandoOBIToolStripMenuItem.Name = "UsandoOBIToolStripMenuItem"
        Me.UsandoOBIToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.UsandoOBIToolStripMenuItem.Text = "Usando o BI"
        '
        'UsandoPlanilhasToolStripMenuItem
        '
        Me.UsandoPlanilhasToolStripMenuItem.Name = "UsandoPlanilhasToolStripMenuItem"
        Me.UsandoPlanilhasToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.UsandoPlanilhasToolStripMenuItem.Text = "Usando Planilhas"
        '
        'ConfigurandoOProjetoToolStripMenuItem
        '
        Me.ConfigurandoOProjetoToolStripMenuItem.Name = "ConfigurandoOProjetoToolStripMenuItem"
        Me.ConfigurandoOProjetoToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ConfigurandoOProjetoToolStripMenuItem.Text = "Configurando o Projeto"
        Me.ConfigurandoOProjetoToolStripMenuItem.Visible = False
        '
        'PlanilhasComBancoDeDadosToolStripMenuItem
        '
        Me.PlanilhasComBancoDeDadosToolStripMenuItem.Name = "PlanilhasComBancoDeDadosToolStripMenuItem"
        Me.PlanilhasComBancoDeDadosToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.PlanilhasComBancoDeDadosToolStripMenuItem.Text = "Planilhas com banco de dados"
        '
        'GraficoToolStripMenuItem1
        '
        Me.GraficoToolStripMenuItem1.Name = "GraficoToolStripMenuItem1"
        Me.GraficoToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.GraficoToolStripMenuItem1.Text = "Grafico"
        '
        'PlanilhaToolStripMenuItem1
        '
        Me.PlanilhaToolStripMenuItem1.Name = "PlanilhaToolStripMenuItem1"
        Me.PlanilhaToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.PlanilhaToolStripMenuItem1.Text = "Planilha"
        '
        'BIToolStripMenuItem1
        '
        Me.BIToolStripMenuItem1.Name = "BIToolStripMenuItem1"
        Me.BIToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.BIToolStripMenuItem1.Text = "BI"
        '
        'SuporteRemotoToolStripMenuItem
        '
        Me.SuporteRemotoToolStripMenuItem.Image = CType(resources.GetObject("SuporteRemotoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SuporteRemotoToolStripMenuItem.Name = "SuporteRemotoToolStripMenuItem"
        Me.SuporteRemotoToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SuporteRemotoToolStripMenuItem.Text = "Suporte Remoto"
        '
        'ExportarTelaToolStripMenuItem
        '
        Me.ExportarTelaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImagemToolStripMenuItem, Me.HTMLToolStripMenuItem, Me.ImprimirToolStripMenuItem1, Me.EnviarEmailToolStripMenuItem})
        Me.ExportarTelaToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportarTelaToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ExportarTelaToolStripMenuItem.Image = CType(resources.GetObject("ExportarTelaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportarTelaToolStripMenuItem.Name = "ExportarTelaToolStripMenuItem"
        Me.ExportarTelaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExportarTelaToolStripMenuItem.Size = New System.Drawing.Size(118, 20)
        Me.ExportarTelaToolStripMenuItem.Text = "&Exportar Tela"
        '
        'ImagemToolStripMenuItem
        '
        Me.ImagemToolStripMenuItem.Image = CType(resources.GetObject("ImagemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImagemToolStripMenuItem.Name = "ImagemToolStripMenuItem"
        Me.ImagemToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ImagemToolStripMenuItem.Text = "Imagem"
        '
        'HTMLToolStripMenuItem
        '
        Me.HTMLToolStripMenuItem.Image = CType(resources.GetObject("HTMLToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HTMLToolStripMenuItem.Name = "HTMLToolStripMenuItem"
        Me.HTMLToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.HTMLToolStripMenuItem.Text = "HTML"
        '
        'ImprimirToolStripMenuItem1
        '
        Me.ImprimirToolStripMenuItem1.Image = CType(resources.GetObject("ImprimirToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem1.Name = "ImprimirToolStripMenuItem1"
        Me.ImprimirToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.ImprimirToolStripMenuItem1.Text = "Imprimir"
        '
        'EnviarEmailToolStripMenuItem
        '
        Me.EnviarEmailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarToolStripMenuItem, Me.ConfigurarToolStripMenuItem1})
        Me.EnviarEmailToolStripMenuItem.Image = CType(resources.GetObject("EnviarEmailToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnviarEmailToolStripMenuItem.Name = "EnviarEmailToolStripMenuItem"
        Me.EnviarEmailToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.EnviarEmailToolStripMenuItem.Text = "E-mail"
        '
        'EnviarToolStripMenuItem
        '
        Me.EnviarToolStripMenuItem.Image = CType(resources.GetObject("EnviarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnviarToolStripMenuItem.Name = "EnviarToolStripMenuItem"
        Me.EnviarToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EnviarToolStripMenuItem.Text = "Enviar"
        '
        'ConfigurarToolStripMenuItem1
        '
        Me.ConfigurarToolStripMenuItem1.Image = CType(resources.GetObject("ConfigurarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ConfigurarToolStripMenuItem1.Name = "ConfigurarToolStripMenuItem1"
        Me.ConfigurarToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.ConfigurarToolStripMenuItem1.Text = "Configurar"
        '
        'AtualizarEmToolStripMenuItem
        '
        Me.AtualizarEmToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AtualizarEmToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.AtualizarEmToolStripMenuItem.Image = CType(resources.GetObject("AtualizarEmToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AtualizarEmToolStripMenuItem.Name = "AtualizarEmToolStripMenuItem"
        Me.AtualizarEmToolStripMenuItem.Size = New System.Drawing.Size(124, 20)
        Me.AtualizarEmToolStripMenuItem.Text = "Atualizar: (F5)"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripComboBox1.ForeColor = System.Drawing.Color.DarkRed
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"1 min", "5 min", "10 min", "15 min", "30 min", "Desativar"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(92, 22)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem21.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ToolStripMenuItem21.Image = CType(resources.GetObject("ToolStripMenuItem21.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripMenuItem21.Text = "Filtros"
        '
        'AbasToolStripMenuItem
        '
        Me.AbasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarAbasToolStripMenuItem, Me.RodizioEmToolStripMenuItem})
        Me.AbasToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbasToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.AbasToolStripMenuItem.Image = CType(resources.GetObject("AbasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbasToolStripMenuItem.Name = "AbasToolStripMenuItem"
        Me.AbasToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.AbasToolStripMenuItem.Text = "Abas"
        '
        'EditarAbasToolStripMenuItem
        '
        Me.EditarAbasToolStripMenuItem.Image = CType(resources.GetObject("EditarAbasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarAbasToolStripMenuItem.Name = "EditarAbasToolStripMenuItem"
        Me.EditarAbasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.EditarAbasToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.EditarAbasToolStripMenuItem.Text = "Editar &abas"
        '
        'RodizioEmToolStripMenuItem
        '
        Me.RodizioEmToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1})
        Me.RodizioEmToolStripMenuItem.Image = CType(resources.GetObject("RodizioEmToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RodizioEmToolStripMenuItem.Name = "RodizioEmToolStripMenuItem"
        Me.RodizioEmToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.RodizioEmToolStripMenuItem.Text = "Rodizio em: (seg)"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        '
        'DesenvToolStripMenuItem
        '
        Me.DesenvToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditorDeQuerysToolStripMenuItem, Me.DicionárioToolStripMenuItem, Me.FazerCópiaDoProjetoToolStripMenuItem, Me.ToolStripMenuItem24, Me.AbrirLOGToolStripMenuItem})
        Me.DesenvToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DesenvToolStripMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.DesenvToolStripMenuItem.Image = CType(resources.GetObject("DesenvToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DesenvToolStripMenuItem.Name = "DesenvToolStripMenuItem"
        Me.DesenvToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DesenvToolStripMenuItem.Size = New System.Drawing.Size(143, 20)
        Me.DesenvToolStripMenuItem.Text = "&Desenvolvimento"
        '
        'EditorDeQuerysToolStripMenuItem
        '
        Me.EditorDeQuerysToolStripMenuItem.Image = CType(resources.GetObject("EditorDeQuerysToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditorDeQuerysToolStripMenuItem.Name = "EditorDeQuerysToolStripMenuItem"
        Me.EditorDeQuerysToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.EditorDeQuerysToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.EditorDeQuerysToolStripMenuItem.Text = "Facilitador de &Querys"
        '
        'DicionárioToolStripMenuItem
        '
        Me.DicionárioToolStripMenuItem.Image = CType(resources.GetObject("DicionárioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DicionárioToolStripMenuItem.Name = "DicionárioToolStripMenuItem"
        Me.DicionárioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.DicionárioToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.DicionárioToolStripMenuItem.Text = "D&icionário"
        '
        'FazerCópiaDoProjetoToolStripMenuItem
        '
        Me.FazerCópiaDoProjetoToolStripMenuItem.Image = CType(resources.GetObject("FazerCópiaDoProjetoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FazerCópiaDoProjetoToolStripMenuItem.Name = "FazerCópiaDoProjetoToolStripMenuItem"
        Me.FazerCópiaDoProjetoToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.FazerCópiaDoProjetoToolStripMenuItem.Text = "Fazer cópia/exportar projeto"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = CType(resources.GetObject("ToolStripMenuItem24.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem24.Text = "Abrir LOG"
        '
        'Projetom
        '
        Me.Projetom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NomeToolStripMenuItem, Me.atu, Me.Propriedadesm, Me.MostrarScrollQdoNecessárioToolStripMenuItem, Me.EditarTabelaToolStripMenuItem, Me.AlternarProjetosToolStripMenuItem})
        Me.Projetom.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Projetom.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Projetom.Image = CType(resources.GetObject("Projetom.Image"), System.Drawing.Image)
        Me.Projetom.Name = "Projetom"
        Me.Projetom.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.Projetom.Size = New System.Drawing.Size(81, 20)
        Me.Projetom.Text = "&Projeto"
        '
        'NomeToolStripMenuItem
        '
        Me.NomeToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NomeToolStripMenuItem.Name = "NomeToolStripMenuItem"
        Me.NomeToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.NomeToolStripMenuItem.Text = "Nome"
        '
        'atu
        '
        Me.atu.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.atu.ForeColor = System.Drawing.Color.Red
        Me.atu.Name = "atu"
        Me.atu.Size = New System.Drawing.Size(181, 22)
        '
        'Propriedadesm
        '
        Me.Propriedadesm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurarToolStripMenuItem, Me.UsuáriosToolStripMenuItem1, Me.FiltrosAdicionaisToolStripMenuItem, Me.LicenciamentoToolStripMenuItem})
        Me.Propriedadesm.Image = CType(resources.GetObject("Propriedadesm.Image"), System.Drawing.Image)
        Me.Propriedadesm.Name = "Propriedadesm"
        Me.Propriedadesm.Size = New System.Drawing.Size(181, 22)
        Me.Propriedadesm.Text = "&Opções"
        '
        'ConfigurarToolStripMenuItem
        '
        Me.ConfigurarToolStripMenuItem.Image = CType(resources.GetObject("ConfigurarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfigurarToolStripMenuItem.Name = "ConfigurarToolStripMenuItem"
        Me.ConfigurarToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ConfigurarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConfigurarToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ConfigurarToolStripMenuItem.Text = "Configurar"
        '
        'UsuáriosToolStripMenuItem1
        '
        Me.UsuáriosToolStripMenuItem1.Image = CType(resources.GetObject("UsuáriosToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.UsuáriosToolStripMenuItem1.Name = "UsuáriosToolStripMenuItem1"
        Me.UsuáriosToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UsuáriosToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.UsuáriosToolStripMenuItem1.Text = "&Usuários"
        '
        'FiltrosAdicionaisToolStripMenuItem
        '
        Me.FiltrosAdicionaisToolStripMenuItem.Image = CType(resources.GetObject("FiltrosAdicionaisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FiltrosAdicionaisToolStripMenuItem.Name = "FiltrosAdicionaisToolStripMenuItem"
        Me.FiltrosAdicionaisToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.FiltrosAdicionaisToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.FiltrosAdicionaisToolStripMenuItem.Text = "&Filtros adicionais"
        '
        'LicenciamentoToolStripMenuItem
        '
        Me.LicenciamentoToolStripMenuItem.Image = CType(resources.GetObject("LicenciamentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LicenciamentoToolStripMenuItem.Name = "LicenciamentoToolStripMenuItem"
        Me.LicenciamentoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LicenciamentoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.LicenciamentoToolStripMenuItem.Text = "&Licenciamento"
        '
        'MostrarScrollQdoNecessárioToolStripMenuItem
        '
        Me.MostrarScrollQdoNecessárioToolStripMenuItem.CheckOnClick = True
        Me.MostrarScrollQdoNecessárioToolStripMenuItem.Image = CType(resources.GetObject("MostrarScrollQdoNecessárioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MostrarScrollQdoNecessárioToolStripMenuItem.Name = "MostrarScrollQdoNecessárioToolStripMenuItem"
        Me.MostrarScrollQdoNecessárioToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.MostrarScrollQdoNecessárioToolStripMenuItem.Text = "Habilitar Scroll"
        '
        'EditarTabelaToolStripMenuItem
        '
        Me.EditarTabelaToolStripMenuItem.Image = CType(resources.GetObject("EditarTabelaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditarTabelaToolStripMenuItem.Name = "EditarTabelaToolStripMenuItem"
        Me.EditarTabelaToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.EditarTabelaToolStripMenuItem.Text = "Editar Dados"
        Me.EditarTabelaToolStripMenuItem.Visible = False
        '
        'AlternarProjetosToolStripMenuItem
        '
        Me.AlternarProjetosToolStripMenuItem.Image = CType(resources.GetObject("AlternarProjetosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlternarProjetosToolStripMenuItem.Name = "AlternarProjetosToolStripMenuItem"
        Me.AlternarProjetosToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AlternarProjetosToolStripMenuItem.Text = "Alternar Projetos"
        '
        'GalleryDropDown16
        '
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 4

        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
