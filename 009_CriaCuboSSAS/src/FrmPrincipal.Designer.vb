<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrincipal))
        Me.gbxParametrosOLAP = New System.Windows.Forms.GroupBox()
        Me.btnTestaConexaoOLAP = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.txbVisaoFonteDadosOLAP = New System.Windows.Forms.TextBox()
        Me.lblVisaoFonteDadosOLAP = New System.Windows.Forms.Label()
        Me.txbFonteDadosOLAP = New System.Windows.Forms.TextBox()
        Me.lblFonteDadosOLAP = New System.Windows.Forms.Label()
        Me.lblCuboOLAP = New System.Windows.Forms.Label()
        Me.txbCuboOLAP = New System.Windows.Forms.TextBox()
        Me.txbBancoDadosOLAP = New System.Windows.Forms.TextBox()
        Me.lblBancoDadosOLAP = New System.Windows.Forms.Label()
        Me.lblProviderOLAP = New System.Windows.Forms.Label()
        Me.txbProviderOLAP = New System.Windows.Forms.TextBox()
        Me.txbServidorOLAP = New System.Windows.Forms.TextBox()
        Me.lblServidorOLAP = New System.Windows.Forms.Label()
        Me.btnCriaBD = New System.Windows.Forms.Button()
        Me.btnCriaFonteDados = New System.Windows.Forms.Button()
        Me.btnCriaCubo = New System.Windows.Forms.Button()
        Me.btnConecta = New System.Windows.Forms.Button()
        Me.gbxParametrosOLTP = New System.Windows.Forms.GroupBox()
        Me.btnTestaConexaoOLTP = New System.Windows.Forms.Button()
        Me.txbTabelaFatos = New System.Windows.Forms.TextBox()
        Me.lblTabelaFatos = New System.Windows.Forms.Label()
        Me.lblProviderOLTP = New System.Windows.Forms.Label()
        Me.txbProviderOLTP = New System.Windows.Forms.TextBox()
        Me.txbBancoDadosOLTP = New System.Windows.Forms.TextBox()
        Me.lblBancoDadosOLTP = New System.Windows.Forms.Label()
        Me.txbServidorOLTP = New System.Windows.Forms.TextBox()
        Me.lblServidorOLTP = New System.Windows.Forms.Label()
        Me.pnlExecuta = New System.Windows.Forms.Panel()
        Me.lbxProgresso = New System.Windows.Forms.ListBox()
        Me.tvBancoDados = New System.Windows.Forms.TreeView()
        Me.gbxArquivo = New System.Windows.Forms.GroupBox()
        Me.btnGeraArquivoCubo = New System.Windows.Forms.Button()
        Me.lblParametrosCubo = New System.Windows.Forms.Label()
        Me.btnArquivo = New System.Windows.Forms.Button()
        Me.txbDiretorioArquivo = New System.Windows.Forms.TextBox()
        Me.lblParametrosArquivo = New System.Windows.Forms.Label()
        Me.pbProgresso = New System.Windows.Forms.ProgressBar()
        Me.btnParametros = New System.Windows.Forms.Button()
        Me.txbDiretorioParametros = New System.Windows.Forms.TextBox()
        Me.btnExecuta = New System.Windows.Forms.Button()
        Me.btnProcessaCubo = New System.Windows.Forms.Button()
        Me.btnInicializa = New System.Windows.Forms.Button()
        Me.btnCriaDimensao = New System.Windows.Forms.Button()
        Me.btnCriaEsquema = New System.Windows.Forms.Button()
        Me.btnCriaVisao = New System.Windows.Forms.Button()
        Me.btnPopulaDimensao = New System.Windows.Forms.Button()
        Me.btnExibe = New System.Windows.Forms.Button()
        Me.btnGeraOffline = New System.Windows.Forms.Button()
        Me.ofdArquivo = New System.Windows.Forms.OpenFileDialog()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxParametrosOLAP.SuspendLayout()
        Me.gbxParametrosOLTP.SuspendLayout()
        Me.pnlExecuta.SuspendLayout()
        Me.gbxArquivo.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxParametrosOLAP
        '
        Me.gbxParametrosOLAP.Controls.Add(Me.btnTestaConexaoOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.btnSair)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbVisaoFonteDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblVisaoFonteDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbFonteDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblFonteDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblCuboOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbCuboOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbBancoDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblBancoDadosOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblProviderOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbProviderOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.txbServidorOLAP)
        Me.gbxParametrosOLAP.Controls.Add(Me.lblServidorOLAP)
        Me.gbxParametrosOLAP.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxParametrosOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxParametrosOLAP.ForeColor = System.Drawing.Color.Navy
        Me.gbxParametrosOLAP.Location = New System.Drawing.Point(0, 0)
        Me.gbxParametrosOLAP.Name = "gbxParametrosOLAP"
        Me.gbxParametrosOLAP.Size = New System.Drawing.Size(829, 41)
        Me.gbxParametrosOLAP.TabIndex = 6
        Me.gbxParametrosOLAP.TabStop = False
        Me.gbxParametrosOLAP.Text = "Parâmetros OLAP"
        Me.gbxParametrosOLAP.Visible = False
        '
        'btnTestaConexaoOLAP
        '
        Me.btnTestaConexaoOLAP.BackColor = System.Drawing.Color.White
        Me.btnTestaConexaoOLAP.BackgroundImage = CType(resources.GetObject("btnTestaConexaoOLAP.BackgroundImage"), System.Drawing.Image)
        Me.btnTestaConexaoOLAP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTestaConexaoOLAP.Location = New System.Drawing.Point(548, 16)
        Me.btnTestaConexaoOLAP.Name = "btnTestaConexaoOLAP"
        Me.btnTestaConexaoOLAP.Size = New System.Drawing.Size(30, 21)
        Me.btnTestaConexaoOLAP.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnTestaConexaoOLAP, "Testa Conexão OLTP")
        Me.btnTestaConexaoOLAP.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.ForeColor = System.Drawing.Color.Red
        Me.btnSair.Location = New System.Drawing.Point(748, 15)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(75, 23)
        Me.btnSair.TabIndex = 12
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'txbVisaoFonteDadosOLAP
        '
        Me.txbVisaoFonteDadosOLAP.Location = New System.Drawing.Point(94, 74)
        Me.txbVisaoFonteDadosOLAP.Name = "txbVisaoFonteDadosOLAP"
        Me.txbVisaoFonteDadosOLAP.Size = New System.Drawing.Size(171, 20)
        Me.txbVisaoFonteDadosOLAP.TabIndex = 11
        Me.txbVisaoFonteDadosOLAP.Text = "DSVFenraVel"
        Me.txbVisaoFonteDadosOLAP.Visible = False
        '
        'lblVisaoFonteDadosOLAP
        '
        Me.lblVisaoFonteDadosOLAP.AutoSize = True
        Me.lblVisaoFonteDadosOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisaoFonteDadosOLAP.Location = New System.Drawing.Point(6, 74)
        Me.lblVisaoFonteDadosOLAP.Name = "lblVisaoFonteDadosOLAP"
        Me.lblVisaoFonteDadosOLAP.Size = New System.Drawing.Size(33, 13)
        Me.lblVisaoFonteDadosOLAP.TabIndex = 10
        Me.lblVisaoFonteDadosOLAP.Text = "Visão"
        Me.lblVisaoFonteDadosOLAP.Visible = False
        '
        'txbFonteDadosOLAP
        '
        Me.txbFonteDadosOLAP.Location = New System.Drawing.Point(357, 46)
        Me.txbFonteDadosOLAP.Name = "txbFonteDadosOLAP"
        Me.txbFonteDadosOLAP.Size = New System.Drawing.Size(171, 20)
        Me.txbFonteDadosOLAP.TabIndex = 9
        Me.txbFonteDadosOLAP.Text = "DSOFenraVel"
        Me.txbFonteDadosOLAP.Visible = False
        '
        'lblFonteDadosOLAP
        '
        Me.lblFonteDadosOLAP.AutoSize = True
        Me.lblFonteDadosOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFonteDadosOLAP.Location = New System.Drawing.Point(269, 46)
        Me.lblFonteDadosOLAP.Name = "lblFonteDadosOLAP"
        Me.lblFonteDadosOLAP.Size = New System.Drawing.Size(83, 13)
        Me.lblFonteDadosOLAP.TabIndex = 8
        Me.lblFonteDadosOLAP.Text = "Fonte de Dados"
        Me.lblFonteDadosOLAP.Visible = False
        '
        'lblCuboOLAP
        '
        Me.lblCuboOLAP.AutoSize = True
        Me.lblCuboOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCuboOLAP.Location = New System.Drawing.Point(275, 77)
        Me.lblCuboOLAP.Name = "lblCuboOLAP"
        Me.lblCuboOLAP.Size = New System.Drawing.Size(32, 13)
        Me.lblCuboOLAP.TabIndex = 7
        Me.lblCuboOLAP.Text = "Cubo"
        Me.lblCuboOLAP.Visible = False
        '
        'txbCuboOLAP
        '
        Me.txbCuboOLAP.Location = New System.Drawing.Point(357, 74)
        Me.txbCuboOLAP.Name = "txbCuboOLAP"
        Me.txbCuboOLAP.Size = New System.Drawing.Size(171, 20)
        Me.txbCuboOLAP.TabIndex = 6
        Me.txbCuboOLAP.Text = "bi_1"
        Me.txbCuboOLAP.Visible = False
        '
        'txbBancoDadosOLAP
        '
        Me.txbBancoDadosOLAP.Location = New System.Drawing.Point(456, 17)
        Me.txbBancoDadosOLAP.Name = "txbBancoDadosOLAP"
        Me.txbBancoDadosOLAP.Size = New System.Drawing.Size(86, 20)
        Me.txbBancoDadosOLAP.TabIndex = 2
        Me.txbBancoDadosOLAP.Text = "BIFenraVel"
        '
        'lblBancoDadosOLAP
        '
        Me.lblBancoDadosOLAP.AutoSize = True
        Me.lblBancoDadosOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancoDadosOLAP.Location = New System.Drawing.Point(372, 20)
        Me.lblBancoDadosOLAP.Name = "lblBancoDadosOLAP"
        Me.lblBancoDadosOLAP.Size = New System.Drawing.Size(87, 13)
        Me.lblBancoDadosOLAP.TabIndex = 4
        Me.lblBancoDadosOLAP.Text = "Banco de Dados"
        '
        'lblProviderOLAP
        '
        Me.lblProviderOLAP.AutoSize = True
        Me.lblProviderOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProviderOLAP.Location = New System.Drawing.Point(210, 20)
        Me.lblProviderOLAP.Name = "lblProviderOLAP"
        Me.lblProviderOLAP.Size = New System.Drawing.Size(46, 13)
        Me.lblProviderOLAP.TabIndex = 3
        Me.lblProviderOLAP.Text = "Provider"
        '
        'txbProviderOLAP
        '
        Me.txbProviderOLAP.Location = New System.Drawing.Point(260, 17)
        Me.txbProviderOLAP.Name = "txbProviderOLAP"
        Me.txbProviderOLAP.Size = New System.Drawing.Size(111, 20)
        Me.txbProviderOLAP.TabIndex = 1
        Me.txbProviderOLAP.Text = "MSOLAP"
        '
        'txbServidorOLAP
        '
        Me.txbServidorOLAP.Location = New System.Drawing.Point(58, 17)
        Me.txbServidorOLAP.Name = "txbServidorOLAP"
        Me.txbServidorOLAP.Size = New System.Drawing.Size(148, 20)
        Me.txbServidorOLAP.TabIndex = 10
        Me.txbServidorOLAP.Text = "dbserver.example\SQL8R2"
        '
        'lblServidorOLAP
        '
        Me.lblServidorOLAP.AutoSize = True
        Me.lblServidorOLAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServidorOLAP.Location = New System.Drawing.Point(6, 20)
        Me.lblServidorOLAP.Name = "lblServidorOLAP"
        Me.lblServidorOLAP.Size = New System.Drawing.Size(46, 13)
        Me.lblServidorOLAP.TabIndex = 0
        Me.lblServidorOLAP.Text = "Servidor"
        '
        'btnCriaBD
        '
        Me.btnCriaBD.Location = New System.Drawing.Point(241, 123)
        Me.btnCriaBD.Name = "btnCriaBD"
        Me.btnCriaBD.Size = New System.Drawing.Size(95, 23)
        Me.btnCriaBD.TabIndex = 11
        Me.btnCriaBD.Text = "Banco de Dados"
        Me.btnCriaBD.UseVisualStyleBackColor = True
        '
        'btnCriaFonteDados
        '
        Me.btnCriaFonteDados.Location = New System.Drawing.Point(362, 123)
        Me.btnCriaFonteDados.Name = "btnCriaFonteDados"
        Me.btnCriaFonteDados.Size = New System.Drawing.Size(99, 23)
        Me.btnCriaFonteDados.TabIndex = 10
        Me.btnCriaFonteDados.Text = "Fonte Dados"
        Me.btnCriaFonteDados.UseVisualStyleBackColor = True
        '
        'btnCriaCubo
        '
        Me.btnCriaCubo.Location = New System.Drawing.Point(362, 165)
        Me.btnCriaCubo.Name = "btnCriaCubo"
        Me.btnCriaCubo.Size = New System.Drawing.Size(94, 23)
        Me.btnCriaCubo.TabIndex = 9
        Me.btnCriaCubo.Text = "Cria Cubo"
        Me.btnCriaCubo.UseVisualStyleBackColor = True
        '
        'btnConecta
        '
        Me.btnConecta.Location = New System.Drawing.Point(133, 122)
        Me.btnConecta.Name = "btnConecta"
        Me.btnConecta.Size = New System.Drawing.Size(98, 23)
        Me.btnConecta.TabIndex = 8
        Me.btnConecta.Text = "Conecta"
        Me.btnConecta.UseVisualStyleBackColor = True
        '
        'gbxParametrosOLTP
        '
        Me.gbxParametrosOLTP.Controls.Add(Me.btnTestaConexaoOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.txbTabelaFatos)
        Me.gbxParametrosOLTP.Controls.Add(Me.lblTabelaFatos)
        Me.gbxParametrosOLTP.Controls.Add(Me.lblProviderOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.txbProviderOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.txbBancoDadosOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.lblBancoDadosOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.txbServidorOLTP)
        Me.gbxParametrosOLTP.Controls.Add(Me.lblServidorOLTP)
        Me.gbxParametrosOLTP.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxParametrosOLTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxParametrosOLTP.Location = New System.Drawing.Point(0, 41)
        Me.gbxParametrosOLTP.Name = "gbxParametrosOLTP"
        Me.gbxParametrosOLTP.Size = New System.Drawing.Size(829, 47)
        Me.gbxParametrosOLTP.TabIndex = 12
        Me.gbxParametrosOLTP.TabStop = False
        Me.gbxParametrosOLTP.Text = "Parâmetros OLTP"
        Me.gbxParametrosOLTP.Visible = False
        '
        'btnTestaConexaoOLTP
        '
        Me.btnTestaConexaoOLTP.BackColor = System.Drawing.Color.White
        Me.btnTestaConexaoOLTP.BackgroundImage = CType(resources.GetObject("btnTestaConexaoOLTP.BackgroundImage"), System.Drawing.Image)
        Me.btnTestaConexaoOLTP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTestaConexaoOLTP.Location = New System.Drawing.Point(748, 17)
        Me.btnTestaConexaoOLTP.Name = "btnTestaConexaoOLTP"
        Me.btnTestaConexaoOLTP.Size = New System.Drawing.Size(30, 21)
        Me.btnTestaConexaoOLTP.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnTestaConexaoOLTP, "Testa Conexão OLTP")
        Me.btnTestaConexaoOLTP.UseVisualStyleBackColor = False
        '
        'txbTabelaFatos
        '
        Me.txbTabelaFatos.Location = New System.Drawing.Point(646, 18)
        Me.txbTabelaFatos.Name = "txbTabelaFatos"
        Me.txbTabelaFatos.Size = New System.Drawing.Size(94, 20)
        Me.txbTabelaFatos.TabIndex = 3
        Me.txbTabelaFatos.Text = "Vendas_Demo"
        '
        'lblTabelaFatos
        '
        Me.lblTabelaFatos.AutoSize = True
        Me.lblTabelaFatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabelaFatos.Location = New System.Drawing.Point(556, 20)
        Me.lblTabelaFatos.Name = "lblTabelaFatos"
        Me.lblTabelaFatos.Size = New System.Drawing.Size(84, 13)
        Me.lblTabelaFatos.TabIndex = 18
        Me.lblTabelaFatos.Text = "Tabela de Fatos"
        '
        'lblProviderOLTP
        '
        Me.lblProviderOLTP.AutoSize = True
        Me.lblProviderOLTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProviderOLTP.Location = New System.Drawing.Point(208, 20)
        Me.lblProviderOLTP.Name = "lblProviderOLTP"
        Me.lblProviderOLTP.Size = New System.Drawing.Size(46, 13)
        Me.lblProviderOLTP.TabIndex = 17
        Me.lblProviderOLTP.Text = "Provider"
        '
        'txbProviderOLTP
        '
        Me.txbProviderOLTP.Location = New System.Drawing.Point(260, 20)
        Me.txbProviderOLTP.Name = "txbProviderOLTP"
        Me.txbProviderOLTP.Size = New System.Drawing.Size(111, 20)
        Me.txbProviderOLTP.TabIndex = 1
        Me.txbProviderOLTP.Text = "SQLNCLI.1"
        '
        'txbBancoDadosOLTP
        '
        Me.txbBancoDadosOLTP.Location = New System.Drawing.Point(456, 20)
        Me.txbBancoDadosOLTP.Name = "txbBancoDadosOLTP"
        Me.txbBancoDadosOLTP.Size = New System.Drawing.Size(96, 20)
        Me.txbBancoDadosOLTP.TabIndex = 2
        Me.txbBancoDadosOLTP.Text = "Vendas_Demo"
        '
        'lblBancoDadosOLTP
        '
        Me.lblBancoDadosOLTP.AutoSize = True
        Me.lblBancoDadosOLTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancoDadosOLTP.Location = New System.Drawing.Point(372, 20)
        Me.lblBancoDadosOLTP.Name = "lblBancoDadosOLTP"
        Me.lblBancoDadosOLTP.Size = New System.Drawing.Size(87, 13)
        Me.lblBancoDadosOLTP.TabIndex = 14
        Me.lblBancoDadosOLTP.Text = "Banco de Dados"
        '
        'txbServidorOLTP
        '
        Me.txbServidorOLTP.Location = New System.Drawing.Point(58, 20)
        Me.txbServidorOLTP.Name = "txbServidorOLTP"
        Me.txbServidorOLTP.Size = New System.Drawing.Size(148, 20)
        Me.txbServidorOLTP.TabIndex = 0
        Me.txbServidorOLTP.Text = "dbserver.example\MSSQL14"
        '
        'lblServidorOLTP
        '
        Me.lblServidorOLTP.AutoSize = True
        Me.lblServidorOLTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServidorOLTP.Location = New System.Drawing.Point(6, 20)
        Me.lblServidorOLTP.Name = "lblServidorOLTP"
        Me.lblServidorOLTP.Size = New System.Drawing.Size(46, 13)
        Me.lblServidorOLTP.TabIndex = 0
        Me.lblServidorOLTP.Text = "Servidor"
        '
        'pnlExecuta
        '
        Me.pnlExecuta.Controls.Add(Me.lbxProgresso)
        Me.pnlExecuta.Controls.Add(Me.tvBancoDados)
        Me.pnlExecuta.Controls.Add(Me.gbxArquivo)
        Me.pnlExecuta.Controls.Add(Me.btnProcessaCubo)
        Me.pnlExecuta.Controls.Add(Me.btnInicializa)
        Me.pnlExecuta.Controls.Add(Me.btnCriaDimensao)
        Me.pnlExecuta.Controls.Add(Me.btnCriaEsquema)
        Me.pnlExecuta.Controls.Add(Me.btnCriaVisao)
        Me.pnlExecuta.Controls.Add(Me.btnCriaCubo)
        Me.pnlExecuta.Controls.Add(Me.btnCriaBD)
        Me.pnlExecuta.Controls.Add(Me.btnCriaFonteDados)
        Me.pnlExecuta.Controls.Add(Me.btnPopulaDimensao)
        Me.pnlExecuta.Controls.Add(Me.btnExibe)
        Me.pnlExecuta.Controls.Add(Me.btnGeraOffline)
        Me.pnlExecuta.Controls.Add(Me.btnConecta)
        Me.pnlExecuta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlExecuta.Location = New System.Drawing.Point(0, 88)
        Me.pnlExecuta.Name = "pnlExecuta"
        Me.pnlExecuta.Size = New System.Drawing.Size(829, 497)
        Me.pnlExecuta.TabIndex = 13
        '
        'lbxProgresso
        '
        Me.lbxProgresso.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbxProgresso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbxProgresso.FormattingEnabled = True
        Me.lbxProgresso.Location = New System.Drawing.Point(495, 83)
        Me.lbxProgresso.Name = "lbxProgresso"
        Me.lbxProgresso.Size = New System.Drawing.Size(70, 414)
        Me.lbxProgresso.TabIndex = 19
        '
        'tvBancoDados
        '
        Me.tvBancoDados.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tvBancoDados.Dock = System.Windows.Forms.DockStyle.Right
        Me.tvBancoDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvBancoDados.ForeColor = System.Drawing.Color.Navy
        Me.tvBancoDados.Location = New System.Drawing.Point(565, 83)
        Me.tvBancoDados.Name = "tvBancoDados"
        Me.tvBancoDados.Size = New System.Drawing.Size(264, 414)
        Me.tvBancoDados.TabIndex = 21
        '
        'gbxArquivo
        '
        Me.gbxArquivo.Controls.Add(Me.btnGeraArquivoCubo)
        Me.gbxArquivo.Controls.Add(Me.lblParametrosCubo)
        Me.gbxArquivo.Controls.Add(Me.btnArquivo)
        Me.gbxArquivo.Controls.Add(Me.txbDiretorioArquivo)
        Me.gbxArquivo.Controls.Add(Me.lblParametrosArquivo)
        Me.gbxArquivo.Controls.Add(Me.pbProgresso)
        Me.gbxArquivo.Controls.Add(Me.btnParametros)
        Me.gbxArquivo.Controls.Add(Me.txbDiretorioParametros)
        Me.gbxArquivo.Controls.Add(Me.btnExecuta)
        Me.gbxArquivo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxArquivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxArquivo.Location = New System.Drawing.Point(0, 0)
        Me.gbxArquivo.Name = "gbxArquivo"
        Me.gbxArquivo.Size = New System.Drawing.Size(829, 83)
        Me.gbxArquivo.TabIndex = 18
        Me.gbxArquivo.TabStop = False
        Me.gbxArquivo.Text = "Diretórios"
        '
        'btnGeraArquivoCubo
        '
        Me.btnGeraArquivoCubo.Location = New System.Drawing.Point(723, 36)
        Me.btnGeraArquivoCubo.Name = "btnGeraArquivoCubo"
        Me.btnGeraArquivoCubo.Size = New System.Drawing.Size(94, 23)
        Me.btnGeraArquivoCubo.TabIndex = 24
        Me.btnGeraArquivoCubo.Text = "Gerar Cubo"
        Me.btnGeraArquivoCubo.UseVisualStyleBackColor = True
        '
        'lblParametrosCubo
        '
        Me.lblParametrosCubo.AutoSize = True
        Me.lblParametrosCubo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblParametrosCubo.Location = New System.Drawing.Point(60, 42)
        Me.lblParametrosCubo.Name = "lblParametrosCubo"
        Me.lblParametrosCubo.Size = New System.Drawing.Size(83, 13)
        Me.lblParametrosCubo.TabIndex = 22
        Me.lblParametrosCubo.Text = "Arquivo Cubo"
        '
        'btnArquivo
        '
        Me.btnArquivo.Image = CType(resources.GetObject("btnArquivo.Image"), System.Drawing.Image)
        Me.btnArquivo.Location = New System.Drawing.Point(616, 38)
        Me.btnArquivo.Name = "btnArquivo"
        Me.btnArquivo.Size = New System.Drawing.Size(30, 21)
        Me.btnArquivo.TabIndex = 21
        Me.btnArquivo.UseVisualStyleBackColor = True
        '
        'txbDiretorioArquivo
        '
        Me.txbDiretorioArquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDiretorioArquivo.Location = New System.Drawing.Point(144, 39)
        Me.txbDiretorioArquivo.Name = "txbDiretorioArquivo"
        Me.txbDiretorioArquivo.Size = New System.Drawing.Size(467, 20)
        Me.txbDiretorioArquivo.TabIndex = 1
        '
        'lblParametrosArquivo
        '
        Me.lblParametrosArquivo.AutoSize = True
        Me.lblParametrosArquivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblParametrosArquivo.Location = New System.Drawing.Point(60, 16)
        Me.lblParametrosArquivo.Name = "lblParametrosArquivo"
        Me.lblParametrosArquivo.Size = New System.Drawing.Size(70, 13)
        Me.lblParametrosArquivo.TabIndex = 19
        Me.lblParametrosArquivo.Text = "Parâmetros"
        '
        'pbProgresso
        '
        Me.pbProgresso.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbProgresso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pbProgresso.Location = New System.Drawing.Point(3, 62)
        Me.pbProgresso.Name = "pbProgresso"
        Me.pbProgresso.Size = New System.Drawing.Size(823, 18)
        Me.pbProgresso.Step = 1
        Me.pbProgresso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbProgresso.TabIndex = 18
        '
        'btnParametros
        '
        Me.btnParametros.Image = CType(resources.GetObject("btnParametros.Image"), System.Drawing.Image)
        Me.btnParametros.Location = New System.Drawing.Point(616, 12)
        Me.btnParametros.Name = "btnParametros"
        Me.btnParametros.Size = New System.Drawing.Size(30, 21)
        Me.btnParametros.TabIndex = 17
        Me.btnParametros.UseVisualStyleBackColor = True
        '
        'txbDiretorioParametros
        '
        Me.txbDiretorioParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDiretorioParametros.Location = New System.Drawing.Point(144, 13)
        Me.txbDiretorioParametros.Name = "txbDiretorioParametros"
        Me.txbDiretorioParametros.Size = New System.Drawing.Size(467, 20)
        Me.txbDiretorioParametros.TabIndex = 0
        '
        'btnExecuta
        '
        Me.btnExecuta.Location = New System.Drawing.Point(723, 10)
        Me.btnExecuta.Name = "btnExecuta"
        Me.btnExecuta.Size = New System.Drawing.Size(94, 23)
        Me.btnExecuta.TabIndex = 16
        Me.btnExecuta.Text = "Executar"
        Me.ToolTip1.SetToolTip(Me.btnExecuta, "Executa a criação do Cubo")
        Me.btnExecuta.UseVisualStyleBackColor = True
        '
        'btnProcessaCubo
        '
        Me.btnProcessaCubo.Location = New System.Drawing.Point(137, 205)
        Me.btnProcessaCubo.Name = "btnProcessaCubo"
        Me.btnProcessaCubo.Size = New System.Drawing.Size(94, 23)
        Me.btnProcessaCubo.TabIndex = 17
        Me.btnProcessaCubo.Text = "Processa Cubo"
        Me.btnProcessaCubo.UseVisualStyleBackColor = True
        '
        'btnInicializa
        '
        Me.btnInicializa.Location = New System.Drawing.Point(14, 123)
        Me.btnInicializa.Name = "btnInicializa"
        Me.btnInicializa.Size = New System.Drawing.Size(98, 23)
        Me.btnInicializa.TabIndex = 15
        Me.btnInicializa.Text = "Inicializa"
        Me.btnInicializa.UseVisualStyleBackColor = True
        '
        'btnCriaDimensao
        '
        Me.btnCriaDimensao.Location = New System.Drawing.Point(241, 165)
        Me.btnCriaDimensao.Name = "btnCriaDimensao"
        Me.btnCriaDimensao.Size = New System.Drawing.Size(94, 23)
        Me.btnCriaDimensao.TabIndex = 14
        Me.btnCriaDimensao.Text = "Cria Dimensões"
        Me.btnCriaDimensao.UseVisualStyleBackColor = True
        '
        'btnCriaEsquema
        '
        Me.btnCriaEsquema.Location = New System.Drawing.Point(14, 165)
        Me.btnCriaEsquema.Name = "btnCriaEsquema"
        Me.btnCriaEsquema.Size = New System.Drawing.Size(104, 23)
        Me.btnCriaEsquema.TabIndex = 13
        Me.btnCriaEsquema.Text = "Esquema"
        Me.btnCriaEsquema.UseVisualStyleBackColor = True
        '
        'btnCriaVisao
        '
        Me.btnCriaVisao.Location = New System.Drawing.Point(136, 165)
        Me.btnCriaVisao.Name = "btnCriaVisao"
        Me.btnCriaVisao.Size = New System.Drawing.Size(99, 23)
        Me.btnCriaVisao.TabIndex = 12
        Me.btnCriaVisao.Text = "Visão"
        Me.btnCriaVisao.UseVisualStyleBackColor = True
        '
        'btnPopulaDimensao
        '
        Me.btnPopulaDimensao.Location = New System.Drawing.Point(14, 205)
        Me.btnPopulaDimensao.Name = "btnPopulaDimensao"
        Me.btnPopulaDimensao.Size = New System.Drawing.Size(104, 23)
        Me.btnPopulaDimensao.TabIndex = 20
        Me.btnPopulaDimensao.Text = "Popula Dimensões"
        Me.btnPopulaDimensao.UseVisualStyleBackColor = True
        '
        'btnExibe
        '
        Me.btnExibe.Location = New System.Drawing.Point(242, 205)
        Me.btnExibe.Name = "btnExibe"
        Me.btnExibe.Size = New System.Drawing.Size(94, 23)
        Me.btnExibe.TabIndex = 22
        Me.btnExibe.Text = "Exibe"
        Me.btnExibe.UseVisualStyleBackColor = True
        '
        'btnGeraOffline
        '
        Me.btnGeraOffline.Location = New System.Drawing.Point(364, 205)
        Me.btnGeraOffline.Name = "btnGeraOffline"
        Me.btnGeraOffline.Size = New System.Drawing.Size(94, 23)
        Me.btnGeraOffline.TabIndex = 23
        Me.btnGeraOffline.Text = "Gera Arquivo"
        Me.btnGeraOffline.UseVisualStyleBackColor = True
        '
        'ofdArquivo
        '
        Me.ofdArquivo.FileName = "OpenFileDialog1"
        Me.ofdArquivo.Filter = """Ini files (*.ini)|*.txt|All files (*.*)|*.*"""
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FrmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 585)
        Me.Controls.Add(Me.pnlExecuta)
        Me.Controls.Add(Me.gbxParametrosOLTP)
        Me.Controls.Add(Me.gbxParametrosOLAP)
        Me.Name = "FrmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerador de Cubo SSAS"
        Me.gbxParametrosOLAP.ResumeLayout(False)
        Me.gbxParametrosOLAP.PerformLayout()
        Me.gbxParametrosOLTP.ResumeLayout(False)
        Me.gbxParametrosOLTP.PerformLayout()
        Me.pnlExecuta.ResumeLayout(False)
        Me.gbxArquivo.ResumeLayout(False)
        Me.gbxArquivo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gbxParametrosOLAP As System.Windows.Forms.GroupBox
    Private WithEvents txbFonteDadosOLAP As System.Windows.Forms.TextBox
    Private WithEvents lblFonteDadosOLAP As System.Windows.Forms.Label
    Private WithEvents lblCuboOLAP As System.Windows.Forms.Label
    Private WithEvents txbCuboOLAP As System.Windows.Forms.TextBox
    Private WithEvents txbBancoDadosOLAP As System.Windows.Forms.TextBox
    Private WithEvents lblBancoDadosOLAP As System.Windows.Forms.Label
    Private WithEvents lblProviderOLAP As System.Windows.Forms.Label
    Private WithEvents txbProviderOLAP As System.Windows.Forms.TextBox
    Private WithEvents txbServidorOLAP As System.Windows.Forms.TextBox
    Private WithEvents lblServidorOLAP As System.Windows.Forms.Label
    Private WithEvents btnCriaBD As System.Windows.Forms.Button
    Private WithEvents btnCriaFonteDados As System.Windows.Forms.Button
    Private WithEvents btnCriaCubo As System.Windows.Forms.Button
    Private WithEvents btnConecta As System.Windows.Forms.Button
    Private WithEvents gbxParametrosOLTP As System.Windows.Forms.GroupBox
    Private WithEvents txbServidorOLTP As System.Windows.Forms.TextBox
    Private WithEvents lblServidorOLTP As System.Windows.Forms.Label
    Friend WithEvents pnlExecuta As System.Windows.Forms.Panel
    Private WithEvents btnCriaVisao As System.Windows.Forms.Button
    Private WithEvents txbVisaoFonteDadosOLAP As System.Windows.Forms.TextBox
    Private WithEvents lblVisaoFonteDadosOLAP As System.Windows.Forms.Label
    Private WithEvents btnCriaEsquema As System.Windows.Forms.Button
    Private WithEvents btnCriaDimensao As System.Windows.Forms.Button
    Private WithEvents btnInicializa As System.Windows.Forms.Button
    Private WithEvents btnExecuta As System.Windows.Forms.Button
    Private WithEvents btnProcessaCubo As System.Windows.Forms.Button
    Private WithEvents txbTabelaFatos As System.Windows.Forms.TextBox
    Private WithEvents lblTabelaFatos As System.Windows.Forms.Label
    Private WithEvents lblProviderOLTP As System.Windows.Forms.Label
    Private WithEvents txbProviderOLTP As System.Windows.Forms.TextBox
    Private WithEvents txbBancoDadosOLTP As System.Windows.Forms.TextBox
    Private WithEvents lblBancoDadosOLTP As System.Windows.Forms.Label
    Private WithEvents lbxProgresso As System.Windows.Forms.ListBox
    Friend WithEvents gbxArquivo As System.Windows.Forms.GroupBox
    Friend WithEvents txbDiretorioParametros As System.Windows.Forms.TextBox
    Friend WithEvents ofdArquivo As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnParametros As System.Windows.Forms.Button
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Private WithEvents btnPopulaDimensao As System.Windows.Forms.Button
    Friend WithEvents btnExibe As System.Windows.Forms.Button
    Friend WithEvents tvBancoDados As System.Windows.Forms.TreeView
    Friend WithEvents pbProgresso As System.Windows.Forms.ProgressBar
    Friend WithEvents btnTestaConexaoOLAP As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnTestaConexaoOLTP As System.Windows.Forms.Button
    Friend WithEvents btnGeraOffline As System.Windows.Forms.Button
    Friend WithEvents lblParametrosCubo As System.Windows.Forms.Label
    Friend WithEvents btnArquivo As System.Windows.Forms.Button
    Friend WithEvents txbDiretorioArquivo As System.Windows.Forms.TextBox
    Friend WithEvents lblParametrosArquivo As System.Windows.Forms.Label
    Friend WithEvents btnGeraArquivoCubo As System.Windows.Forms.Button
End Class
