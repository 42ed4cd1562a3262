' Holds the designer half of the admin window, a DevExpress Fluent Design form: its panel
' container, look-and-feel component and accordion navigation elements, plus string fields, a
' kernel32 INI-reading import and two other forms created with it. The constructor builds the
' controls through InitializeComponent, and Dispose frees the component container before the base
' form cleans up.
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Threading
Imports DevExpress.XtraMap
Imports DevExpress.XtraPrinting
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Runtime.InteropServices
Imports RestSharp
Imports Newtonsoft.Json.Linq
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents FluentDesignFormContainer1 As System.Windows.Forms.Panel
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents AccordionControlElement29 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement30 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement31 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mambiente As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement28 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mlogado As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement27 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement32 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement33 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement34 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement35 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents IA As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement37 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement36 As DevExpress.XtraBars.Navigation.AccordionControlElement

    Private dprojeto As String = ""
    Public spathadm As String
    ''' <summary>
    ''' The W alias with Unicode marshals strings as UTF-16; the caller must pass lpReturnedString
    ''' already sized to nSize characters, and the return value is the count of characters copied
    ''' into it.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private xxstring As String = ""
    ''' <summary>
    ''' Field initializers run before the constructor body, so nn and np exist as soon as admin is
    ''' created, whether or not they are ever shown.
    ''' </summary>
    Private nn As New form_novoprojeto
    Private np As New form4_projeton

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not from the finalizer, and
            ' only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
