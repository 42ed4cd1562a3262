<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_scheduler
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_scheduler))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.parametros = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.programa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AlarmDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.settingsOKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(230, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "todos dias"
        '
        'parametros
        '
        Me.parametros.Location = New System.Drawing.Point(110, 154)
        Me.parametros.Name = "parametros"
        Me.parametros.Size = New System.Drawing.Size(999, 20)
        Me.parametros.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "&Parâmetros:"
        '
        'programa
        '
        Me.programa.Location = New System.Drawing.Point(110, 116)
        Me.programa.Name = "programa"
        Me.programa.Size = New System.Drawing.Size(356, 20)
        Me.programa.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "&Programa:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(110, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(171, 21)
        Me.ComboBox1.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Nome:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Horário:"
        '
        'AlarmDateTimePicker
        '
        Me.AlarmDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.AlarmDateTimePicker.Location = New System.Drawing.Point(110, 71)
        Me.AlarmDateTimePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.AlarmDateTimePicker.Name = "AlarmDateTimePicker"
        Me.AlarmDateTimePicker.Size = New System.Drawing.Size(111, 20)
        Me.AlarmDateTimePicker.TabIndex = 19
        '
        'settingsOKButton
        '
        Me.settingsOKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.settingsOKButton.Image = CType(resources.GetObject("settingsOKButton.Image"), System.Drawing.Image)
        Me.settingsOKButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.settingsOKButton.Location = New System.Drawing.Point(17, 197)
        Me.settingsOKButton.Margin = New System.Windows.Forms.Padding(4)
        Me.settingsOKButton.Name = "settingsOKButton"
        Me.settingsOKButton.Size = New System.Drawing.Size(147, 46)
        Me.settingsOKButton.TabIndex = 20
        Me.settingsOKButton.Text = "&Salvar"
        '
        'form_scheduler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 276)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.parametros)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.programa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AlarmDateTimePicker)
        Me.Controls.Add(Me.settingsOKButton)
        Me.Name = "form_scheduler"
        Me.Text = "form_scheduler"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents parametros As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents programa As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Public WithEvents AlarmDateTimePicker As DateTimePicker
    Friend WithEvents settingsOKButton As Button
End Class
