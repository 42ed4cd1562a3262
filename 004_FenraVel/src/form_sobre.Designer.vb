<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_sobre
	Inherits DevExpress.XtraEditors.XtraForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Open1 = New System.Windows.Forms.OpenFileDialog()
        Me.usuario = New DevExpress.XtraEditors.LabelControl()
        Me.lprojeto = New DevExpress.XtraEditors.LabelControl()
        Me.versao = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(464, 233)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(53, 23)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Fechar"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(32, 48)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 77)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Open1
        '
        Me.Open1.FileName = "OpenFileDialog1"
        '
        'usuario
        '
        Me.usuario.Location = New System.Drawing.Point(171, 48)
        Me.usuario.Name = "usuario"
        Me.usuario.Size = New System.Drawing.Size(66, 13)
        Me.usuario.TabIndex = 2
        Me.usuario.Text = "LabelControl1"
        '
        'lprojeto
        '
        Me.lprojeto.Location = New System.Drawing.Point(171, 76)
        Me.lprojeto.Name = "lprojeto"
        Me.lprojeto.Size = New System.Drawing.Size(66, 13)
        Me.lprojeto.TabIndex = 3
        Me.lprojeto.Text = "LabelControl1"
        '
        'versao
        '
        Me.versao.Location = New System.Drawing.Point(171, 112)
        Me.versao.Name = "versao"
        Me.versao.Size = New System.Drawing.Size(66, 13)
        Me.versao.TabIndex = 4
        Me.versao.Text = "LabelControl1"
        '
        'form_sobre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.versao)
        Me.Controls.Add(Me.lprojeto)
        Me.Controls.Add(Me.usuario)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "form_sobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "form_sobre"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Open1 As OpenFileDialog
    Friend WithEvents usuario As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lprojeto As DevExpress.XtraEditors.LabelControl
    Friend WithEvents versao As DevExpress.XtraEditors.LabelControl
End Class
