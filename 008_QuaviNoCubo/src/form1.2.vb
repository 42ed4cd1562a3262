' Declares the main form's state: connection and loading flags, logged-in user and database
' selection strings, filter, scenario and grid arrays, drag coordinates and layout counters. It
' also supplies the constructor and the Dispose override. Every field is a per-instance member
' except SuperControls, which is Shared. The constructor builds the designer controls, and Dispose
' releases the component container before the base Form cleans up.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports Devart.Data.Universal
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering.Helpers

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public ipadrao As String = "PT-BR"

    ' Variável para controle da atualização da consulta.
    Private queryRecemAlterada As Boolean = False
    ''' <summary>
    ''' Shared, so a single list is seen by every form1 instance and stays alive after any one form
    ''' is closed.
    ''' </summary>
    Public Shared SuperControls As New List(Of SuperControl)
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 51 by 3 elements; with no As clause, the
    ''' elements are Object.
    ''' </summary>
    Private dfilter(50, 2)
    Public exportar As Boolean = True

    Public blogin As Boolean = False
    Private serial As String = ""

    Public versao As String = "32"

    Private pvac As Integer = 0

    Private xnom As String = ""
    ''' <summary>
    ''' dragging, beginX and beginY have no declared type, so they are Object and take whatever type
    ''' is assigned to them.
    ''' </summary>
    Private dragging = False
    Private beginX = 0    'Coordinates of screen where drag 
    Private beginY = 0 'begins
    Public vnenhuma As Boolean = False

    Private dasc As Integer = 0
    Private wher As String = ""
    Private wher2 As String = ""
    Private wher3 As String = ""
    Private cp As String = ""
    Public s As String = ""
    ''' <summary>
    ''' Holds 101 rows by 4 columns of strings, indexes 0 to 100 and 0 to 3.
    ''' </summary>
    Private datagr(100, 3) As String
    Public cript As String = ""
    Public dfiltro(10, 1) As String
    Public slines As String = ""
    Private tabSendoAlterada As Boolean = False
    Public cclines As String = ""
    ' Indica se a conexão com o banco de dados está ativa ou não.
    Public dconexao As Boolean = False
    Private dll_tab As String = ""
    Private dll_id As String = ""
    Public dtorig As String = ""
    ''' <summary>
    ''' Now() is converted to a string once, when the form is created, using the current culture's
    ''' date format.
    ''' </summary>
    Public dtult As String = Now()
    Public dtv As New DataTable
    ''' <summary>
    ''' Holds 51 rows by 5 columns, indexes 0 to 50 and 0 to 4.
    ''' </summary>
    Public cenario(50, 4) As String
    Private ngroup As New DevExpress.XtraNavBar.NavBarGroup

    Private campos As String = ""
    Private vrod As Integer = 0
    ''' <summary>
    ''' Holds 101 names, indexes 0 to 100.
    ''' </summary>
    Public vnometab(100) As String
    Private db(20, 2)

    Public propath As String = ""
    Private prooperador As String = ""
    Private prorotina As String = ""
    Private promovto As String = ""
    Private promodulo As String = ""
    Public indelete As Boolean = False
    Public Nuppe As Integer = 250
    Private Nupanel As Integer = 20

    Public GNuppe As Integer = 250
    Public GbNuppe As Integer = 20
    Private GpNuppe As Integer = 50
    Private iGpNuppe As Integer = 50
    Private GGNuppe As Integer = 50

    Public inuppe As Integer = 0
    Public cinuppe As Integer = 0

    Public icrystal As Integer = 0
    Public ibutton As Integer = 0
    Public irep As Integer = 0
    Public inupanel As Integer = 0
    Public panelNumber As Integer = 0

    Public gginuppe As Integer = 0
    Public ginuppe As Integer = 0
    Public gbinuppe As Integer = 0
    Public igbinuppe As Integer = 0
    Public gpinuppe As Integer = 0
    Public gxinuppe As Integer = 0
    Public gxinuppe2 As Integer = 0

    ' Indica se o fator está sendo atualizado ou não.
    Private atualizaControls As Boolean = False

    Private SW_SHOW As Int32 = 5
    Private vlr_receitas As Double = 0
    Private vlr_despesas As Double = 0

    'variaveis da conexão. Cada base possui uma conexão com o banco de dados.
    ' Nome do usuário logado.

    Public xuser As String = ""
    Public xstring1 As String = ""
    Public xfiltro As String = ""
    Public xlogin As String = ""
    Public xbasedados As String = ""
    Public xsubbase As String = ""
    Public xloja As String = ""
    Public xanomes1 As String = ""
    Public xanomes2 As String = ""

    Private fileNameString As String = ""
    Private myConnectionString1 As String = ""
    Private mySelectQuery As String = ""

    Public total As Double = 0

    'Control de Acessos
    Public filtro As String = ""

    Public idiomas As String = "PT-BR"

    Public emcarga As Boolean = False
    Private emcargap As Boolean = False
    Private nalerta As Integer = 0
    Public iniciando As Boolean = True

    Private m_ControlKeyPressed As Boolean = False

    ''' <summary>
    ''' Field initializers run before this body, so every field already has its default when
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing a component throws.
        Try
            ' Managed components are released only on an explicit Dispose, and only if the
            ' designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

End Class
