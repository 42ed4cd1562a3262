Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GrupoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.igrupo = New System.Windows.Forms.ToolStripComboBox()
        Me.PesquisarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.DesenvolvimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JanelaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjetoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutoriaisGeraisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutoriaisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DicasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsandoOBIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutoriaisEmVídeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteRemotoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrupoToolStripMenuItem, Me.igrupo, Me.PesquisarToolStripMenuItem, Me.ToolStripTextBox1, Me.DesenvolvimentoToolStripMenuItem, Me.ManualToolStripMenuItem, Me.LogoffToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(920, 27)
        Me.MenuStrip1.TabIndex = 0
        '
        'GrupoToolStripMenuItem
        '
        Me.GrupoToolStripMenuItem.Name = "GrupoToolStripMenuItem"
        Me.GrupoToolStripMenuItem.Text = "Grupo:"
        '
        'igrupo
        '
        Me.igrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.igrupo.Name = "igrupo"
        Me.igrupo.Size = New System.Drawing.Size(160, 23)
        '
        'PesquisarToolStripMenuItem
        '
        Me.PesquisarToolStripMenuItem.Name = "PesquisarToolStripMenuItem"
        Me.PesquisarToolStripMenuItem.Text = "Pesquisar:"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(160, 23)
        Me.ToolStripTextBox1.TextBox.MinimumSize = New System.Drawing.Size(160, 0)
        '
        'DesenvolvimentoToolStripMenuItem
        '
        Me.DesenvolvimentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JanelaToolStripMenuItem1, Me.ProjetoToolStripMenuItem, Me.UsuáriosToolStripMenuItem, Me.ExportarToolStripMenuItem})
        Me.DesenvolvimentoToolStripMenuItem.Name = "DesenvolvimentoToolStripMenuItem"
        Me.DesenvolvimentoToolStripMenuItem.Text = "Desenvolvimento"
        '
        'JanelaToolStripMenuItem1
        '
        Me.JanelaToolStripMenuItem1.Name = "JanelaToolStripMenuItem1"
        Me.JanelaToolStripMenuItem1.Text = "Novo painel"
        '
        'ProjetoToolStripMenuItem
        '
        Me.ProjetoToolStripMenuItem.Name = "ProjetoToolStripMenuItem"
        Me.ProjetoToolStripMenuItem.Text = "Projeto"
        '
        'UsuáriosToolStripMenuItem
        '
        Me.UsuáriosToolStripMenuItem.Name = "UsuáriosToolStripMenuItem"
        Me.UsuáriosToolStripMenuItem.Text = "Usuários"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Text = "Exportar projetos"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem1, Me.ManualWebToolStripMenuItem, Me.TutoriaisGeraisToolStripMenuItem, Me.XToolStripMenuItem, Me.SuporteRemotoToolStripMenuItem})
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Text = "Ajuda"
        '
        'ManualToolStripMenuItem1
        '
        Me.ManualToolStripMenuItem1.Name = "ManualToolStripMenuItem1"
        Me.ManualToolStripMenuItem1.Text = "Manual"
        '
        'ManualWebToolStripMenuItem
        '
        Me.ManualWebToolStripMenuItem.Name = "ManualWebToolStripMenuItem"
        Me.ManualWebToolStripMenuItem.Text = "Manual web"
        '
        'TutoriaisGeraisToolStripMenuItem
        '
        Me.TutoriaisGeraisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TutoriaisToolStripMenuItem1, Me.DicasToolStripMenuItem1, Me.UsandoOBIToolStripMenuItem, Me.TutoriaisEmVídeoToolStripMenuItem})
        Me.TutoriaisGeraisToolStripMenuItem.Name = "TutoriaisGeraisToolStripMenuItem"
        Me.TutoriaisGeraisToolStripMenuItem.Text = "Tutoriais em vídeo"
        '
        'TutoriaisToolStripMenuItem1
        '
        Me.TutoriaisToolStripMenuItem1.Name = "TutoriaisToolStripMenuItem1"
        Me.TutoriaisToolStripMenuItem1.Text = "Tutoriais"
        '
        'DicasToolStripMenuItem1
        '
        Me.DicasToolStripMenuItem1.Name = "DicasToolStripMenuItem1"
        Me.DicasToolStripMenuItem1.Text = "Dicas"
        '
        'UsandoOBIToolStripMenuItem
        '
        Me.UsandoOBIToolStripMenuItem.Name = "UsandoOBIToolStripMenuItem"
        Me.UsandoOBIToolStripMenuItem.Text = "Usando o BI"
        '
        'TutoriaisEmVídeoToolStripMenuItem
        '
        Me.TutoriaisEmVídeoToolStripMenuItem.Name = "TutoriaisEmVídeoToolStripMenuItem"
        Me.TutoriaisEmVídeoToolStripMenuItem.Text = "Treinamento"
        '
        'XToolStripMenuItem
        '
        Me.XToolStripMenuItem.Name = "XToolStripMenuItem"
        Me.XToolStripMenuItem.Text = "Artigos"
        '
        'SuporteRemotoToolStripMenuItem
        '
        Me.SuporteRemotoToolStripMenuItem.Name = "SuporteRemotoToolStripMenuItem"
        Me.SuporteRemotoToolStripMenuItem.Text = "Suporte remoto"
        '
        'LogoffToolStripMenuItem
        '
        Me.LogoffToolStripMenuItem.Name = "LogoffToolStripMenuItem"
        Me.LogoffToolStripMenuItem.Text = "Logoff"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(105, 26)
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Text = "Editar"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 600)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Private WithEvents barDockControl3 As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControl4 As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControl2 As DevExpress.XtraBars.BarDockControl
    Private WithEvents barDockControl1 As DevExpress.XtraBars.BarDockControl
    Private WithEvents barManager1 As DevExpress.XtraBars.BarManager
    Private WithEvents siFile As DevExpress.XtraBars.BarSubItem
    Private WithEvents siNew As DevExpress.XtraBars.BarSubItem
    Private WithEvents iProject As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iFile As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iBlankSolution As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iOpen As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iClose As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iAddNewItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iAddExistingItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents siAddProject As DevExpress.XtraBars.BarSubItem
    Private WithEvents iNewProject As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iExistingProject As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iOpenSolution As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iCloseSolution As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iSaveAll As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iPageSetup As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iPrint As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iExit As DevExpress.XtraBars.BarButtonItem
    Private WithEvents siEdit As DevExpress.XtraBars.BarSubItem
    Private WithEvents iUndo As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iRedo As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iCut As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iCopy As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iPaste As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iCycle As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iDelete As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iSelectAll As DevExpress.XtraBars.BarButtonItem
    Private WithEvents siFind As DevExpress.XtraBars.BarSubItem
    Private WithEvents iFind As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iReplace As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iFindinFiles As DevExpress.XtraBars.BarButtonItem
    Private WithEvents siLayouts As DevExpress.XtraBars.BarSubItem
    Private WithEvents iLoadLayout As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iSaveLayout As DevExpress.XtraBars.BarButtonItem
    Private WithEvents siWindow As DevExpress.XtraBars.BarSubItem
    Private WithEvents iPaintStyle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarDockingMenuItem1 As DevExpress.XtraBars.BarDockingMenuItem
    Private WithEvents iAbout As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iNew As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iOpenFile As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iSave As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iStart As DevExpress.XtraBars.BarButtonItem
    Private WithEvents eConfiguration As DevExpress.XtraBars.BarEditItem
    Private WithEvents repositoryImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents eFind As DevExpress.XtraBars.BarEditItem
    Private WithEvents repositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents iSolutionExplorer As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iProperties As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iToolbox As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iClassView As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iTaskList As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iFindResults As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iOutput As DevExpress.XtraBars.BarButtonItem
    Private WithEvents iStatus2 As DevExpress.XtraBars.BarStaticItem
    Private WithEvents repositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents EditarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DesenvolvimentoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents JanelaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ProjetoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsuáriosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogoffToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents igrupo As ToolStripComboBox
    Friend WithEvents GrupoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ManualWebToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TutoriaisGeraisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TutoriaisToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DicasToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UsandoOBIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SuporteRemotoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents PesquisarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As ToolStripMenuItem
End Class
