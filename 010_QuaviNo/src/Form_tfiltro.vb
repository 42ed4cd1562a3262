' A window of drop-down lists, DevExpress checked combo boxes, date pickers, text boxes and a
' menu, declared as WithEvents fields so the handlers below can bind to their events. Each time
' the window is activated, it is centred horizontally on the primary screen at a fixed height. A
' close by the user only hides it, so the same instance and the values in its controls stay in
' place while the application runs. Focusing either date picker ticks its check box once the focus
' change has been handled.
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Friend WithEvents h4 As System.Windows.Forms.ComboBox
    Friend WithEvents h2 As System.Windows.Forms.ComboBox
    Friend WithEvents h3 As System.Windows.Forms.Label
    Friend WithEvents h1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfiltroe As System.Windows.Forms.Label
    Friend WithEvents tfiltrod As System.Windows.Forms.Label
    Friend WithEvents tfiltroa As System.Windows.Forms.Label
    Friend WithEvents tfiltroc As System.Windows.Forms.Label
    Friend WithEvents tfiltrob As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FiltrosAdicionaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tfiltro As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfiltrof As System.Windows.Forms.Label
    ''' <summary>
    ''' These six multi-select combos, plus listbox3, listbox3i, listbox3j and Checked1, let the
    ''' user tick several items at once, unlike the single-choice ComboBox fields.
    ''' </summary>
    Friend WithEvents listbox3f As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3e As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3d As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3c As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3b As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3a As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Checked1 As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CamposAutorizadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The two date pickers are the only controls bound to a handler in this file, through
    ''' DateTimePicker_Enter.
    ''' </summary>
    Friend WithEvents pick2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents pick1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents listbox3 As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents listbox3i As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents tfiltroi As System.Windows.Forms.Label
    Friend WithEvents listbox3j As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents tfiltroj As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate BarManager instances each own their own set of dock controls, declared after
    ''' each of them.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager2 As DevExpress.XtraBars.BarManager
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl

    ''' <summary>
    ''' Activated fires on every activation, including when the hidden form is shown again, so any
    ''' position the user dragged it to is reset each time.
    ''' </summary>
    Private Sub Form_tfiltro_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' With a work area 1920 wide and a form 600 wide, Left = 1320 / 2 = 660. CInt rounds
        ' halves to even, so an odd gap of 661 gives 330.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
        ' The vertical position is fixed at 150 pixels, whatever the screen height or form height.
        Me.Top = 150

    End Sub

    Private Sub form_tfiltro_onclosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close by the user is cancelled, so the instance and its chosen filters survive until
        ' it is shown again; an application exit or shutdown closes it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' This one handler serves both pickers and tells them apart by sender.
    ''' </summary>
    Private Sub DateTimePicker_Enter(sender As Object, e As EventArgs) Handles pick2.Enter, pick1.Enter
        ' BeginInvoke queues the lambda on the form's UI thread, so it runs after the Enter event
        ' and the messages already pending have been handled, not inside them.
        BeginInvoke(New Action(Sub()
                                   ' The lambda captures sender. DirectCast would throw if the
                                   ' handler were bound to any control that is not a
                                   ' DateTimePicker.
                                   Dim localSender As DateTimePicker = DirectCast(sender, DateTimePicker)
                                   ' From now on the picker reports Checked as True until the user
                                   ' clears its check box again.
                                   localSender.Checked = True
                               End Sub))
    End Sub

End Class
