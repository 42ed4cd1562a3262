<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_tabpages
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.Button1.Location = New System.Drawing.Point(218, 11)
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "OK"
        Me.ClientSize = New System.Drawing.Size(290, 46)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "Form_tabpages"
        Me.Text = "Tabpage"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
