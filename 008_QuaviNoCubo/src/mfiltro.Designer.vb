<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class mfiltro
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Size = New System.Drawing.Size(260, 20)
        Me.Label2.Name = "Label2"
        Me.Label3.Location = New System.Drawing.Point(12, 36)
        Me.Label3.Size = New System.Drawing.Size(260, 20)
        Me.Label3.Name = "Label3"
        Me.CheckedListBox1.Location = New System.Drawing.Point(12, 60)
        Me.CheckedListBox1.Size = New System.Drawing.Size(260, 184)
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.Button1.Location = New System.Drawing.Point(197, 252)
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "OK"
        Me.ClientSize = New System.Drawing.Size(284, 286)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "mfiltro"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
End Class
