<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_skin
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
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(260, 20)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.SimpleButton1.Location = New System.Drawing.Point(116, 60)
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "OK"
        Me.SimpleButton2.Location = New System.Drawing.Point(197, 60)
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 26)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Cancelar"
        Me.AcceptButton = Me.SimpleButton1
        Me.ClientSize = New System.Drawing.Size(284, 100)
        Me.Controls.Add(Me.ComboBoxEdit1)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "form_skin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skin"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
