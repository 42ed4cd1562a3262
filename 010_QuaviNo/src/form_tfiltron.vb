Imports System.Data.OleDb
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tfiltro As Label
    Friend WithEvents tfiltroa As Label
    Friend WithEvents tfiltrob As Label
    Friend WithEvents tfiltroe As Label
    Friend WithEvents tfiltroc As Label
    Friend WithEvents tfiltrod As Label

    Dim ifil As Integer = 0
    Dim ultf As Integer = 0
    ''' <summary>
    ''' In a VB multi-variable Dim, each As applies to all names before it, so all four are
    ''' String: the texts salva_original keeps for the cancel menu item.
    ''' </summary>
    Dim listbox1s, listbox2s, pick1s, pick2s As String
    ''' <summary>
    ''' All four names share the one As clause: the EditValue of each list, kept by salva_original.
    ''' </summary>
    Dim listbox3s, listbox3as, listbox3bs, listbox3cs As Object
    Dim temfiltro As Boolean = False
    Dim listbox3bool As Boolean = False
    Dim listbox3boola As Boolean = False
    Dim listbox3boolb As Boolean = False
    Dim listbox3boolc As Boolean = False
    Dim listbox3boold As Boolean = False
    Dim listbox3boole As Boolean = False
    Dim listbox3boolf As Boolean = False
    Dim listbox3booli As Boolean = False
    Dim listbox3boolj As Boolean = False
    Dim wult As Integer = 0
    Dim wpult As Integer = 0
    Dim listbox3ds, listbox3es, listbox3fs, listbox3is, listbox3js As Object
    Dim emcancela As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because until then every WithEvents control field is
    ''' Nothing and no Handles clause is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first. When disposing is False the call
        ' comes from the finalizer, and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run even when components is Nothing, since it releases the form's
        ' controls and window handle.
        MyBase.Dispose(disposing)
    End Sub
End Class
