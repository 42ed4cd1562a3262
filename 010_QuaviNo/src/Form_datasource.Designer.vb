<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_datasource
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GridView1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarESairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.banco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maquina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.arquivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.versao = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NomeBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.login = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabpage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dashb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridView1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.banco, Me.maquina, Me.arquivo, Me.status, Me.versao, Me.NomeBanco, Me.login, Me.tabpage, Me.dashb})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridView1.Location = New System.Drawing.Point(21, 46)
        Me.GridView1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GridView1.Name = "GridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GridView1.RowTemplate.Height = 24
        Me.GridView1.Size = New System.Drawing.Size(1504, 663)
        Me.GridView1.TabIndex = 15
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1537, 26)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.SalvarESairToolStripMenuItem, Me.SairToolStripMenuItem1})
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(68, 22)
        Me.SairToolStripMenuItem.Text = "Arquivo"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = My.Resources.reg_salvar
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'SalvarESairToolStripMenuItem
        '
        Me.SalvarESairToolStripMenuItem.Image = My.Resources.reg_salvar
        Me.SalvarESairToolStripMenuItem.Name = "SalvarESairToolStripMenuItem"
        Me.SalvarESairToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SalvarESairToolStripMenuItem.Text = "Salvar e Sair"
        '
        'SairToolStripMenuItem1
        '
        Me.SairToolStripMenuItem1.Image = My.Resources.sair1
        Me.SairToolStripMenuItem1.Name = "SairToolStripMenuItem1"
        Me.SairToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.SairToolStripMenuItem1.Text = "Sair"
        '
        'banco
        '
        Me.banco.HeaderText = "Nome conexão"
        Me.banco.Name = "banco"
        Me.banco.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.banco.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.banco.Width = 200
        '
        'maquina
        '
        Me.maquina.HeaderText = "Nome do Servidor/Arquivo"
        Me.maquina.Name = "maquina"
        Me.maquina.Width = 400
        '
        'arquivo
        '
        Me.arquivo.HeaderText = "Login"
        Me.arquivo.Name = "arquivo"
        '
        'status
        '
        Me.status.HeaderText = "Senha"
        Me.status.Name = "status"
        '
        'versao
        '
        Me.versao.HeaderText = "versão"
        Me.versao.Items.AddRange(New Object() {"windows", "web", "todos"})
        Me.versao.Name = "versao"
        '
        'NomeBanco
        '
        Me.NomeBanco.HeaderText = "Nome Banco"
        Me.NomeBanco.Name = "NomeBanco"
        Me.NomeBanco.Width = 200
        '
        'login
        '
        Me.login.HeaderText = "Login (opcional)"
        Me.login.Name = "login"
        Me.login.Width = 150
        '
        'tabpage
        '
        Me.tabpage.HeaderText = "Tabpage"
        Me.tabpage.Name = "tabpage"
        Me.tabpage.ReadOnly = True
        '
        'dashb
        '
        Me.dashb.HeaderText = "Dashboard"
        Me.dashb.Name = "dashb"
        Me.dashb.ReadOnly = True
        '
        'Form_datasource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1537, 819)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GridView1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_datasource"
        Me.Text = "Form_datasource"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GridView1 As DataGridView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents banco As DataGridViewTextBoxColumn
    Friend WithEvents maquina As DataGridViewTextBoxColumn
    Friend WithEvents arquivo As DataGridViewTextBoxColumn
    Friend WithEvents status As DataGridViewTextBoxColumn
    Friend WithEvents versao As DataGridViewComboBoxColumn
    Friend WithEvents NomeBanco As DataGridViewTextBoxColumn
    Friend WithEvents login As DataGridViewTextBoxColumn
    Friend WithEvents tabpage As DataGridViewTextBoxColumn
    Friend WithEvents dashb As DataGridViewTextBoxColumn
End Class
