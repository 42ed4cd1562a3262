' Declares the controls and fields of a Windows Forms form that also uses DevExpress components.
' Group boxes hold combo boxes, check boxes, text boxes and labels. Class-level fields hold a
' connection string, an initial-state flag and two PivotGridControl references, which the rest of
' the partial class reads and sets.
Imports DevExpress.XtraPivotGrid
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets handlers elsewhere in this partial class attach to it
    ''' with Handles clauses. Friend makes the control reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents campoletra As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents campo As ComboBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents CheckBox54 As CheckBox
    Friend WithEvents CheckBox53 As CheckBox
    Friend WithEvents CheckBox52 As CheckBox
    Friend WithEvents CheckBox51 As CheckBox
    Friend WithEvents CheckBox50 As CheckBox
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents CheckBox48 As CheckBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents CheckBox46 As CheckBox
    Friend WithEvents CheckBox45 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    ''' <summary>
    ''' The tbcfonte combo boxes come in four parallel sets (tbcfonte through tbcfonte3), each with
    ''' three more combo boxes and four labels, so a change to one set usually belongs in all four.
    ''' This set also has CheckBox11 and CheckBox8.
    ''' </summary>
    Friend WithEvents tbcfonte3 As ComboBox
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents tbcfonte2 As ComboBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents tbcfonte1 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents tbcfonte As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' XtraTabPage is a DevExpress type, so this form mixes standard WinForms controls with
    ''' DevExpress ones.
    ''' </summary>
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CheckBox35 As CheckBox
    Friend WithEvents ComboBox17 As ComboBox
    Friend WithEvents Label39 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox9 As TextBox

    ''' <summary>
    ''' Being Public, this connection string can be assigned by code outside the form. It is Nothing
    ''' until something sets it.
    ''' </summary>
    Public conexaobi As String
    ''' <summary>
    ''' Dim at class level makes this Private. As a Boolean it starts as False.
    ''' </summary>
    Dim inicial As Boolean
    ''' <summary>
    ''' Both names share one declaration, so tabpag is Public along with pivot. Both are Nothing
    ''' until assigned.
    ''' </summary>
    Public pivot As PivotGridControl, tabpag As String
    ''' <summary>
    ''' Unlike pivot, this reference is Private, so only code in this class can set or read it.
    ''' </summary>
    Private pivot1 As PivotGridControl
    ''' <summary>
    ''' Like inicial, these Dim fields are Private and start as Nothing.
    ''' </summary>
    Dim xstring As String
    Dim vPath As String

End Class
