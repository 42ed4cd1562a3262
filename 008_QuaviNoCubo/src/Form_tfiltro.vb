' Partial Windows Form class marked as designer-generated; it declares integer, string and boolean
' fields starting at zero, False or Nothing, calls InitializeComponent when constructed, and on
' disposal releases its component container before the base form.
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim ultf As Integer = 0
    Dim listbox1s As String
    Dim listbox2s As String
    Dim pick1s As String
    Dim pick2s As String
    Dim listbox3s As String
    Dim listbox3as As String
    Dim listbox3bs As String
    Dim listbox3cs As String
    Dim temfiltro As Boolean = False
    Dim listbox3bool As Boolean = False
    Dim listbox3boola As Boolean = False
    Dim listbox3boolb As Boolean = False
    Dim listbox3boolc As Boolean = False
    Dim listbox3boold As Boolean = False
    Dim listbox3boole As Boolean = False
    Dim listbox3boolf As Boolean = False
    Dim wult As Integer = 0
    Dim wpult As Integer = 0
    Dim listbox3ds As String
    Dim listbox3es As String
    Dim listbox3fs As String
    Dim emcancela As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the form's designer-defined setup exists before use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form still disposes even if releasing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose when it exists; with disposing
            ' False, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
