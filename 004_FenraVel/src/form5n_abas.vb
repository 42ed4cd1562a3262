<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Start values before any handler runs: zero tabs counted, and empty strings rather than
    ''' Nothing.
    ''' </summary>
    Dim ntabpages As Integer = 0
    Dim orig As String = ""
    Dim xlogin As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control below is Nothing until
    ''' it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then. components stays Nothing when the designer added no components
        ' that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, so the base form still releases its window handle and child
        ' controls even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label27 As Label
End Class
