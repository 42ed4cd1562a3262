' Declares the controls and shared state of a Windows Forms window built around a DevExpress
' chart. The window has tab pages of combo boxes, check boxes, a track bar, memo editors and a
' grid, plus font and color dialogs. Because the controls are WithEvents fields, handler methods
' elsewhere in the class can attach to them with Handles clauses. Public fields give other code
' read and write access to a data table, a Double and three values that start at zero or an empty
' string. The constructor builds the controls, and Dispose releases the components container
' before the base form.
Imports Microsoft.Win32
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports System
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Devart.Data.Linq
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.PivotGridUnboundExpressionEvaluator
Imports DevExpress.RichEdit.Model
Imports DevExpress.Office.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraTreeMap
Imports Devart.Data.MySql
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The main chart; its events can be handled anywhere in the partial class through Handles.
    ''' </summary>
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents QueryBuilderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents status As ToolStripMenuItem
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    ''' <summary>
    ''' Despite its name TextBox1 is a DevExpress MemoEdit, so its editing members are MemoEdit's
    ''' rather than a WinForms TextBox's.
    ''' </summary>
    Friend WithEvents TextBox1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TabPage2 As TabPage
    ''' <summary>
    ''' Visual Basic ignores case, but textbox1d is still a different name from TextBox1 because of
    ''' the trailing d.
    ''' </summary>
    Friend WithEvents textbox1d As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents Label18 As Label
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label17 As Label
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label2 As Label
    ''' <summary>
    ''' DropDownList7 is a plain WinForms ComboBox, as are DropDownList12 and DropDownList14.
    ''' </summary>
    Friend WithEvents DropDownList7 As ComboBox
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents TabPage10 As TabPage
    ''' <summary>
    ''' GridView2 is a WinForms DataGridView, not the DevExpress GridView type imported above.
    ''' </summary>
    Friend WithEvents GridView2 As DataGridView
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Button1 As Button
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents asdf As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents DropDownList14 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents DropDownList12 As ComboBox
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents CheckBox14 As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents vcheia As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents CheckBox12 As CheckBox
    ''' <summary>
    ''' Track2 is a TrackBar, so the value it reports is an Integer within its Minimum and Maximum
    ''' range.
    ''' </summary>
    Friend WithEvents Track2 As TrackBar
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label23 As Label
    Friend WithEvents CheckBox15 As CheckBox
    Friend WithEvents CheckBox16 As CheckBox
    ''' <summary>
    ''' tbcfonte, tbcfontev and tbcfonteg are plain ComboBoxes.
    ''' </summary>
    Friend WithEvents tbcfonte As ComboBox
    Friend WithEvents tbcfontev As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents tbcfonteg As ComboBox
    Friend WithEvents ColorDialog1 As ColorDialog

    ''' <summary>
    ''' Starts at 0 and is Public, so code outside the form can read or change it.
    ''' </summary>
    Public vt As Integer = 0
    ''' <summary>
    ''' Stays Nothing until something assigns it, so code that reads its rows must check for Nothing
    ''' first.
    ''' </summary>
    Public dt As System.Data.DataTable
    ''' <summary>
    ''' As a Double field it starts at 0.0 when nothing has been assigned.
    ''' </summary>
    Public soma As Double
    ''' <summary>
    ''' qsql and qserie start as empty strings rather than Nothing, so string members and
    ''' concatenation work on them before they are set.
    ''' </summary>
    Public qsql As String = ""
    Public qserie As String = ""
    ''' <summary>
    ''' Dim at class level makes deta Private to this form.
    ''' </summary>
    Dim deta As String = ""

    ''' <summary>
    ''' Every WithEvents field is Nothing until InitializeComponent runs, so no control can be used
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization and managed objects are
            ' left alone; components can also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
