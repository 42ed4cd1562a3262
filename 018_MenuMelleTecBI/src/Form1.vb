' Holds the designer-generated half of the main form: the component container, one menu item, a
' widget view with five stack groups, and many public and private fields shared with the rest of
' the partial class. The constructor builds the designer controls. Dispose releases the container
' before the base form.
Imports System.Windows
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars.ViewInfo
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Diagnostics.Process
Imports Ionic.Zip
Imports DevExpress

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TutoriaisEmVídeoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These have no initializers, so they stay Nothing until something assigns them.
    ''' </summary>
    Dim view As WidgetView
    Dim group1 As StackGroup
    Dim group2 As StackGroup
    Dim group3 As StackGroup
    Dim group4 As StackGroup
    Dim group5 As StackGroup

    Dim colunas As Integer
    Dim ultimo As String
    Const Nuppe As Integer = 100
    Public inuppe As Integer = 0
    Public pinuppe As Integer = 0
    Dim Nupp As System.Windows.Forms.Label
    Dim CNupp As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Starts as a fresh Object, so it is not Nothing when the form is created.
    ''' </summary>
    Dim rightcontrol As Object = New Object
    Dim dragging As Boolean

    Dim beginX As Integer
    Dim beginY As Integer
    Dim emcarga As Boolean
    Dim sValue As String
    Public sPath As String
    Dim vfiltro As String
    Dim vlogin As String
    Dim vstring As String
    Dim vbase As String
    Public xcampo1 As String
    Public modulo As String
    Public login As String
    Public leng As String
    Public dt As String
    Public xmodulo As String
    Public campo1 As String
    Public filtro1 As String
    Public mens As String
    Public value As Double
    Dim vlr_receitas As Double = 0
    Dim vlr_despesas As Double = 0

    ''' <summary>
    ''' Set to the executable's folder as each form instance is built, before the constructor calls
    ''' InitializeComponent.
    ''' </summary>
    Public pastaprojeto As String = Application.StartupPath
    Dim versao32 As Boolean = False
    Dim tlojas As DataSet
    Public nloja As Integer
    Public dt_ini As Date
    Public dt_fim As Date


    ''' <summary>
    ''' These start as empty strings rather than Nothing, so string calls on them work before
    ''' anything assigns them.
    ''' </summary>
    Public xuser As String = ""
    Public xstring As String = ""
    Public xstring1 As String = ""
    Public xfiltro As String = ""
    Public xlogin As String = ""
    Public xbasedados As String = ""
    Public xsubbase As String = ""
    Public xloja As String = ""
    Public xanomes1 As String = ""
    Public xanomes2 As String = ""
    Public format As String
    Dim fileNameString As String = ""
    Dim myConnectionString1 As String = ""
    Dim mySelectQuery As String = ""
    Public total As Double = 0
    Public filtro As String = ""
    Public vanomes1 As String
    Public vanomes2 As String
    Dim grupo As String = ""

    ''' <summary>
    ''' Field initializers have already run by this point, so InitializeComponent can use values
    ''' such as pastaprojeto.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the container throws.
        Try
            ' The container may be Nothing, and it is released only on an explicit Dispose, not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
