<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Because the controls below are declared WithEvents, Handles clauses elsewhere in this class
    ''' can bind to them. Assigning a new object to one of these fields detaches its handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each control reachable from any code in this assembly, not only from this form.
    ''' Renaming or retyping one can break callers outside this file.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArquivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NovoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SalvarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarNormalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarComoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SalvarEReiniciarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalvarESairToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FiltrosAdicionaisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Status As ToolStripMenuItem
    ''' <summary>
    ''' Panel5a and Panel5 are separate PanelControl fields. Changes to one do not affect the other.
    ''' </summary>
    Friend WithEvents Panel5a As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Panel5 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Despite its name, TabControl1 is a DevExpress XtraTabControl like XtraTabControl1 and
    ''' XtraTabControl2. Its pages are XtraTabPage objects, not standard TabPage objects.
    ''' </summary>
    Friend WithEvents TabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage8 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage9 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage10 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage11 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage12 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage13 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Button9 As Button
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label67 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents CheckBox55 As CheckBox
    Friend WithEvents CheckBox46 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents CheckBox15 As CheckBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents CheckBox31 As CheckBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox28 As CheckBox
    Friend WithEvents Label56 As Label
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents Label66 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents CheckBox23 As CheckBox
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents CheckBox38 As CheckBox
    Friend WithEvents CheckBox24 As CheckBox
    Friend WithEvents CheckBox35 As CheckBox
    Friend WithEvents CheckBox25 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents CheckBox21 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents Label95 As Label
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents Label85 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CheckBox33 As CheckBox
    Friend WithEvents CheckBox32 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    ''' <summary>
    ''' textbox7 is declared as a ListBox. Code that uses it works with list items and selection,
    ''' not with free text.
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
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label78 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label76 As Label
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label75 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents Label64 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents TextBox36 As TextBox
    ''' <summary>
    ''' Read FileName only after ShowDialog returns DialogResult.OK. On cancel, the dialog does not
    ''' hand back a new choice.
    ''' </summary>
    Friend WithEvents Open1 As OpenFileDialog
    ''' <summary>
    ''' This single ColorDialog instance keeps its Color between calls, so each opening starts from
    ''' the last picked color unless Color is set first.
    ''' </summary>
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
    ''' <summary>
    ''' Dim at class level declares Private fields. spath1 starts as Nothing and both flags start as
    ''' False until form code assigns them, so any reader of these must cope with those defaults.
    ''' </summary>
    Dim spath1 As String
    ''' <summary>
    ''' isweb1 and isweb are two independent flags. Setting one never changes the other, so code
    ''' that checks one must not assume the other matches.
    ''' </summary>
    Dim isweb1 As Boolean
    Dim isweb As Boolean

End Class
