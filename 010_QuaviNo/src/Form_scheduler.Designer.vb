<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_scheduler
    Inherits System.Windows.Forms.Form

    'Essa chamada é requerida pelo Windows Form Designer.
    Private components As System.ComponentModel.IContainer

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
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_scheduler))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.parametros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.programa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AlarmDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.umav = New System.Windows.Forms.CheckBox()
        Me.AlarmEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(230, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "todos dias"
        '
        'parametros
        '
        Me.parametros.Location = New System.Drawing.Point(110, 154)
        Me.parametros.Name = "parametros"
        Me.parametros.Size = New System.Drawing.Size(999, 20)
        Me.parametros.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "&Parâmetros:"
        '
        'programa
        '
        Me.programa.Location = New System.Drawing.Point(110, 116)
        Me.programa.Name = "programa"
        Me.programa.Size = New System.Drawing.Size(356, 20)
        Me.programa.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "&Programa:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(110, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(171, 21)
        Me.ComboBox1.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 42)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Nome:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Horário:"
        '
        'AlarmDateTimePicker
        '
        Me.AlarmDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.AlarmDateTimePicker.Location = New System.Drawing.Point(110, 71)
        Me.AlarmDateTimePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.AlarmDateTimePicker.Name = "AlarmDateTimePicker"
        Me.AlarmDateTimePicker.Size = New System.Drawing.Size(111, 20)
        Me.AlarmDateTimePicker.TabIndex = 19
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 30
        Me.MenuStrip1.Text = "MenuStrip1"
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
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Image = CType(resources.GetObject("ExcluirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem
        '
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Image = CType(resources.GetObject("AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Name = "AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem"
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Size = New System.Drawing.Size(271, 20)
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Text = "Abrir Agendamento quando Windows iniciar"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(495, 119)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(249, 21)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "Aguardar término da execução"
        '
        'umav
        '
        Me.umav.AutoSize = True
        Me.umav.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.umav.Location = New System.Drawing.Point(495, 75)
        Me.umav.Margin = New System.Windows.Forms.Padding(4)
        Me.umav.Name = "umav"
        Me.umav.Size = New System.Drawing.Size(202, 21)
        Me.umav.TabIndex = 32
        Me.umav.Text = "Rodar somente uma vez"
        '
        'AlarmEnabledCheckBox
        '
        Me.AlarmEnabledCheckBox.AutoSize = True
        Me.AlarmEnabledCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmEnabledCheckBox.Location = New System.Drawing.Point(495, 42)
        Me.AlarmEnabledCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.AlarmEnabledCheckBox.Name = "AlarmEnabledCheckBox"
        Me.AlarmEnabledCheckBox.Size = New System.Drawing.Size(69, 21)
        Me.AlarmEnabledCheckBox.TabIndex = 31
        Me.AlarmEnabledCheckBox.Text = "Ativar"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.SimpleButton5.Appearance.Options.UseFont = True
        Me.SimpleButton5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(306, 55)
        Me.SimpleButton5.Margin = New System.Windows.Forms.Padding(2)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(116, 36)
        Me.SimpleButton5.TabIndex = 206
        Me.SimpleButton5.Text = "Testar"
        '
        'form_scheduler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 203)
        Me.Controls.Add(Me.SimpleButton5)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.umav)
        Me.Controls.Add(Me.AlarmEnabledCheckBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.parametros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.programa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AlarmDateTimePicker)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "form_scheduler"
        Me.Text = "form_scheduler"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents parametros As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents programa As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Public WithEvents AlarmDateTimePicker As DateTimePicker
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem As ToolStripMenuItem
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents umav As CheckBox
    Public WithEvents AlarmEnabledCheckBox As CheckBox
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
End Class
