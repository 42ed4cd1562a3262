' Form whose Load handler prepares the window and then loads or starts a project. It copies the
' icon from form1, fills the form with Panel5, and clears form1.clines. It then sets gtela to
' "projeto" and passes that same key to manual_translate, tutorial and idioma. Next it calls
' carrega if a config file for the current project exists and the command line does not ask for a
' new project; otherwise it calls novo only when vmenu is False. Finally it calls salvar whenever
' vmenu is True.
Partial Public Class project
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this class bind to these controls' events, and
    ''' assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel5 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents CheckBox21 As CheckBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents CheckBox28 As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Button8 As Button
    Friend WithEvents Label57 As Label
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents imagex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox35 As CheckBox
    Friend WithEvents CheckBox36 As CheckBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents CheckBox37 As CheckBox
    Friend WithEvents CheckBox38 As CheckBox
    Friend WithEvents CheckBox39 As CheckBox
    Friend WithEvents CheckBox42 As CheckBox
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ExcluirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents Label65 As Label
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label66 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CheckBox50 As CheckBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Label44 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents Label67 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel

    Private Sub project_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Icon = form1.Icon
        MenuStrip1.Visible = True
        Panel5.Dock = DockStyle.Fill
        ' Setting clines to Nothing drops whatever form1 held before carrega or novo runs.
        form1.clines = Nothing
        gtela = "projeto"
        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")


        ' LCase makes the check case-insensitive, so "NovoProjeto" anywhere in commandline forces
        ' the Else branch; InStr returns 0 only when the text is absent. And, unlike AndAlso,
        ' evaluates both sides. Example: with projeto = "demo" the file checked is
        ' pastaprojeto\Configs\config_demo.ini.
        If InStr(LCase(commandline), "novoprojeto") = 0 And IO.File.Exists(pastaprojeto & "\Configs\config_" & projeto & ".ini") Then
            carrega()
        Else
            ' When vmenu is True and nothing was loaded, neither carrega nor novo runs here.
            If vmenu = False Then
                novo()
            End If
        End If


        ' This runs after either branch, including right after carrega.
        If vmenu Then
            salvar()
        End If
    End Sub
End Class
