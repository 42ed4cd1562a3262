<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_conexao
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
        Me.Label56 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SalvarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(28, 45)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 14)
        Me.Label56.TabIndex = 111
        Me.Label56.Text = "Nome amigável:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(123, 45)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(246, 21)
        Me.ComboBox1.TabIndex = 112
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Location = New System.Drawing.Point(164, 240)
        Me.CheckBox34.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox34.TabIndex = 118
        Me.CheckBox34.Text = "Sempre criptografar"
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(164, 260)
        Me.CheckBox28.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox28.TabIndex = 117
        Me.CheckBox28.Text = "Gravar sem criptografar"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(164, 280)
        Me.CheckBox27.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(206, 17)
        Me.CheckBox27.TabIndex = 116
        Me.CheckBox27.Text = "Armazenar conexão em local diferente"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(28, 238)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(106, 19)
        Me.Button5.TabIndex = 115
        Me.Button5.Text = "Testar conexão"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(28, 131)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(702, 89)
        Me.TextBox3.TabIndex = 114
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(25, 115)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 14)
        Me.Label20.TabIndex = 113
        Me.Label20.Text = "String de Conexão:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 81)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Modo Conexão:"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"SQL", "MySQL", "Oracle", "Firebird", "Postgre", "ODBC", "OLEDB", "XML", "SQLite", "Hana"})
        Me.ComboBox5.Location = New System.Drawing.Point(123, 79)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(147, 21)
        Me.ComboBox5.TabIndex = 119
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvarToolStripMenuItem, Me.SairToolStripMenuItem, Me.ExcluirConexãoToolStripMenuItem, Me.NovaConexãoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(843, 24)
        Me.MenuStrip1.TabIndex = 121
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Image = My.Resources.Resources.reg_salvar
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl S"
        Me.SalvarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.SairToolStripMenuItem.Text = "Sair"
        '
        'ExcluirConexãoToolStripMenuItem
        '
        Me.ExcluirConexãoToolStripMenuItem.Name = "ExcluirConexãoToolStripMenuItem"
        Me.ExcluirConexãoToolStripMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.ExcluirConexãoToolStripMenuItem.Text = "Excluir conexão"
        '
        'NovaConexãoToolStripMenuItem
        '
        Me.NovaConexãoToolStripMenuItem.Name = "NovaConexãoToolStripMenuItem"
        Me.NovaConexãoToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.NovaConexãoToolStripMenuItem.Text = "Nova conexão"
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(32, 566)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(640, 20)
        Me.TextBox30.TabIndex = 135
        Me.TextBox30.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Pass" &
    "word=;"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(32, 552)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(43, 12)
        Me.Label44.TabIndex = 134
        Me.Label44.Text = "OLEDB:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(238, 318)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(380, 12)
        Me.Label30.TabIndex = 133
        Me.Label30.Text = "(para conexões OLEDB ou ODBC, consulte em www.connectionstrings.com)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(30, 510)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 12)
        Me.Label29.TabIndex = 132
        Me.Label29.Text = "Postgre:"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(33, 525)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(640, 20)
        Me.TextBox19.TabIndex = 131
        Me.TextBox19.Text = "Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPass" &
    "word;;Provider=MySQL;"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(30, 471)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 12)
        Me.Label28.TabIndex = 130
        Me.Label28.Text = "Firebird:"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(33, 486)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(640, 20)
        Me.TextBox18.TabIndex = 129
        Me.TextBox18.Text = "User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(32, 428)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 12)
        Me.Label27.TabIndex = 128
        Me.Label27.Text = "Oracle:"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(34, 443)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(640, 20)
        Me.TextBox17.TabIndex = 127
        Me.TextBox17.Text = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DA" &
    "TA=(SERVICE_NAME=MyOracleSID)));;uid=???;pwd=???;;Provider=MySQL;Direct=True"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(30, 384)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 12)
        Me.Label26.TabIndex = 126
        Me.Label26.Text = "MySQL:"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(33, 399)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(640, 20)
        Me.TextBox16.TabIndex = 125
        Me.TextBox16.Text = "Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;" &
    "Provider=MySQL;Direct=True"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(30, 344)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 12)
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "SQL Server:"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(33, 359)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(640, 20)
        Me.TextBox15.TabIndex = 123
        Me.TextBox15.Text = "Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPasswor" &
    "d;"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(29, 318)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 12)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Exemplos de Conexões NATIVAS:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(596, 240)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(134, 17)
        Me.CheckBox1.TabIndex = 136
        Me.CheckBox1.Text = "Usar em todos projetos"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(596, 260)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 26)
        Me.Button1.TabIndex = 137
        Me.Button1.Text = "Limpar conexão geral"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'form_conexao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 595)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TextBox30)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.CheckBox34)
        Me.Controls.Add(Me.CheckBox28)
        Me.Controls.Add(Me.CheckBox27)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "form_conexao"
        Me.Text = "form_conexao"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label56 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents CheckBox34 As CheckBox
    Friend WithEvents CheckBox28 As CheckBox
    Friend WithEvents CheckBox27 As CheckBox
    Friend WithEvents Button5 As Button
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBox30 As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents ExcluirConexãoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NovaConexãoToolStripMenuItem As ToolStripMenuItem
End Class
