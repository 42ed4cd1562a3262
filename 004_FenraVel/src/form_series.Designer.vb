<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_series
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Size = New System.Drawing.Size(460, 20)
        Me.Label3.Name = "Label3"
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Size = New System.Drawing.Size(220, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Séries (largura)"
        Me.ListBox1.Location = New System.Drawing.Point(12, 56)
        Me.ListBox1.Size = New System.Drawing.Size(220, 180)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.Label2.Location = New System.Drawing.Point(252, 34)
        Me.Label2.Size = New System.Drawing.Size(220, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Séries (rótulo)"
        Me.ListBox2.Location = New System.Drawing.Point(252, 56)
        Me.ListBox2.Size = New System.Drawing.Size(220, 180)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.Label4.Location = New System.Drawing.Point(12, 248)
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Largura"
        Me.TextBox1.Location = New System.Drawing.Point(140, 245)
        Me.TextBox1.Size = New System.Drawing.Size(92, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.Label5.Location = New System.Drawing.Point(252, 248)
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Qtd. séries"
        Me.TextBox2.Location = New System.Drawing.Point(380, 245)
        Me.TextBox2.Size = New System.Drawing.Size(92, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.SimpleButton1.Location = New System.Drawing.Point(316, 290)
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Salvar"
        Me.SimpleButton2.Location = New System.Drawing.Point(397, 290)
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Fechar"
        Me.ClientSize = New System.Drawing.Size(484, 330)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_series"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Séries"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
