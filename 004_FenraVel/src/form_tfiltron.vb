' Partial XtraForm that declares four labels, two DateEdit controls, integer counters, String and
' Object fields for saved values, and Boolean flags. The constructor calls InitializeComponent,
' and Dispose releases the component container before handing off to the base form.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tfiltrob As System.Windows.Forms.Label
    Friend WithEvents tfiltroe As System.Windows.Forms.Label
    Friend WithEvents tfiltroc As System.Windows.Forms.Label
    Friend WithEvents tfiltrod As System.Windows.Forms.Label
    ''' <summary>
    ''' pick1 and pick2 are declared WithEvents so that methods of this class can attach to their
    ''' events with Handles clauses.
    ''' </summary>
    Friend WithEvents pick1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents pick2 As DevExpress.XtraEditors.DateEdit

    Dim ifil As Integer = 0
    Dim ultf As Integer = 0

    ''' <summary>
    ''' The texts and values salva_original keeps for the cancel menu item.
    ''' </summary>
    Private listbox1s As String
    Private listbox2s As String
    Private pick1s As String
    Private pick2s As String

    Private listbox3s As Object
    Private listbox3as As Object
    Private listbox3bs As Object
    Private listbox3cs As Object

    ''' <summary>
    ''' Every flag starts False and every counter starts 0 on each new instance.
    ''' </summary>
    Private temfiltro As Boolean = False
    Private listbox3bool As Boolean = False
    Private listbox3boola As Boolean = False
    Private listbox3boolb As Boolean = False
    Private listbox3boolc As Boolean = False
    Private listbox3boold As Boolean = False
    Private listbox3boole As Boolean = False
    Private listbox3boolf As Boolean = False
    Private listbox3booli As Boolean = False
    Private listbox3boolj As Boolean = False

    Dim wult As Integer = 0
    Dim wpult As Integer = 0

    Private listbox3ds As Object
    Private listbox3es As Object
    Private listbox3fs As Object
    Private listbox3is As Object
    Private listbox3js As Object
    Private emcancela As Boolean = False
    ''' <summary>
    ''' Unlike the Friend and private fields, vopen is Public, so code outside the assembly can also
    ''' read and set it.
    ''' </summary>
    Public vopen As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True) and only if
        ' it exists. This avoids a NullReferenceException when no component was ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form releases its own resources whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

End Class
