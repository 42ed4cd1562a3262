<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_atalhos
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Size = New System.Drawing.Size(360, 200)
        Me.ListBox1.Name = "ListBox1"
        Me.CheckBox1.Location = New System.Drawing.Point(12, 222)
        Me.CheckBox1.Size = New System.Drawing.Size(250, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Não mostrar novamente"
        Me.Button1.Location = New System.Drawing.Point(297, 220)
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "OK"
        Me.ClientSize = New System.Drawing.Size(384, 255)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form_atalhos"
        Me.Text = "Atalhos"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
