''' <summary>
''' Project settings: the keys of the project's own section in configs\&lt;projeto&gt;_config.ini that
''' the menu and the login read (Form1 re-reads them when this dialog closes).
''' </summary>
Public Class form4

    ''' <summary>
    ''' Load fills each control from the project's own section (the section is named after projeto)
    ''' of the config file. A key missing from the INI takes the third argument instead, so colunas
    ''' shows 3 and nologin starts checked when unset, while every other field starts empty or
    ''' unchecked.
    ''' </summary>
    Private Sub form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Form1.Icon
        Text = "Projeto: " & projeto

        Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"

        TextBox1.Text = INI.INIRead(config, projeto, "caption", "")
        TextBox2.Text = INI.INIRead(config, projeto, "empresa", "")
        TextBox3.Text = INI.INIRead(config, projeto, "corprincipal", "")
        TextBox4.Text = INI.INIRead(config, projeto, "colunas", "3")
        TextBox5.Text = INI.INIRead(config, projeto, "altura", "")
        TextBox6.Text = INI.INIRead(config, projeto, "grupopadrao", "")
        ' A box is checked only when the trimmed stored text is exactly "True". Any other text,
        ' including lower-case "true", leaves it unchecked.
        CheckBox1.Checked = Trim(INI.INIRead(config, projeto, "nologin", "True")) = "True"
        CheckBox2.Checked = Trim(INI.INIRead(config, projeto, "passar", "")) = "True"
        CheckBox3.Checked = Trim(INI.INIRead(config, projeto, "primeiroacesso", "")) = "True"
        CheckBox4.Checked = Trim(INI.INIRead(config, projeto, "stretch", "")) = "True"

    End Sub

    ''' <summary>
    ''' Save writes the same ten keys, under the same names, to the same section that Load reads, so
    ''' each value round-trips. Boolean.ToString gives "True" or "False", which matches the
    ''' comparison in Load. Text boxes are stored as typed, with no check that colunas or altura
    ''' hold numbers.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"

        INI.INIWrite(config, projeto, "caption", TextBox1.Text, False)
        INI.INIWrite(config, projeto, "empresa", TextBox2.Text, False)
        INI.INIWrite(config, projeto, "corprincipal", TextBox3.Text, False)
        INI.INIWrite(config, projeto, "colunas", TextBox4.Text, False)
        INI.INIWrite(config, projeto, "altura", TextBox5.Text, False)
        INI.INIWrite(config, projeto, "grupopadrao", TextBox6.Text, False)
        INI.INIWrite(config, projeto, "nologin", CheckBox1.Checked.ToString, False)
        INI.INIWrite(config, projeto, "passar", CheckBox2.Checked.ToString, False)
        INI.INIWrite(config, projeto, "primeiroacesso", CheckBox3.Checked.ToString, False)
        INI.INIWrite(config, projeto, "stretch", CheckBox4.Checked.ToString, False)

        MsgBox("Projeto salvo.")
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing here discards any edits, because nothing reaches the INI until Salvar is clicked.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
