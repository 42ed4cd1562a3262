' Designer half of a DevExpress XtraForm that declares the form's controls and holds three
' form-level fields. The constructor runs InitializeComponent, which builds the controls and
' stores them in the WithEvents fields. Storing a control in a WithEvents field connects any
' Handles clauses in the class to that control's events, so handlers fire only after that
' assignment. Dispose releases the designer's component container, then hands off to the base form
' to release the window and its child controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form-level state shared by this class; it starts at zero, and the two strings below start
    ''' empty rather than Nothing, so string operations on them do not fail before a value is
    ''' assigned.
    ''' </summary>
    Dim ntabpages As Integer = 0
    Dim orig As String = ""
    Dim xlogin As String = ""

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control, since every control field
    ''' stays Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, because managed
        ' objects must not be touched from a finalizer. The null check covers forms where the
        ' designer never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the window handle and child controls are freed even
        ' when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control below is Friend WithEvents, so other code in the same assembly can reach it,
    ''' and reassigning a field moves its Handles wiring to the new control.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NovaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ImportarToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DuplicarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AgrupamentoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents status As ToolStripMenuItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Some control names do not match their types. ComboBox1 and textbox1 are ComboBoxes, TextBox8
    ''' is a RichTextBox and textbox11 is a DevExpress MemoEdit, so check the declared type before
    ''' calling text-box members on them.
    ''' </summary>
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    ''' <summary>
    ''' The tab control holds these three declared pages.
    ''' </summary>
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Button12 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox34 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents TextBox8 As RichTextBox
    Friend WithEvents textbox1 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents textbox11 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Label10 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents List6 As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    ''' <summary>
    ''' The file dialog and the color dialog are components rather than visible controls, so they
    ''' show nothing until code calls ShowDialog on them.
    ''' </summary>
    Friend WithEvents Open1 As OpenFileDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Button2 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents Label1 As Label
End Class
