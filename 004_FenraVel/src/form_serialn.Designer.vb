<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_serialn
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Size = New System.Drawing.Size(360, 36)
        Me.Label5.Name = "Label5"
        Me.Label1.Location = New System.Drawing.Point(12, 52)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Computador"
        Me.Label2.Location = New System.Drawing.Point(110, 52)
        Me.Label2.Size = New System.Drawing.Size(262, 20)
        Me.Label2.Name = "Label2"
        Me.Label3.Location = New System.Drawing.Point(12, 82)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Login"
        Me.TextBox1.Location = New System.Drawing.Point(110, 80)
        Me.TextBox1.Size = New System.Drawing.Size(262, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.Label4.Location = New System.Drawing.Point(12, 112)
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Senha"
        Me.TextBox2.Location = New System.Drawing.Point(110, 110)
        Me.TextBox2.Size = New System.Drawing.Size(262, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = "*"c
        Me.SimpleButton1.Location = New System.Drawing.Point(216, 146)
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Validar"
        Me.SimpleButton2.Location = New System.Drawing.Point(297, 146)
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Cancelar"
        Me.AcceptButton = Me.SimpleButton1
        Me.ClientSize = New System.Drawing.Size(384, 184)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_serialn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
