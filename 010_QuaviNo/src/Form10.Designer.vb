<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form10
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
        Dim xyDiagram3D2 As DevExpress.XtraCharts.XYDiagram3D = New DevExpress.XtraCharts.XYDiagram3D()
        Dim series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim bar3DSeriesLabel2 As DevExpress.XtraCharts.Bar3DSeriesLabel = New DevExpress.XtraCharts.Bar3DSeriesLabel()
        Dim sideBySideBar3DSeriesView2 As DevExpress.XtraCharts.SideBySideBar3DSeriesView = New DevExpress.XtraCharts.SideBySideBar3DSeriesView()
        Dim pointSeriesLabel2 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim lineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DropDownList14 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DropDownList12 = New System.Windows.Forms.ComboBox()
        Me.DropDownList7 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.asdf = New System.Windows.Forms.Label()
        Me.tbc = New DevExpress.XtraEditors.TrackBarControl()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(xyDiagram3D2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(bar3DSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(sideBySideBar3DSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(pointSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.49311!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.50689!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-2, 25)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(975, 92)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(174, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 84)
        Me.Panel1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(192, 25)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Label4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(12, 39)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 16)
        Me.Label6.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 139)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Tipo do Gráfico:"
        '
        'DropDownList14
        '
        Me.DropDownList14.FormattingEnabled = True
        Me.DropDownList14.Location = New System.Drawing.Point(161, 207)
        Me.DropDownList14.Margin = New System.Windows.Forms.Padding(4)
        Me.DropDownList14.Name = "DropDownList14"
        Me.DropDownList14.Size = New System.Drawing.Size(185, 24)
        Me.DropDownList14.TabIndex = 46
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(16, 214)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 16)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Aparência:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 175)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Paleta:"
        '
        'DropDownList12
        '
        Me.DropDownList12.FormattingEnabled = True
        Me.DropDownList12.Location = New System.Drawing.Point(161, 174)
        Me.DropDownList12.Margin = New System.Windows.Forms.Padding(4)
        Me.DropDownList12.Name = "DropDownList12"
        Me.DropDownList12.Size = New System.Drawing.Size(185, 24)
        Me.DropDownList12.TabIndex = 45
        '
        'DropDownList7
        '
        Me.DropDownList7.FormattingEnabled = True
        Me.DropDownList7.Location = New System.Drawing.Point(161, 139)
        Me.DropDownList7.Margin = New System.Windows.Forms.Padding(4)
        Me.DropDownList7.Name = "DropDownList7"
        Me.DropDownList7.Size = New System.Drawing.Size(185, 24)
        Me.DropDownList7.TabIndex = 43
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(131, 395)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(138, 21)
        Me.CheckBox1.TabIndex = 54
        Me.CheckBox1.Text = "Mostrar Legenda"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(131, 423)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 21)
        Me.CheckBox2.TabIndex = 55
        Me.CheckBox2.Text = "Mostrar Valores"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'ChartControl1
        '
        Me.ChartControl1.AppearanceNameSerializable = "Chameleon"
        xyDiagram3D2.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        xyDiagram3D2.AxisX.Range.SideMarginsEnabled = True
        xyDiagram3D2.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        xyDiagram3D2.AxisY.Range.SideMarginsEnabled = True
        xyDiagram3D2.RotationMatrixSerializable = "0.859452950771242;0.0633192884934995;0.507278319185125;0;-0.054998880583329;0.997992894686389;-0.0313895729512565;0;-0.508247723600596;-0.000921878602967677;0.861210428173428;0;0;0;0;1"
        Me.ChartControl1.Diagram = xyDiagram3D2
        Me.ChartControl1.Location = New System.Drawing.Point(397, 139)
        Me.ChartControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.PaletteName = "Metro"
        bar3DSeriesLabel2.LineVisible = True
        series2.Label = bar3DSeriesLabel2
        series2.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        series2.Name = "Series 1"
        series2.View = sideBySideBar3DSeriesView2
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {series2}
        pointSeriesLabel2.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = pointSeriesLabel2
        Me.ChartControl1.SeriesTemplate.View = lineSeriesView2
        Me.ChartControl1.Size = New System.Drawing.Size(576, 292)
        Me.ChartControl1.TabIndex = 56
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(161, 279)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(185, 24)
        Me.ComboBox1.TabIndex = 58
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 288)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Cor da Fonte:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(17, 254)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Fonte:"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(161, 242)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(185, 24)
        Me.ComboBox2.TabIndex = 57
        '
        'asdf
        '
        Me.asdf.AutoSize = True
        Me.asdf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.asdf.ForeColor = System.Drawing.Color.Black
        Me.asdf.Location = New System.Drawing.Point(17, 326)
        Me.asdf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.asdf.Name = "asdf"
        Me.asdf.Size = New System.Drawing.Size(62, 16)
        Me.asdf.TabIndex = 62
        Me.asdf.Text = "Ângulo:"
        '
        'tbc
        '
        Me.tbc.EditValue = Nothing
        Me.tbc.Location = New System.Drawing.Point(148, 326)
        Me.tbc.Margin = New System.Windows.Forms.Padding(4)
        Me.tbc.MaximumSize = New System.Drawing.Size(0, 37)
        Me.tbc.MinimumSize = New System.Drawing.Size(200, 37)
        Me.tbc.Name = "tbc"
        Me.tbc.Properties.Maximum = 359
        Me.tbc.Properties.TickFrequency = 10
        Me.tbc.Size = New System.Drawing.Size(200, 37)
        Me.tbc.TabIndex = 61
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.TestarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1358, 28)
        Me.MenuStrip1.TabIndex = 63
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(46, 24)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(61, 24)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'TestarToolStripMenuItem
        '
        Me.TestarToolStripMenuItem.Name = "TestarToolStripMenuItem"
        Me.TestarToolStripMenuItem.Size = New System.Drawing.Size(61, 24)
        Me.TestarToolStripMenuItem.Text = "Testar"
        '
        'Form10
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1358, 711)
        Me.Controls.Add(Me.asdf)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ChartControl1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DropDownList14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DropDownList12)
        Me.Controls.Add(Me.DropDownList7)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form10"
        Me.Text = "Edição Gráfica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(xyDiagram3D2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(bar3DSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(sideBySideBar3DSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(pointSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DropDownList14 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents DropDownList12 As ComboBox
    Friend WithEvents DropDownList7 As ComboBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents asdf As Label
    Private WithEvents tbc As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestarToolStripMenuItem As ToolStripMenuItem
End Class
