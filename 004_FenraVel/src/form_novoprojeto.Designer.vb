<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_novoprojeto
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.textbox6 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Projeto"
        Me.TextBox2.Location = New System.Drawing.Point(110, 12)
        Me.TextBox2.Size = New System.Drawing.Size(262, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Título"
        Me.TextBox1.Location = New System.Drawing.Point(110, 42)
        Me.TextBox1.Size = New System.Drawing.Size(262, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Grupo"
        Me.textbox6.Location = New System.Drawing.Point(110, 72)
        Me.textbox6.Size = New System.Drawing.Size(262, 21)
        Me.textbox6.Name = "textbox6"
        Me.CheckBox1.Location = New System.Drawing.Point(110, 102)
        Me.CheckBox1.Size = New System.Drawing.Size(262, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Projeto Web"
        Me.SimpleButton1.Location = New System.Drawing.Point(216, 150)
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "OK"
        Me.SimpleButton2.Location = New System.Drawing.Point(297, 150)
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Cancelar"
        Me.AcceptButton = Me.SimpleButton1
        Me.ClientSize = New System.Drawing.Size(384, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.textbox6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_novoprojeto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Novo Projeto"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents textbox6 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
