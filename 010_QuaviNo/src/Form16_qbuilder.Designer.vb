<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form16_qbuilder
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form16_qbuilder))
        Dim LinkPainterAccess As ActiveQueryBuilder.View.WinForms.QueryView.LinkPainterAccess = New ActiveQueryBuilder.View.WinForms.QueryView.LinkPainterAccess()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPageSQL = New System.Windows.Forms.TabPage()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TextBox1 = New DevExpress.XtraEditors.MemoEdit()
        Me.tabPageData = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutarQUERYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesativarOpçãoUNIONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlainTextSQLBuilder1 = New ActiveQueryBuilder.Core.SQLFormattingOptions()
        Me.QueryBuilder1 = New ActiveQueryBuilder.View.WinForms.QueryBuilder()
        Me.tabControl1.SuspendLayout()
        Me.tabPageSQL.SuspendLayout()
        CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageData.SuspendLayout()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PlainTextSQLBuilder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QueryBuilder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(QueryBuilder1.SQLFormattingOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(QueryBuilder1.SQLGenerationOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabPageSQL)
        Me.tabControl1.Controls.Add(Me.tabPageData)
        Me.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl1.Location = New System.Drawing.Point(0, 26)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(826, 479)
        Me.tabControl1.TabIndex = 3
        '
        'tabPageSQL
        '
        Me.tabPageSQL.Controls.Add(Me.splitContainer1)
        Me.tabPageSQL.Location = New System.Drawing.Point(4, 22)
        Me.tabPageSQL.Name = "tabPageSQL"
        Me.tabPageSQL.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageSQL.Size = New System.Drawing.Size(818, 453)
        Me.tabPageSQL.TabIndex = 0
        Me.tabPageSQL.Text = "SQL"
        Me.tabPageSQL.UseVisualStyleBackColor = True
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.QueryBuilder1)
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.TextBox1)
        Me.splitContainer1.Size = New System.Drawing.Size(812, 447)
        Me.splitContainer1.SplitterDistance = 336
        Me.splitContainer1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Properties.AcceptsTab = True
        Me.TextBox1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Properties.Appearance.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextBox1.Properties.Appearance.Options.UseBackColor = True
        Me.TextBox1.Properties.Appearance.Options.UseFont = True
        Me.TextBox1.Properties.WordWrap = False
        Me.TextBox1.Size = New System.Drawing.Size(812, 107)
        Me.TextBox1.TabIndex = 41
        '
        'tabPageData
        '
        Me.tabPageData.Controls.Add(Me.TextBox2)
        Me.tabPageData.Controls.Add(Me.dataGridView1)
        Me.tabPageData.Location = New System.Drawing.Point(4, 22)
        Me.tabPageData.Name = "tabPageData"
        Me.tabPageData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageData.Size = New System.Drawing.Size(818, 453)
        Me.tabPageData.TabIndex = 1
        Me.tabPageData.Text = "Resultado"
        Me.tabPageData.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.HideSelection = False
        Me.TextBox2.Location = New System.Drawing.Point(3, 288)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(812, 162)
        Me.TextBox2.TabIndex = 1
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.dataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.dataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.ReadOnly = True
        Me.dataGridView1.RowTemplate.Height = 24
        Me.dataGridView1.Size = New System.Drawing.Size(812, 285)
        Me.dataGridView1.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarESairToolStripMenuItem, Me.SairToolStripMenuItem, Me.ExecutarQUERYToolStripMenuItem, Me.EToolStripMenuItem, Me.DesativarOpçãoUNIONToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(826, 26)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "Desativar opção UNION"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(97, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e sair"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(38, 22)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ExecutarQUERYToolStripMenuItem
        '
        Me.ExecutarQUERYToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.ExecutarQUERYToolStripMenuItem.Name = "ExecutarQUERYToolStripMenuItem"
        Me.ExecutarQUERYToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ExecutarQUERYToolStripMenuItem.Text = "Executar QUERY"
        '
        'EToolStripMenuItem
        '
        Me.EToolStripMenuItem.Name = "EToolStripMenuItem"
        Me.EToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.EToolStripMenuItem.Text = "Exportar para xls"
        '
        'DesativarOpçãoUNIONToolStripMenuItem
        '
        Me.DesativarOpçãoUNIONToolStripMenuItem.Name = "DesativarOpçãoUNIONToolStripMenuItem"
        Me.DesativarOpçãoUNIONToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DesativarOpçãoUNIONToolStripMenuItem.Text = "Desativar opção UNION"
        '
        'PlainTextSQLBuilder1
        '
        Me.PlainTextSQLBuilder1.CTESubQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.CTESubQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.CTESubQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.DerivedQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.DerivedQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.DerivedQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.DynamicIndents = False
        Me.PlainTextSQLBuilder1.DynamicRightMargin = False
        Me.PlainTextSQLBuilder1.ExpandVirtualFields = False
        Me.PlainTextSQLBuilder1.ExpandVirtualObjects = False
        Me.PlainTextSQLBuilder1.ExpressionSubQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.ExpressionSubQueryFormat.FromClauseFormat.NewLineAfterDatasource = False
        Me.PlainTextSQLBuilder1.ExpressionSubQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.ExpressionSubQueryFormat.MainPartsFromNewLine = False
        Me.PlainTextSQLBuilder1.ExpressionSubQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.MainQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.MainQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.PlainTextSQLBuilder1.MainQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        '
        'QueryBuilder1
        '
        Me.QueryBuilder1.AddObjectDialogOptions.Location = New System.Drawing.Point(0, 0)
        Me.QueryBuilder1.AddObjectDialogOptions.Size = New System.Drawing.Size(430, 430)
        Me.QueryBuilder1.AddObjectDialogOptions.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.QueryBuilder1.AddObjectDialogOptions.StartWithDefaultNamespaceType = ActiveQueryBuilder.Core.MetadataType.Tables
        Me.QueryBuilder1.AddObjectDialogOptions.StartWithMetadataStructurePath = Nothing
        Me.QueryBuilder1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QueryBuilder1.DatabaseSchemaViewOptions.BackColor = System.Drawing.SystemColors.Window
        Me.QueryBuilder1.DatabaseSchemaViewOptions.DrawTreeLines = False
        Me.QueryBuilder1.DatabaseSchemaViewOptions.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        Me.QueryBuilder1.DatabaseSchemaViewOptions.ImageList = Nothing
        Me.QueryBuilder1.DatabaseSchemaViewOptions.TextColor = System.Drawing.SystemColors.WindowText
        Me.QueryBuilder1.DataSourceOptions.BackgroundColor = CType(System.Drawing.SystemColors.Window, System.Drawing.Color)
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.DescriptionColumnOptions.Color = CType(System.Drawing.Color.LightBlue, System.Drawing.Color)
        CType(Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.DescriptionColumnOptions, ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions).DrawOrder = 4
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.InformationButtonsColumnOptions.Color = CType(System.Drawing.Color.Black, System.Drawing.Color)
        CType(Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.InformationButtonsColumnOptions, ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions).DrawOrder = 3
        CType(Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.InformationButtonsColumnOptions, ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions).Margin = 5
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.MarkColumnOptions.PrimaryKeyIcon = CType(resources.GetObject("resource.PrimaryKeyIcon"), System.Drawing.Image)
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.NameColumnOptions.Color = CType(System.Drawing.SystemColors.WindowText, System.Drawing.Color)
        CType(Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.NameColumnOptions, ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions).DrawOrder = 1
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.NameColumnOptions.PrimaryKeyColor = CType(System.Drawing.SystemColors.WindowText, System.Drawing.Color)
        Me.QueryBuilder1.DataSourceOptions.ColumnsOptions.TypeColumnOptions.Color = CType(System.Drawing.SystemColors.GrayText, System.Drawing.Color)
        Me.QueryBuilder1.DataSourceOptions.DefaultWidth = 300
        Me.QueryBuilder1.DataSourceOptions.FocusedBackgroundColor = CType(System.Drawing.SystemColors.Window, System.Drawing.Color)
        Me.QueryBuilder1.DataSourceOptions.Font = Nothing
        Me.QueryBuilder1.DataSourceOptions.MaxHeight = 300
        Me.QueryBuilder1.DesignPaneOptions.BackColor = System.Drawing.SystemColors.Window
        Me.QueryBuilder1.DesignPaneOptions.Background = CType(System.Drawing.SystemColors.Window, System.Drawing.Color)
        Me.QueryBuilder1.DesignPaneOptions.DesignPaneOverviewWidth = 200
        LinkPainterAccess.LinkColor = CType(System.Drawing.Color.Black, System.Drawing.Color)
        LinkPainterAccess.LinkColorFocused = CType(System.Drawing.Color.Black, System.Drawing.Color)
        LinkPainterAccess.MarkColor = CType(System.Drawing.SystemColors.Control, System.Drawing.Color)
        LinkPainterAccess.MarkColorFocused = CType(System.Drawing.SystemColors.ControlDark, System.Drawing.Color)
        LinkPainterAccess.MarkStyle = ActiveQueryBuilder.View.QueryView.LinkMarkStyle.Arrow
        Me.QueryBuilder1.DesignPaneOptions.LinkPainterOptions = LinkPainterAccess
        Me.QueryBuilder1.DesignPaneOptions.LinkStyle = ActiveQueryBuilder.View.QueryView.LinkStyle.Line
        Me.QueryBuilder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QueryBuilder1.Location = New System.Drawing.Point(0, 0)
        Me.QueryBuilder1.MetadataLoadingOptions.ExcludeFilter.Types = ActiveQueryBuilder.Core.MetadataType.None
        Me.QueryBuilder1.Name = "QueryBuilder1"
        Me.QueryBuilder1.PanesConfigurationOptions.PropertiesBarDockOptions.AutoHide = True
        Me.QueryBuilder1.PanesConfigurationOptions.PropertiesBarDockOptions.Position = ActiveQueryBuilder.View.SidePanelDockStyle.Bottom
        Me.QueryBuilder1.PanesConfigurationOptions.PropertiesBarEnabled = True
        Me.QueryBuilder1.PanesConfigurationOptions.SubQueryNavBarDockOptions.AutoHide = True
        Me.QueryBuilder1.PanesConfigurationOptions.SubQueryNavBarDockOptions.Position = ActiveQueryBuilder.View.SidePanelDockStyle.Top
        Me.QueryBuilder1.PanesConfigurationOptions.SubQueryNavBarEnabled = True
        Me.QueryBuilder1.QueryColumnListOptions.AlternateRowColor = System.Drawing.SystemColors.Highlight
        Me.QueryBuilder1.QueryColumnListOptions.BackColor = System.Drawing.SystemColors.Window
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.AggregateColumn.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.AggregateColumn.Width = 90.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.AliasColumn.Index = 2
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.AliasColumn.Width = 100.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.ConditionTypeColumn.Index = 5
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.ConditionTypeColumn.Width = 140.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.CriteriaColumn.Index = 6
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.CriteriaColumn.Width = 200.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.CriteriaOrColumns.Caption = Nothing
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.CriteriaOrColumns.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.CriteriaOrColumns.Width = 60.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.ExpressionColumn.Index = 1
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.ExpressionColumn.Width = 250.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.GroupingAndAggregateColumn.Index = 4
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.GroupingAndAggregateColumn.Width = 140.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.GroupingColumn.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.GroupingColumn.Width = 100.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.OutputColumn.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.OutputColumn.Width = 55.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortColumn.Index = 3
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortColumn.Width = 150.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortOrderColumn.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortOrderColumn.Width = 100.0R
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortTypeColumn.Index = 0
        Me.QueryBuilder1.QueryColumnListOptions.ColumnsOptions.SortTypeColumn.Width = 60.0R
        Me.QueryBuilder1.QueryColumnListOptions.EmptySpaceColor = System.Drawing.SystemColors.ControlDark
        Me.QueryBuilder1.QueryColumnListOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueryBuilder1.QueryColumnListOptions.InitialOrColumnsCount = 2
        Me.QueryBuilder1.QueryColumnListOptions.NullOrderingInOrderBy = False
        Me.QueryBuilder1.QueryColumnListOptions.TextColor = System.Drawing.SystemColors.ControlText
        Me.QueryBuilder1.QueryColumnListOptions.UseCustomExpressionBuilder = ActiveQueryBuilder.View.QueryView.AffectedColumns.None
        Me.QueryBuilder1.QueryNavBarOptions.ActionButtonBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.ActionButtonBorderColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.ActiveSubQueryItemBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.ActiveSubQueryItemBorderColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.AddCteCircleColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.AddUnionSubQueryCircleColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.BreadcrumbsBackgroundColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.CTEButtonBaseColor = System.Drawing.Color.Green
        Me.QueryBuilder1.QueryNavBarOptions.DisableQueryNavigationBarPopup = False
        Me.QueryBuilder1.QueryNavBarOptions.DragIndicatorColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.DragIndicatorHoverColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueryBuilder1.QueryNavBarOptions.ForeColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.GraphLineColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.GroupBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.GroupTextColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.OverflowButtonBaseColor = System.Drawing.Color.DarkRed
        Me.QueryBuilder1.QueryNavBarOptions.RootQueryButtonBaseColor = System.Drawing.Color.Black
        Me.QueryBuilder1.QueryNavBarOptions.SubQueryButtonBaseColor = System.Drawing.Color.Blue
        Me.QueryBuilder1.QueryNavBarOptions.SubQueryItemBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.SubQueryItemBorderColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.SubQueryMarkerColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.SubQueryPopupBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.QueryNavBarOptions.TextHoverColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.Size = New System.Drawing.Size(812, 336)
        Me.QueryBuilder1.SQLFormattingOptions.CTESubQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.CTESubQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.CTESubQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.DerivedQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.DerivedQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.DerivedQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.DynamicIndents = False
        Me.QueryBuilder1.SQLFormattingOptions.DynamicRightMargin = False
        Me.QueryBuilder1.SQLFormattingOptions.ExpandVirtualFields = False
        Me.QueryBuilder1.SQLFormattingOptions.ExpandVirtualObjects = False
        Me.QueryBuilder1.SQLFormattingOptions.ExpressionSubQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.ExpressionSubQueryFormat.FromClauseFormat.NewLineAfterDatasource = False
        Me.QueryBuilder1.SQLFormattingOptions.ExpressionSubQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.ExpressionSubQueryFormat.MainPartsFromNewLine = False
        Me.QueryBuilder1.SQLFormattingOptions.ExpressionSubQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.MainQueryFormat.FromClauseFormat.JoinConditionFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.MainQueryFormat.HavingFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLFormattingOptions.MainQueryFormat.WhereFormat.NewLineBefore = ActiveQueryBuilder.Core.SQLBuilderConditionFormatNewLine.Always
        Me.QueryBuilder1.SQLGenerationOptions.ExpandVirtualFields = True
        Me.QueryBuilder1.SQLGenerationOptions.ExpandVirtualObjects = True
        Me.QueryBuilder1.SQLGenerationOptions.UseAltNames = False
        Me.QueryBuilder1.TabIndex = 0
        Me.QueryBuilder1.VisualOptions.ActiveDockPanelCaptionColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.ActiveDockPanelCaptionFontColor = System.Drawing.Color.Black
        Me.QueryBuilder1.VisualOptions.DockPanelBackColor = System.Drawing.Color.Empty
        Me.QueryBuilder1.VisualOptions.DockTabColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.DockTabFontColor = System.Drawing.Color.White
        Me.QueryBuilder1.VisualOptions.DockTabFontHoverColor = System.Drawing.Color.White
        Me.QueryBuilder1.VisualOptions.DockTabHoverColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.DockTabIndicatorColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.DockTabIndicatorHoverColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.InactiveDockPanelCaptionColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.QueryBuilder1.VisualOptions.InactiveDockPanelCaptionFontColor = System.Drawing.Color.White
        Me.QueryBuilder1.VisualOptions.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueryBuilder1.VisualOptions.TabsStripBackColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(85, Byte), Integer))
        '
        'Form16_qbuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 505)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Form16_qbuilder"
        Me.Text = "Form16"
        Me.tabControl1.ResumeLayout(False)
        Me.tabPageSQL.ResumeLayout(False)
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel2.ResumeLayout(False)
        CType(Me.splitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainer1.ResumeLayout(False)
        CType(Me.TextBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageData.ResumeLayout(False)
        Me.tabPageData.PerformLayout()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PlainTextSQLBuilder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(QueryBuilder1.SQLFormattingOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(QueryBuilder1.SQLGenerationOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QueryBuilder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents tabControl1 As System.Windows.Forms.TabControl
    Private WithEvents tabPageSQL As System.Windows.Forms.TabPage
    Private WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents tabPageData As System.Windows.Forms.TabPage
    Private WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SalvarESairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutarQUERYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlainTextSQLBuilder1 As ActiveQueryBuilder.Core.SQLFormattingOptions
    Friend WithEvents DesativarOpçãoUNIONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryBuilder1 As ActiveQueryBuilder.View.WinForms.QueryBuilder
End Class
