<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class form_schedulern
    Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_schedulern))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.umav = New System.Windows.Forms.CheckBox()
        Me.AlarmEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.parametros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.programa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AlarmDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SairToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1130, 24)
        Me.MenuStrip1.TabIndex = 31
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
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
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
        Me.CheckBox1.Location = New System.Drawing.Point(483, 123)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(249, 21)
        Me.CheckBox1.TabIndex = 218
        Me.CheckBox1.Text = "Aguardar término da execução"
        '
        'umav
        '
        Me.umav.AutoSize = True
        Me.umav.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.umav.Location = New System.Drawing.Point(483, 79)
        Me.umav.Margin = New System.Windows.Forms.Padding(4)
        Me.umav.Name = "umav"
        Me.umav.Size = New System.Drawing.Size(202, 21)
        Me.umav.TabIndex = 217
        Me.umav.Text = "Rodar somente uma vez"
        '
        'AlarmEnabledCheckBox
        '
        Me.AlarmEnabledCheckBox.AutoSize = True
        Me.AlarmEnabledCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmEnabledCheckBox.Location = New System.Drawing.Point(483, 46)
        Me.AlarmEnabledCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.AlarmEnabledCheckBox.Name = "AlarmEnabledCheckBox"
        Me.AlarmEnabledCheckBox.Size = New System.Drawing.Size(69, 21)
        Me.AlarmEnabledCheckBox.TabIndex = 216
        Me.AlarmEnabledCheckBox.Text = "Ativar"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 215
        Me.Label2.Text = "todos dias"
        '
        'parametros
        '
        Me.parametros.Location = New System.Drawing.Point(98, 158)
        Me.parametros.Name = "parametros"
        Me.parametros.Size = New System.Drawing.Size(999, 21)
        Me.parametros.TabIndex = 214
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 213
        Me.Label5.Text = "&Parâmetros:"
        '
        'programa
        '
        Me.programa.Location = New System.Drawing.Point(98, 120)
        Me.programa.Name = "programa"
        Me.programa.Size = New System.Drawing.Size(356, 21)
        Me.programa.TabIndex = 212
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 211
        Me.Label4.Text = "&Programa:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(98, 38)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(171, 21)
        Me.ComboBox1.TabIndex = 210
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 46)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Nome:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 207
        Me.Label1.Text = "Horário:"
        '
        'AlarmDateTimePicker
        '
        Me.AlarmDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.AlarmDateTimePicker.Location = New System.Drawing.Point(98, 75)
        Me.AlarmDateTimePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.AlarmDateTimePicker.Name = "AlarmDateTimePicker"
        Me.AlarmDateTimePicker.Size = New System.Drawing.Size(111, 21)
        Me.AlarmDateTimePicker.TabIndex = 208
        '
        'form_schedulern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.umav)
        Me.Controls.Add(Me.AlarmEnabledCheckBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.parametros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.programa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AlarmDateTimePicker)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "form_schedulern"
        Me.Text = "form_schedulern"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem As ToolStripMenuItem
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents umav As CheckBox
    Public WithEvents AlarmEnabledCheckBox As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents parametros As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents programa As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Public WithEvents AlarmDateTimePicker As DateTimePicker
End Class
