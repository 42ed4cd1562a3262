<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Publicar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Publicar))
        Me.btnPublicar = New DevExpress.XtraEditors.SimpleButton()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.statusx = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpFs = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.raiz = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCaminhoPubSa = New DevExpress.XtraEditors.TextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.pbProgresso1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.radPubSistemaArquivos = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SalvarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbProgresso = New System.Windows.Forms.ProgressBar()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grpFs.SuspendLayout()
        CType(Me.raiz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCaminhoPubSa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPublicar
        '
        Me.btnPublicar.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPublicar.Appearance.Options.UseFont = True
        Me.btnPublicar.ImageOptions.SvgImage = CType(resources.GetObject("btnPublicar.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnPublicar.Location = New System.Drawing.Point(23, 19)
        Me.btnPublicar.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnPublicar.Name = "btnPublicar"
        Me.btnPublicar.Size = New System.Drawing.Size(139, 59)
        Me.btnPublicar.TabIndex = 0
        Me.btnPublicar.Text = "Publicar Agora"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Image = CType(resources.GetObject("SairToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = CType(resources.GetObject("SalvarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'statusx
        '
        Me.statusx.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.statusx.ForeColor = System.Drawing.Color.Maroon
        Me.statusx.Name = "statusx"
        Me.statusx.Size = New System.Drawing.Size(12, 20)
        Me.statusx.Text = "xxx"
        '
        'grpFs
        '
        Me.grpFs.Controls.Add(Me.Label7)
        Me.grpFs.Controls.Add(Me.raiz)
        Me.grpFs.Controls.Add(Me.Label1)
        Me.grpFs.Controls.Add(Me.txtCaminhoPubSa)
        Me.grpFs.Controls.Add(Me.Label2)
        Me.grpFs.Controls.Add(Me.TextEdit1)
        Me.grpFs.Location = New System.Drawing.Point(0, 202)
        Me.grpFs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpFs.Name = "grpFs"
        Me.grpFs.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpFs.Size = New System.Drawing.Size(648, 207)
        Me.grpFs.TabIndex = 6
        Me.grpFs.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 17)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Pasta raíz:"
        '
        'raiz
        '
        Me.raiz.EditValue = ""
        Me.raiz.Location = New System.Drawing.Point(15, 89)
        Me.raiz.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.raiz.Name = "raiz"
        Me.raiz.Size = New System.Drawing.Size(526, 20)
        Me.raiz.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Caminho para publicação"
        '
        'txtCaminhoPubSa
        '
        Me.txtCaminhoPubSa.EditValue = ""
        Me.txtCaminhoPubSa.Location = New System.Drawing.Point(15, 42)
        Me.txtCaminhoPubSa.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtCaminhoPubSa.Name = "txtCaminhoPubSa"
        Me.txtCaminhoPubSa.Size = New System.Drawing.Size(526, 20)
        Me.txtCaminhoPubSa.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(238, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "url - exemplo: https://site.com.br/Biweb"
        '
        'TextEdit1
        '
        Me.TextEdit1.EditValue = ""
        Me.TextEdit1.Location = New System.Drawing.Point(15, 144)
        Me.TextEdit1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(541, 20)
        Me.TextEdit1.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(359, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 17)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Projeto será criado caso não exista"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(373, 47)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(116, 17)
        Me.RadioButton4.TabIndex = 94
        Me.RadioButton4.Text = "em dashboard web"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(359, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 17)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "url requerida para visualização"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(373, 19)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(141, 17)
        Me.RadioButton3.TabIndex = 95
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "em dashboard publicado"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Enabled = False
        Me.SimpleButton1.ImageOptions.SvgImage = CType(resources.GetObject("SimpleButton1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.SimpleButton1.Location = New System.Drawing.Point(210, 19)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(128, 59)
        Me.SimpleButton1.TabIndex = 30
        Me.SimpleButton1.Text = "Visualizar"
        '
        'pbProgresso1
        '
        Me.pbProgresso1.Name = "pbProgresso1"
        Me.pbProgresso1.Size = New System.Drawing.Size(100, 700)
        Me.pbProgresso1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbProgresso1.Value = 60
        Me.pbProgresso1.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 17)
        '
        'radPubSistemaArquivos
        '
        Me.radPubSistemaArquivos.Checked = True
        Me.radPubSistemaArquivos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPubSistemaArquivos.Location = New System.Drawing.Point(15, 79)
        Me.radPubSistemaArquivos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radPubSistemaArquivos.Name = "radPubSistemaArquivos"
        Me.radPubSistemaArquivos.Size = New System.Drawing.Size(216, 33)
        Me.radPubSistemaArquivos.TabIndex = 10
        Me.radPubSistemaArquivos.TabStop = True
        Me.radPubSistemaArquivos.Text = "Publicar no Sistema de Arquivos"
        Me.radPubSistemaArquivos.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(47, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Nome para salvar publicação:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(201, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(372, 21)
        Me.ComboBox1.TabIndex = 20
        '
        'RadioButton1
        '
        Me.RadioButton1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(345, 83)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(253, 25)
        Me.RadioButton1.TabIndex = 21
        Me.RadioButton1.Text = "Publicar via Web (projeto inteiro)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'SalvarToolStripMenuItem1
        '
        Me.SalvarToolStripMenuItem1.Image = CType(resources.GetObject("SalvarToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvarToolStripMenuItem1.Name = "SalvarToolStripMenuItem1"
        Me.SalvarToolStripMenuItem1.Size = New System.Drawing.Size(66, 20)
        Me.SalvarToolStripMenuItem1.Text = "Salvar"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(648, 26)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 572)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(648, 22)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'status
        '
        Me.status.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'pbProgresso
        '
        Me.pbProgresso.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbProgresso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pbProgresso.Location = New System.Drawing.Point(0, 554)
        Me.pbProgresso.Name = "pbProgresso"
        Me.pbProgresso.Size = New System.Drawing.Size(648, 18)
        Me.pbProgresso.Step = 1
        Me.pbProgresso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbProgresso.TabIndex = 23
        '
        'RadioButton2
        '
        Me.RadioButton2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(95, 69)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(253, 25)
        Me.RadioButton2.TabIndex = 27
        Me.RadioButton2.Text = "Publicar Projeto"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label4)
        Me.PanelControl1.Controls.Add(Me.btnPublicar)
        Me.PanelControl1.Controls.Add(Me.RadioButton4)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.Label3)
        Me.PanelControl1.Controls.Add(Me.RadioButton3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 409)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(648, 145)
        Me.PanelControl1.TabIndex = 28
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.ComboBox1)
        Me.PanelControl2.Controls.Add(Me.Label9)
        Me.PanelControl2.Controls.Add(Me.RadioButton2)
        Me.PanelControl2.Controls.Add(Me.RadioButton1)
        Me.PanelControl2.Controls.Add(Me.radPubSistemaArquivos)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(648, 169)
        Me.PanelControl2.TabIndex = 1
        '
        'Publicar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(648, 594)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.pbProgresso)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpFs)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Publicar"
        Me.Text = "Form18"
        Me.grpFs.ResumeLayout(False)
        Me.grpFs.PerformLayout()
        CType(Me.raiz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCaminhoPubSa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnPublicar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents statusx As ToolStripMenuItem
    Friend WithEvents grpFs As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCaminhoPubSa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pbProgresso1 As ToolStripProgressBar
    Friend WithEvents lblInfo As ToolStripStatusLabel
    Friend WithEvents radPubSistemaArquivos As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents raiz As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents SalvarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents status As ToolStripStatusLabel
    Friend WithEvents pbProgresso As ProgressBar
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
End Class
