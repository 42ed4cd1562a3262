<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fchart1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fchart1))
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarGráficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoSérieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InverterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.Chartcontrol1 = New DevExpress.XtraCharts.ChartControl()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Chartcontrol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.ExportarGráficoToolStripMenuItem, Me.TipoSérieToolStripMenuItem, Me.InverterToolStripMenuItem, Me.ToolStripComboBox2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(722, 24)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ExportarGráficoToolStripMenuItem
        '
        Me.ExportarGráficoToolStripMenuItem.Image = CType(resources.GetObject("ExportarGráficoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportarGráficoToolStripMenuItem.Name = "ExportarGráficoToolStripMenuItem"
        Me.ExportarGráficoToolStripMenuItem.Size = New System.Drawing.Size(118, 20)
        Me.ExportarGráficoToolStripMenuItem.Text = "Exportar gráfico"
        '
        'TipoSérieToolStripMenuItem
        '
        Me.TipoSérieToolStripMenuItem.Image = CType(resources.GetObject("TipoSérieToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TipoSérieToolStripMenuItem.Name = "TipoSérieToolStripMenuItem"
        Me.TipoSérieToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.TipoSérieToolStripMenuItem.Text = "Tipo Série"
        '
        'InverterToolStripMenuItem
        '
        Me.InverterToolStripMenuItem.Name = "InverterToolStripMenuItem"
        Me.InverterToolStripMenuItem.Size = New System.Drawing.Size(59, 23)
        Me.InverterToolStripMenuItem.Text = "Inverter"
        Me.InverterToolStripMenuItem.Visible = False
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.Items.AddRange(New Object() {"Sem formatar", "Formatar com milhares", "Formatar com milhares e cifrão"})
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(136, 23)
        Me.ToolStripComboBox2.Visible = False
        '
        'Chartcontrol1
        '
        Me.Chartcontrol1.AppearanceNameSerializable = "Chameleon"
        Me.Chartcontrol1.Cursor = System.Windows.Forms.Cursors.Default
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.Chartcontrol1.Diagram = XyDiagram1
        Me.Chartcontrol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chartcontrol1.Legend.Name = "Default Legend"
        Me.Chartcontrol1.Location = New System.Drawing.Point(0, 24)
        Me.Chartcontrol1.Name = "Chartcontrol1"
        Me.Chartcontrol1.PaletteName = "Metro"
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.False
        Series1.Name = "Series 1"
        Me.Chartcontrol1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.Chartcontrol1.Size = New System.Drawing.Size(722, 438)
        Me.Chartcontrol1.TabIndex = 46
        '
        'fchart1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 462)
        Me.Controls.Add(Me.Chartcontrol1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "fchart1"
        Me.Text = "fchart1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chartcontrol1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarGráficoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chartcontrol1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents TipoSérieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InverterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
End Class
