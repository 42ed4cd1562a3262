' Declares one part of a designer-generated partial form class derived from the DevExpress
' XtraForm. It holds the form's controls and four plain state fields. Every control is a Friend
' WithEvents field, so handlers can bind to it through Handles clauses, and code in the same
' assembly can reach it directly. The state fields at the end keep their language defaults until
' something assigns them.
Imports FenraVel.MSG
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils.Serializing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraSpreadsheet.Fonts
Imports System.Web.UI
Imports DevExpress.XtraPrinting
Imports FenraVel.modgeral1
Imports System.ServiceProcess
Imports DevExpress.CodeParser
Imports System.Data.SqlClient
Imports System.Data.OleDb


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Renaming any of these fields means changing every reference to it, including Handles
    ''' clauses, because WithEvents handlers bind through the field name.
    ''' </summary>
    Friend WithEvents Label56 As Label
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox23 As CheckBox
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox24 As CheckBox
    Friend WithEvents CheckBox25 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents CheckBox21 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents Label85 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CheckBox33 As CheckBox
    Friend WithEvents CheckBox32 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    ''' <summary>
    ''' Despite its name, textbox7 is a ListBox, so code using it must work with Items and
    ''' SelectedIndex rather than a single Text value.
    ''' </summary>
    Friend WithEvents textbox7 As ListBox
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents CheckBox57 As CheckBox
    Friend WithEvents CheckBox44 As CheckBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents Label29 As Label
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents Label28 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents TextBox36 As TextBox
    ''' <summary>
    ''' Open1 and ColorDialog1 are dialog components kept as fields, so their properties, such as
    ''' the last chosen file or color, persist between showings for as long as the form instance
    ''' lives.
    ''' </summary>
    Friend WithEvents Open1 As OpenFileDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Label3 As Label
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents CheckBox58 As CheckBox
    Friend WithEvents CheckBox59 As CheckBox
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents CheckBox60 As CheckBox
    Friend WithEvents CheckBox61 As CheckBox
    Friend WithEvents CheckBox62 As CheckBox
    Friend WithEvents Label96 As Label
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label95 As Label
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents Label97 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label66 As Label
    ''' <summary>
    ''' Taltura and Tlargura are plain TextBox fields, so their values arrive as strings, and any
    ''' numeric use must parse them and deal with empty or non-numeric input.
    ''' </summary>
    Friend WithEvents Taltura As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Tlargura As TextBox
    Friend WithEvents Label98 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    ''' <summary>
    ''' xsegundos, xminutos and xhoras are also plain TextBox fields, so each reads back as text
    ''' rather than a number.
    ''' </summary>
    Friend WithEvents xsegundos As TextBox
    Friend WithEvents Label101 As Label
    Friend WithEvents xminutos As TextBox
    Friend WithEvents Label100 As Label
    Friend WithEvents xhoras As TextBox
    Friend WithEvents Label99 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox35 As CheckBox
    Friend WithEvents CheckBox38 As CheckBox
    Friend WithEvents CheckBox63 As CheckBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label102 As Label
    Friend WithEvents pathexp As TextBox
    Friend WithEvents Label103 As Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gptplus As CheckBox
    Friend WithEvents gptkey As TextBox

    ''' <summary>
    ''' nnovo is Public, so any code holding the form instance can read or set it. It starts as
    ''' Nothing, and VB's string comparison treats Nothing as equal to "", so a test against an
    ''' empty string is also true before the field is assigned.
    ''' </summary>
    Public nnovo As String
    ''' <summary>
    ''' A class-level Dim is Private, so spath1 is reachable only inside this class. It stays
    ''' Nothing until assigned.
    ''' </summary>
    Dim spath1 As String
    ''' <summary>
    ''' isweb1 and isweb are separate Private Booleans that both start False, and setting one leaves
    ''' the other unchanged.
    ''' </summary>
    Dim isweb1 As Boolean
    Dim isweb As Boolean
End Class
