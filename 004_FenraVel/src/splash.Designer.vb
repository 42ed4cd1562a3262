<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class splash
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(splash))
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblcompany = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.textbox1 = New DevExpress.XtraEditors.TextEdit()
        Me.Textbox2 = New DevExpress.XtraEditors.TextEdit()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textbox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Textbox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Calibri Light", 12.0!)
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.AppearanceHovered.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SimpleButton1.Location = New System.Drawing.Point(110, 216)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 30)
        Me.SimpleButton1.TabIndex = 76
        Me.SimpleButton1.Text = "Entrar"
        '
        'lblcompany
        '
        Me.lblcompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcompany.AutoSize = True
        Me.lblcompany.Font = New System.Drawing.Font("Segoe UI Light", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcompany.ForeColor = System.Drawing.Color.Black
        Me.lblcompany.Location = New System.Drawing.Point(125, 31)
        Me.lblcompany.Name = "lblcompany"
        Me.lblcompany.Size = New System.Drawing.Size(0, 50)
        Me.lblcompany.TabIndex = 71
        Me.lblcompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri Light", 14.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(29, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 23)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "Senha:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri Light", 14.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(17, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 23)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Usuário:"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Calibri Light", 12.0!)
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.AppearanceHovered.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SimpleButton2.Location = New System.Drawing.Point(191, 216)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(65, 30)
        Me.SimpleButton2.TabIndex = 77
        Me.SimpleButton2.Text = "Sair"
        '
        'piclogo
        '
        Me.piclogo.Location = New System.Drawing.Point(110, 31)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(100, 64)
        Me.piclogo.TabIndex = 78
        Me.piclogo.TabStop = False
        Me.piclogo.Visible = False
        '
        'textbox1
        '
        Me.textbox1.Location = New System.Drawing.Point(110, 139)
        Me.textbox1.Name = "textbox1"
        Me.textbox1.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox1.Properties.Appearance.Options.UseFont = True
        Me.textbox1.Size = New System.Drawing.Size(146, 20)
        Me.textbox1.TabIndex = 79
        '
        'Textbox2
        '
        Me.Textbox2.Location = New System.Drawing.Point(110, 176)
        Me.Textbox2.Name = "Textbox2"
        Me.Textbox2.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textbox2.Properties.Appearance.Options.UseFont = True
        Me.Textbox2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Textbox2.Size = New System.Drawing.Size(146, 20)
        Me.Textbox2.TabIndex = 80
        '
        'splash
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.Textbox2)
        Me.Controls.Add(Me.textbox1)
        Me.Controls.Add(Me.piclogo)
        Me.Controls.Add(Me.SimpleButton2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.lblcompany)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.IconOptions.Icon = CType(resources.GetObject("splash.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "splash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textbox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Textbox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblcompany As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents piclogo As PictureBox
    Friend WithEvents textbox1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Textbox2 As DevExpress.XtraEditors.TextEdit
End Class
