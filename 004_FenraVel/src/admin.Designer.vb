Partial Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'NOTA: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(admin))
        Me.AccordionControl1 = New DevExpress.XtraBars.Navigation.AccordionControl()
        Me.msair = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement28 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mprojetos = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement29 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement30 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfavoritos = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.musuarios = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.IA = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mdesenvolvimento = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mconfiguracoes = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mconexoes = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfontededados = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement22 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.visualizarcomomodcliente = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.editarabas = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mverificarversao = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement11 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement12 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement13 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement14 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mlog = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement16 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement17 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement10 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mabrirchamado = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mnews = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfazercópiadoprojeto = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement20 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement21 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.minstalador = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.habilitarscroll = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement9 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement25 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.editarurl = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement37 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfuncionalidades = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.matualizar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.tempoatualizacao = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.rodizioabas = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfiltros = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mexportar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarimagem = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarhtml = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarimprimir = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportaremail = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.emailenviar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.emailconfigurar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarppt = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarpdf = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.pdfaba = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.pdftodas = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.exportarretro = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mrestaurar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement27 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement32 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement33 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement34 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement35 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mzoom = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.minfo = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlSeparator1 = New DevExpress.XtraBars.Navigation.AccordionControlSeparator()
        Me.editardados = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mdashboard = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement2 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement4 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement5 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement6 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement7 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement8 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mcomponente = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement15 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement18 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement19 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement23 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement24 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement26 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mambiente = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.majuda = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.ajudamanual = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.ajudamanualweb = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.ajudasuporteremoto = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.ajudacentrotreinamento = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mfechar = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.mlogado = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.FluentDesignFormControl1 = New DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl()
        Me.FluentFormDefaultManager1 = New DevExpress.XtraBars.FluentDesignSystem.FluentFormDefaultManager(Me.components)
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AccordionControlElement1 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.AccordionControlElement3 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.FluentDesignFormContainer1 = New System.Windows.Forms.Panel()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.AccordionControlElement31 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        Me.AccordionControlElement36 = New DevExpress.XtraBars.Navigation.AccordionControlElement()
        CType(Me.AccordionControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluentDesignFormControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FluentFormDefaultManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AccordionControl1
        '
        Me.AccordionControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.AccordionControl1.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.msair, Me.AccordionControlElement28, Me.mprojetos, Me.mfavoritos, Me.musuarios, Me.IA, Me.mdesenvolvimento, Me.AccordionControlElement37, Me.mfuncionalidades, Me.mcomponente, Me.mambiente, Me.majuda, Me.mfechar, Me.mlogado})
        Me.AccordionControl1.Location = New System.Drawing.Point(0, 39)
        Me.AccordionControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.AccordionControl1.Name = "AccordionControl1"
        Me.AccordionControl1.ScrollBarMode = DevExpress.XtraBars.Navigation.ScrollBarMode.Touch
        Me.AccordionControl1.Size = New System.Drawing.Size(405, 715)
        Me.AccordionControl1.TabIndex = 1
        Me.AccordionControl1.ViewType = DevExpress.XtraBars.Navigation.AccordionControlViewType.HamburgerMenu
        '
        'msair
        '
        Me.msair.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.msair.Appearance.Default.Options.UseFont = True
        Me.msair.ImageOptions.SvgImage = CType(resources.GetObject("msair.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.msair.Name = "msair"
        Me.msair.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.msair.Text = "Sair"
        '
        'AccordionControlElement28
        '
        Me.AccordionControlElement28.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.AccordionControlElement28.Appearance.Default.Options.UseFont = True
        Me.AccordionControlElement28.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement28.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement28.Name = "AccordionControlElement28"
        Me.AccordionControlElement28.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement28.Text = "Logoff"
        '
        'mprojetos
        '
        Me.mprojetos.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mprojetos.Appearance.Default.Options.UseFont = True
        Me.mprojetos.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement29, Me.AccordionControlElement30})
        Me.mprojetos.Expanded = True
        Me.mprojetos.ImageOptions.SvgImage = CType(resources.GetObject("mprojetos.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mprojetos.Name = "mprojetos"
        Me.mprojetos.Text = "Projetos"
        Me.mprojetos.Visible = False
        '
        'AccordionControlElement29
        '
        Me.AccordionControlElement29.ImageOptions.Image = CType(resources.GetObject("AccordionControlElement29.ImageOptions.Image"), System.Drawing.Image)
        Me.AccordionControlElement29.Name = "AccordionControlElement29"
        Me.AccordionControlElement29.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement29.Text = "Novo projeto"
        '
        'AccordionControlElement30
        '
        Me.AccordionControlElement30.ImageOptions.Image = CType(resources.GetObject("AccordionControlElement30.ImageOptions.Image"), System.Drawing.Image)
        Me.AccordionControlElement30.Name = "AccordionControlElement30"
        Me.AccordionControlElement30.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement30.Text = "Pesquisar projeto"
        '
        'mfavoritos
        '
        Me.mfavoritos.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mfavoritos.Appearance.Default.Options.UseFont = True
        Me.mfavoritos.Expanded = True
        Me.mfavoritos.ImageOptions.SvgImage = CType(resources.GetObject("mfavoritos.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mfavoritos.Name = "mfavoritos"
        Me.mfavoritos.Text = "Favoritos"
        Me.mfavoritos.Visible = False
        '
        'musuarios
        '
        Me.musuarios.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.musuarios.Appearance.Default.Options.UseFont = True
        Me.musuarios.ImageOptions.SvgImage = CType(resources.GetObject("musuarios.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.musuarios.Name = "musuarios"
        Me.musuarios.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.musuarios.Text = "Usuários"
        '
        'IA
        '
        Me.IA.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.IA.Appearance.Default.Options.UseFont = True
        Me.IA.ImageOptions.Image = CType(resources.GetObject("IA.ImageOptions.Image"), System.Drawing.Image)
        Me.IA.Name = "IA"
        Me.IA.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.IA.Text = "IA"
        Me.IA.Visible = False
        '
        'mdesenvolvimento
        '
        Me.mdesenvolvimento.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mdesenvolvimento.Appearance.Default.Options.UseFont = True
        Me.mdesenvolvimento.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.mconfiguracoes, Me.mconexoes, Me.mfontededados, Me.AccordionControlElement22, Me.visualizarcomomodcliente, Me.editarabas, Me.mverificarversao, Me.AccordionControlElement11, Me.AccordionControlElement12, Me.AccordionControlElement10, Me.habilitarscroll, Me.AccordionControlElement9, Me.AccordionControlElement25, Me.editarurl})
        Me.mdesenvolvimento.ImageOptions.SvgImage = CType(resources.GetObject("mdesenvolvimento.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mdesenvolvimento.Name = "mdesenvolvimento"
        Me.mdesenvolvimento.Text = "Desenvolvimento"
        Me.mdesenvolvimento.Visible = False
        '
        'mconfiguracoes
        '
        Me.mconfiguracoes.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mconfiguracoes.Appearance.Default.Options.UseFont = True
        Me.mconfiguracoes.ImageOptions.SvgImage = CType(resources.GetObject("mconfiguracoes.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mconfiguracoes.Name = "mconfiguracoes"
        Me.mconfiguracoes.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mconfiguracoes.Text = "Configurações"
        Me.mconfiguracoes.Visible = False
        '
        'mconexoes
        '
        Me.mconexoes.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mconexoes.Appearance.Default.Options.UseFont = True
        Me.mconexoes.ImageOptions.SvgImage = CType(resources.GetObject("mconexoes.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mconexoes.Name = "mconexoes"
        Me.mconexoes.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mconexoes.Text = "Conexões"
        Me.mconexoes.Visible = False
        '
        'mfontededados
        '
        Me.mfontededados.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mfontededados.Appearance.Default.Options.UseFont = True
        Me.mfontededados.ImageOptions.SvgImage = CType(resources.GetObject("mfontededados.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mfontededados.Name = "mfontededados"
        Me.mfontededados.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mfontededados.Text = "Fonte de Dados"
        Me.mfontededados.Visible = False
        '
        'AccordionControlElement22
        '
        Me.AccordionControlElement22.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement22.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement22.Name = "AccordionControlElement22"
        Me.AccordionControlElement22.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement22.Text = "Publicar Web"
        '
        'visualizarcomomodcliente
        '
        Me.visualizarcomomodcliente.ImageOptions.SvgImage = CType(resources.GetObject("visualizarcomomodcliente.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.visualizarcomomodcliente.Name = "visualizarcomomodcliente"
        Me.visualizarcomomodcliente.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.visualizarcomomodcliente.Text = "Modo cliente/desenv"
        '
        'editarabas
        '
        Me.editarabas.ImageOptions.SvgImage = CType(resources.GetObject("editarabas.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.editarabas.Name = "editarabas"
        Me.editarabas.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.editarabas.Text = "Editar abas"
        '
        'mverificarversao
        '
        Me.mverificarversao.ImageOptions.SvgImage = CType(resources.GetObject("mverificarversao.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mverificarversao.Name = "mverificarversao"
        Me.mverificarversao.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mverificarversao.Text = "Verificar versão sistema"
        '
        'AccordionControlElement11
        '
        Me.AccordionControlElement11.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement11.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement11.Name = "AccordionControlElement11"
        Me.AccordionControlElement11.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement11.Text = "Verificar versão projeto"
        Me.AccordionControlElement11.Visible = False
        '
        'AccordionControlElement12
        '
        Me.AccordionControlElement12.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement13, Me.AccordionControlElement14, Me.mlog, Me.AccordionControlElement16, Me.AccordionControlElement17})
        Me.AccordionControlElement12.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement12.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement12.Name = "AccordionControlElement12"
        Me.AccordionControlElement12.Text = "Dados"
        '
        'AccordionControlElement13
        '
        Me.AccordionControlElement13.Name = "AccordionControlElement13"
        Me.AccordionControlElement13.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement13.Text = "Query designer"
        '
        'AccordionControlElement14
        '
        Me.AccordionControlElement14.Name = "AccordionControlElement14"
        Me.AccordionControlElement14.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement14.Text = "Dicionário"
        '
        'mlog
        '
        Me.mlog.Name = "mlog"
        Me.mlog.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mlog.Text = "LOG"
        '
        'AccordionControlElement16
        '
        Me.AccordionControlElement16.Name = "AccordionControlElement16"
        Me.AccordionControlElement16.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement16.Text = "Campos Calculados"
        '
        'AccordionControlElement17
        '
        Me.AccordionControlElement17.Name = "AccordionControlElement17"
        Me.AccordionControlElement17.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement17.Text = "Fórmulas"
        '
        'AccordionControlElement10
        '
        Me.AccordionControlElement10.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.mabrirchamado, Me.mnews, Me.mfazercópiadoprojeto, Me.AccordionControlElement20, Me.AccordionControlElement21, Me.minstalador})
        Me.AccordionControlElement10.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement10.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement10.Name = "AccordionControlElement10"
        Me.AccordionControlElement10.Text = "Suporte e Backup"
        '
        'mabrirchamado
        '
        Me.mabrirchamado.Name = "mabrirchamado"
        Me.mabrirchamado.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mabrirchamado.Text = "Abertura chamados"
        '
        'mnews
        '
        Me.mnews.Name = "mnews"
        Me.mnews.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mnews.Text = "Novidades da Versão"
        '
        'mfazercópiadoprojeto
        '
        Me.mfazercópiadoprojeto.Name = "mfazercópiadoprojeto"
        Me.mfazercópiadoprojeto.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mfazercópiadoprojeto.Text = "Backup/Exportar projeto"
        '
        'AccordionControlElement20
        '
        Me.AccordionControlElement20.Name = "AccordionControlElement20"
        Me.AccordionControlElement20.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement20.Text = "Importar projeto"
        '
        'AccordionControlElement21
        '
        Me.AccordionControlElement21.Name = "AccordionControlElement21"
        Me.AccordionControlElement21.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement21.Text = "Importar projeto Web"
        '
        'minstalador
        '
        Me.minstalador.Name = "minstalador"
        Me.minstalador.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.minstalador.Text = "Gerar Instalador"
        '
        'habilitarscroll
        '
        Me.habilitarscroll.ImageOptions.SvgImage = CType(resources.GetObject("habilitarscroll.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.habilitarscroll.Name = "habilitarscroll"
        Me.habilitarscroll.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.habilitarscroll.Text = "Habilitar Scroll"
        '
        'AccordionControlElement9
        '
        Me.AccordionControlElement9.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement9.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement9.Name = "AccordionControlElement9"
        Me.AccordionControlElement9.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement9.Text = "Alterar condição Wher"
        '
        'AccordionControlElement25
        '
        Me.AccordionControlElement25.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement25.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement25.Name = "AccordionControlElement25"
        Me.AccordionControlElement25.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement25.Text = "Agendador de Tarefas"
        '
        'editarurl
        '
        Me.editarurl.ImageOptions.SvgImage = CType(resources.GetObject("editarurl.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.editarurl.Name = "editarurl"
        Me.editarurl.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.editarurl.Text = "Editar URL"
        Me.editarurl.Visible = False
        '
        'AccordionControlElement37
        '
        Me.AccordionControlElement37.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.AccordionControlElement37.Appearance.Default.Options.UseFont = True
        Me.AccordionControlElement37.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement37.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement37.Name = "AccordionControlElement37"
        Me.AccordionControlElement37.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement37.Text = "Alterar senha"
        '
        'mfuncionalidades
        '
        Me.mfuncionalidades.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mfuncionalidades.Appearance.Default.Options.UseFont = True
        Me.mfuncionalidades.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.matualizar, Me.tempoatualizacao, Me.rodizioabas, Me.mfiltros, Me.mexportar, Me.mrestaurar, Me.AccordionControlElement27, Me.mzoom, Me.minfo, Me.AccordionControlSeparator1, Me.editardados, Me.mdashboard})
        Me.mfuncionalidades.ImageOptions.SvgImage = CType(resources.GetObject("mfuncionalidades.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mfuncionalidades.Name = "mfuncionalidades"
        Me.mfuncionalidades.Text = "Funcionalidades"
        Me.mfuncionalidades.Visible = False
        '
        'matualizar
        '
        Me.matualizar.ImageOptions.SvgImage = CType(resources.GetObject("matualizar.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.matualizar.Name = "matualizar"
        Me.matualizar.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.matualizar.Text = "Atualizar"
        '
        'tempoatualizacao
        '
        Me.tempoatualizacao.ImageOptions.SvgImage = CType(resources.GetObject("tempoatualizacao.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.tempoatualizacao.Name = "tempoatualizacao"
        Me.tempoatualizacao.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.tempoatualizacao.Text = "Tempo de Atualização"
        '
        'rodizioabas
        '
        Me.rodizioabas.ImageOptions.SvgImage = CType(resources.GetObject("rodizioabas.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.rodizioabas.Name = "rodizioabas"
        Me.rodizioabas.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.rodizioabas.Text = "Tempo de Rodizio"
        '
        'mfiltros
        '
        Me.mfiltros.ImageOptions.SvgImage = CType(resources.GetObject("mfiltros.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mfiltros.Name = "mfiltros"
        Me.mfiltros.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mfiltros.Text = "Filtros"
        '
        'mexportar
        '
        Me.mexportar.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.exportarimagem, Me.exportarhtml, Me.exportarimprimir, Me.exportaremail, Me.exportarppt, Me.exportarpdf, Me.exportarretro})
        Me.mexportar.ImageOptions.SvgImage = CType(resources.GetObject("mexportar.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mexportar.Name = "mexportar"
        Me.mexportar.Text = "Exportar"
        '
        'exportarimagem
        '
        Me.exportarimagem.Name = "exportarimagem"
        Me.exportarimagem.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.exportarimagem.Text = "Imagem"
        '
        'exportarhtml
        '
        Me.exportarhtml.Name = "exportarhtml"
        Me.exportarhtml.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.exportarhtml.Text = "Html"
        '
        'exportarimprimir
        '
        Me.exportarimprimir.Name = "exportarimprimir"
        Me.exportarimprimir.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.exportarimprimir.Text = "Imprimir"
        '
        'exportaremail
        '
        Me.exportaremail.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.emailenviar, Me.emailconfigurar})
        Me.exportaremail.Name = "exportaremail"
        Me.exportaremail.Text = "Email"
        '
        'emailenviar
        '
        Me.emailenviar.Name = "emailenviar"
        Me.emailenviar.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.emailenviar.Text = "Enviar"
        '
        'emailconfigurar
        '
        Me.emailconfigurar.Name = "emailconfigurar"
        Me.emailconfigurar.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.emailconfigurar.Text = "Configurar"
        '
        'exportarppt
        '
        Me.exportarppt.Name = "exportarppt"
        Me.exportarppt.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.exportarppt.Text = "PowerPoint"
        '
        'exportarpdf
        '
        Me.exportarpdf.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.pdfaba, Me.pdftodas})
        Me.exportarpdf.Name = "exportarpdf"
        Me.exportarpdf.Text = "PDF"
        '
        'pdfaba
        '
        Me.pdfaba.Name = "pdfaba"
        Me.pdfaba.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.pdfaba.Text = "Aba atual"
        '
        'pdftodas
        '
        Me.pdftodas.Name = "pdftodas"
        Me.pdftodas.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.pdftodas.Text = "Todas abas"
        '
        'exportarretro
        '
        Me.exportarretro.Name = "exportarretro"
        Me.exportarretro.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.exportarretro.Text = "Retro"
        Me.exportarretro.Visible = False
        '
        'mrestaurar
        '
        Me.mrestaurar.ImageOptions.SvgImage = CType(resources.GetObject("mrestaurar.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mrestaurar.Name = "mrestaurar"
        Me.mrestaurar.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mrestaurar.Text = "Restaurar filtros"
        '
        'AccordionControlElement27
        '
        Me.AccordionControlElement27.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement32, Me.AccordionControlElement33, Me.AccordionControlElement34, Me.AccordionControlElement35})
        Me.AccordionControlElement27.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement27.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement27.Name = "AccordionControlElement27"
        Me.AccordionControlElement27.Text = "Idioma"
        '
        'AccordionControlElement32
        '
        Me.AccordionControlElement32.Name = "AccordionControlElement32"
        Me.AccordionControlElement32.Text = "Português"
        '
        'AccordionControlElement33
        '
        Me.AccordionControlElement33.Name = "AccordionControlElement33"
        Me.AccordionControlElement33.Text = "Inglês"
        '
        'AccordionControlElement34
        '
        Me.AccordionControlElement34.Name = "AccordionControlElement34"
        Me.AccordionControlElement34.Text = "Espanhol"
        '
        'AccordionControlElement35
        '
        Me.AccordionControlElement35.Name = "AccordionControlElement35"
        Me.AccordionControlElement35.Text = "Chinês"
        '
        'mzoom
        '
        Me.mzoom.Expanded = True
        Me.mzoom.ImageOptions.SvgImage = CType(resources.GetObject("mzoom.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mzoom.Name = "mzoom"
        Me.mzoom.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mzoom.Text = "Zoom"
        Me.mzoom.Visible = False
        '
        'minfo
        '
        Me.minfo.ImageOptions.SvgImage = CType(resources.GetObject("minfo.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.minfo.Name = "minfo"
        Me.minfo.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.minfo.Text = "Sobre"
        '
        'AccordionControlSeparator1
        '
        Me.AccordionControlSeparator1.Name = "AccordionControlSeparator1"
        '
        'editardados
        '
        Me.editardados.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.editardados.Appearance.Default.Options.UseFont = True
        Me.editardados.ImageOptions.SvgImage = CType(resources.GetObject("editardados.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.editardados.Name = "editardados"
        Me.editardados.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.editardados.Text = "Editar Dados"
        Me.editardados.Visible = False
        '
        'mdashboard
        '
        Me.mdashboard.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement2, Me.AccordionControlElement4, Me.AccordionControlElement5, Me.AccordionControlElement6})
        Me.mdashboard.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.mdashboard.ImageOptions.SvgImage = CType(resources.GetObject("mdashboard.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mdashboard.Name = "mdashboard"
        Me.mdashboard.Text = "Opções Dashboard"
        '
        'AccordionControlElement2
        '
        Me.AccordionControlElement2.Name = "AccordionControlElement2"
        Me.AccordionControlElement2.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement2.Text = "Estilo"
        '
        'AccordionControlElement4
        '
        Me.AccordionControlElement4.Name = "AccordionControlElement4"
        Me.AccordionControlElement4.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement4.Text = "Séries/Cores Gráfico"
        '
        'AccordionControlElement5
        '
        Me.AccordionControlElement5.Name = "AccordionControlElement5"
        Me.AccordionControlElement5.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement5.Text = "Comentários"
        '
        'AccordionControlElement6
        '
        Me.AccordionControlElement6.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement7, Me.AccordionControlElement8})
        Me.AccordionControlElement6.Expanded = True
        Me.AccordionControlElement6.Name = "AccordionControlElement6"
        Me.AccordionControlElement6.Text = "Fontes label gráfico"
        '
        'AccordionControlElement7
        '
        Me.AccordionControlElement7.Name = "AccordionControlElement7"
        Me.AccordionControlElement7.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement7.Text = "Criar"
        '
        'AccordionControlElement8
        '
        Me.AccordionControlElement8.Name = "AccordionControlElement8"
        Me.AccordionControlElement8.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement8.Text = "Limpar"
        '
        'mcomponente
        '
        Me.mcomponente.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mcomponente.Appearance.Default.Options.UseFont = True
        Me.mcomponente.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.AccordionControlElement15, Me.AccordionControlElement18, Me.AccordionControlElement19, Me.AccordionControlElement23, Me.AccordionControlElement24, Me.AccordionControlElement26})
        Me.mcomponente.ImageOptions.SvgImage = CType(resources.GetObject("mcomponente.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mcomponente.Name = "mcomponente"
        Me.mcomponente.Text = "Criar componente"
        Me.mcomponente.Visible = False
        '
        'AccordionControlElement15
        '
        Me.AccordionControlElement15.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement15.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement15.Name = "AccordionControlElement15"
        Me.AccordionControlElement15.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement15.Text = "Dashboard"
        '
        'AccordionControlElement18
        '
        Me.AccordionControlElement18.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement18.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement18.Name = "AccordionControlElement18"
        Me.AccordionControlElement18.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement18.Text = "BI"
        '
        'AccordionControlElement19
        '
        Me.AccordionControlElement19.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.AccordionControlElement19.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement19.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement19.Name = "AccordionControlElement19"
        Me.AccordionControlElement19.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement19.Text = "Relatório"
        '
        'AccordionControlElement23
        '
        Me.AccordionControlElement23.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.AccordionControlElement23.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement23.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement23.Name = "AccordionControlElement23"
        Me.AccordionControlElement23.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement23.Text = "Mapa"
        '
        'AccordionControlElement24
        '
        Me.AccordionControlElement24.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.AccordionControlElement24.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement24.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement24.Name = "AccordionControlElement24"
        Me.AccordionControlElement24.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement24.Text = "Linha do Tempo"
        '
        'AccordionControlElement26
        '
        Me.AccordionControlElement26.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.AccordionControlElement26.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement26.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement26.Name = "AccordionControlElement26"
        Me.AccordionControlElement26.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement26.Text = "Web Browser"
        '
        'mambiente
        '
        Me.mambiente.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mambiente.Appearance.Default.Options.UseFont = True
        Me.mambiente.ImageOptions.SvgImage = CType(resources.GetObject("mambiente.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.mambiente.Name = "mambiente"
        Me.mambiente.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mambiente.Text = "Aparência"
        '
        'majuda
        '
        Me.majuda.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.majuda.Appearance.Default.Options.UseFont = True
        Me.majuda.Elements.AddRange(New DevExpress.XtraBars.Navigation.AccordionControlElement() {Me.ajudamanual, Me.ajudamanualweb, Me.ajudasuporteremoto, Me.ajudacentrotreinamento})
        Me.majuda.ImageOptions.SvgImage = CType(resources.GetObject("majuda.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.majuda.Name = "majuda"
        Me.majuda.Text = "Ajuda"
        Me.majuda.Visible = False
        '
        'ajudamanual
        '
        Me.ajudamanual.HeaderTemplate.AddRange(New DevExpress.XtraBars.Navigation.HeaderElementInfo() {New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Text), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.Image), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.HeaderControl), New DevExpress.XtraBars.Navigation.HeaderElementInfo(DevExpress.XtraBars.Navigation.HeaderElementType.ContextButtons)})
        Me.ajudamanual.ImageOptions.SvgImage = CType(resources.GetObject("ajudamanual.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.ajudamanual.Name = "ajudamanual"
        Me.ajudamanual.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.ajudamanual.Text = "Manual"
        '
        'ajudamanualweb
        '
        Me.ajudamanualweb.ImageOptions.SvgImage = CType(resources.GetObject("ajudamanualweb.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.ajudamanualweb.Name = "ajudamanualweb"
        Me.ajudamanualweb.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.ajudamanualweb.Text = "Manual Web"
        '
        'ajudasuporteremoto
        '
        Me.ajudasuporteremoto.ImageOptions.SvgImage = CType(resources.GetObject("ajudasuporteremoto.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.ajudasuporteremoto.Name = "ajudasuporteremoto"
        Me.ajudasuporteremoto.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.ajudasuporteremoto.Text = "Suporte remoto"
        '
        'ajudacentrotreinamento
        '
        Me.ajudacentrotreinamento.ImageOptions.SvgImage = CType(resources.GetObject("ajudacentrotreinamento.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.ajudacentrotreinamento.Name = "ajudacentrotreinamento"
        Me.ajudacentrotreinamento.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.ajudacentrotreinamento.Text = "Centro de Treinamento"
        '
        'mfechar
        '
        Me.mfechar.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.mfechar.Appearance.Default.Options.UseFont = True
        Me.mfechar.ImageOptions.Image = My.Resources.sair1
        Me.mfechar.Name = "mfechar"
        Me.mfechar.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mfechar.Text = "Fechar projeto"
        Me.mfechar.Visible = False
        '
        'mlogado
        '
        Me.mlogado.Name = "mlogado"
        Me.mlogado.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.mlogado.Text = "Element27"
        '
        'FluentDesignFormControl1
        '
        Me.FluentDesignFormControl1.FluentDesignForm = Me
        Me.FluentDesignFormControl1.Location = New System.Drawing.Point(0, 0)
        Me.FluentDesignFormControl1.Manager = Me.FluentFormDefaultManager1
        Me.FluentDesignFormControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.FluentDesignFormControl1.Name = "FluentDesignFormControl1"
        Me.FluentDesignFormControl1.Size = New System.Drawing.Size(1216, 39)
        Me.FluentDesignFormControl1.TabIndex = 2
        Me.FluentDesignFormControl1.TabStop = False
        '
        'FluentFormDefaultManager1
        '
        Me.FluentFormDefaultManager1.Form = Me
        '
        'timer1
        '
        Me.timer1.Interval = 70
        '
        'AccordionControlElement1
        '
        Me.AccordionControlElement1.ImageOptions.Image = CType(resources.GetObject("AccordionControlElement1.ImageOptions.Image"), System.Drawing.Image)
        Me.AccordionControlElement1.Name = "AccordionControlElement1"
        Me.AccordionControlElement1.Text = "Favoritos"
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(107, 516)
        Me.TextEdit1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextEdit1.MenuManager = Me.FluentFormDefaultManager1
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(117, 22)
        Me.TextEdit1.TabIndex = 2
        '
        'AccordionControlElement3
        '
        Me.AccordionControlElement3.Name = "AccordionControlElement3"
        Me.AccordionControlElement3.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement3.Text = "Fontes label gráfico"
        '
        'FluentDesignFormContainer1
        '
        Me.FluentDesignFormContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FluentDesignFormContainer1.Location = New System.Drawing.Point(405, 39)
        Me.FluentDesignFormContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FluentDesignFormContainer1.Name = "FluentDesignFormContainer1"
        Me.FluentDesignFormContainer1.Size = New System.Drawing.Size(811, 715)
        Me.FluentDesignFormContainer1.TabIndex = 3
        '
        'AccordionControlElement31
        '
        Me.AccordionControlElement31.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.AccordionControlElement31.Appearance.Default.Options.UseFont = True
        Me.AccordionControlElement31.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement31.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement31.Name = "AccordionControlElement31"
        Me.AccordionControlElement31.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement31.Text = "Configurações"
        Me.AccordionControlElement31.Visible = False
        '
        'AccordionControlElement36
        '
        Me.AccordionControlElement36.Appearance.Default.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.AccordionControlElement36.Appearance.Default.Options.UseFont = True
        Me.AccordionControlElement36.ImageOptions.SvgImage = CType(resources.GetObject("AccordionControlElement36.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.AccordionControlElement36.Name = "AccordionControlElement36"
        Me.AccordionControlElement36.Style = DevExpress.XtraBars.Navigation.ElementStyle.Item
        Me.AccordionControlElement36.Text = "Usuários"
        '
        'admin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1216, 754)
        Me.Controls.Add(Me.FluentDesignFormContainer1)
        Me.Controls.Add(Me.AccordionControl1)
        Me.Controls.Add(Me.TextEdit1)
        Me.Controls.Add(Me.FluentDesignFormControl1)
        Me.FluentDesignFormControl = Me.FluentDesignFormControl1
        Me.IconOptions.Icon = CType(resources.GetObject("admin.IconOptions.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "admin"
        Me.NavigationControl = Me.AccordionControl1
        Me.Text = "FenraVel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.AccordionControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluentDesignFormControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FluentFormDefaultManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
