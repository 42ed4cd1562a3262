<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_criaNET
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_criaNET))
        Me.dcube1 = New AxCCubeX4.AxContourCubeX()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        CType(Me.dcube1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dcube1
        '
        Me.dcube1.Location = New System.Drawing.Point(805, 387)
        Me.dcube1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dcube1.Name = "dcube1"
        Me.dcube1.OcxState = CType(resources.GetObject("dcube1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.dcube1.Size = New System.Drawing.Size(143, 124)
        Me.dcube1.TabIndex = 14
        Me.dcube1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(26, 23)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(768, 532)
        Me.ListBox1.TabIndex = 15
        '
        'Form_criaNET
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 583)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.dcube1)
        Me.Name = "Form_criaNET"
        Me.Text = "Form1"
        CType(Me.dcube1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dcube1 As AxCCubeX4.AxContourCubeX
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

End Class
