' Manages named schedule entries kept in config_agendador.ini under the project folder. The
' NomesAlarmes key holds a comma-separated list of entry names, and each name has its own section
' with the keys alarmdate, programa, parametros, alarmenabled, umavez and alarmeaguardar.
' recarrega fills the combo box from that list, and choosing an entry loads its section into the
' controls. salvar writes the controls to the section named by the combo text, and excluir deletes
' that section and rewrites the list. A menu item can also register a path to start at Windows
' logon.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraPrinting

Public Class form_schedulern

    Private Sub form_schedulern_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Scheduler BI"

        Call recarrega()
    End Sub

    Public Sub recarrega()
        ' Resets the shared clines field each time the name list is reloaded.
        clines = Nothing

        Dim IniFile As String = pastaprojeto & "\Configs\config_agendador.ini"
        Dim lista As String = INI.INIRead(IniFile, "NomesAlarmes", "NomesAlarmes", "", False, False)
        ' A list ending in a comma, as salvar writes it, splits into a final empty element, so the
        ' combo box gains a blank item.
        Dim listav() As String = Split(lista, ",")

        ComboBox1.Items.Clear()
        For i As Integer = 0 To UBound(listav)
            ComboBox1.Items.Add(Trim(listav(i)))
        Next

    End Sub

    Private Sub salvar()
        Dim jaestavalista As Boolean
        Dim lista As String
        Dim IniFile As String = pastaprojeto & "\Configs\config_agendador.ini"

        lista = INI.INIRead(IniFile, "NomesAlarmes", "NomesAlarmes", "", False, False)

        ' The section is named by whatever text is in the combo box, so typing a new name creates
        ' a new entry and an existing name is overwritten.
        INI.INIWrite(IniFile, ComboBox1.Text, "alarmdate", AlarmDateTimePicker.Value, False)
        INI.INIWrite(IniFile, ComboBox1.Text, "programa", programa.Text, False)
        INI.INIWrite(IniFile, ComboBox1.Text, "parametros", parametros.Text, False)
        INI.INIWrite(IniFile, ComboBox1.Text, "alarmenabled", AlarmEnabledCheckBox.Checked, False)
        INI.INIWrite(IniFile, ComboBox1.Text, "umavez", umav.Checked, False)
        INI.INIWrite(IniFile, ComboBox1.Text, "alarmeaguardar", CheckBox1.Checked, False)

        lista = INI.INIRead(IniFile, "NomesAlarmes", "NomesAlarmes", "", False, False)

        Dim listav() As String = Split(lista, ",")
        Dim nome As String = ComboBox1.Text
        ComboBox1.Items.Clear()

        jaestavalista = False
        ' Names are compared after trimming, so " A" and "A" count as the same entry.
        For i As Integer = 0 To UBound(listav)
            If Trim(listav(i)) = Trim(nome) Then
                jaestavalista = True
                Exit For
            End If
        Next

        ' For example, with the list "A,B," and a new name C, the list becomes "A,B,C,". A name
        ' already present leaves the list unchanged.
        If jaestavalista = False Then
            ' Names appended here keep a trailing comma after them; a list that Excluir wrote
            ' without one gets its separator first.
            If Trim(lista) <> "" AndAlso Not lista.EndsWith(",") Then lista = lista & ","
            lista = lista & nome & ","
            INI.INIWrite(IniFile, "NomesAlarmes", "NomesAlarmes", lista, False)
        End If
        ' recarrega clears and refills the items, so the typed name is put back afterwards.
        Call recarrega()
        ComboBox1.Text = nome

        MsgBox("Salvo com sucesso!")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim IniFile As String = pastaprojeto & "\Configs\config_agendador.ini"
        ' Relies on implicit conversion, so the stored value must parse as a date; an empty one
        ' leaves the date as it is.
        Dim alarmdate As String = INI.INIRead(IniFile, ComboBox1.Text, "alarmdate", "", False, False)
        ' Other values fall back to "" or "False" when a key is missing, which clears the text
        ' boxes and unchecks the boxes. Stored check values must convert to Boolean.
        If Trim(alarmdate) <> "" Then
            AlarmDateTimePicker.Value = alarmdate
        End If
        programa.Text = INI.INIRead(IniFile, ComboBox1.Text, "programa", "", False, False)
        parametros.Text = INI.INIRead(IniFile, ComboBox1.Text, "parametros", "", False, False)
        AlarmEnabledCheckBox.Checked = INI.INIRead(IniFile, ComboBox1.Text, "alarmenabled", "False", False, False)
        umav.Checked = INI.INIRead(IniFile, ComboBox1.Text, "umavez", "False", False, False)
        CheckBox1.Checked = INI.INIRead(IniFile, ComboBox1.Text, "alarmeaguardar", "False", False, False)
    End Sub

    Private Sub excluir()
        ' Nothing happens unless an item from the list is selected and the user confirms.
        If ComboBox1.SelectedIndex >= 0 AndAlso MsgBox("Deseja excluir agendamento: " & ComboBox1.Text & " ?", vbYesNo) = vbYes Then
            Dim lista As String
            Dim IniFile As String = pastaprojeto & "\Configs\config_agendador.ini"
            Dim nome As String = ComboBox1.Text
            ' The list is rebuilt from the remaining items without a trailing comma. For example,
            ' removing B from A, B, C gives "A,C".
            ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
            lista = ""
            For i As Integer = 0 To ComboBox1.Items.Count - 1
                If Trim(lista) <> "" Then
                    lista = lista & ","
                End If
                lista = lista & ComboBox1.Items(i)
            Next
            INI.INIWrite(IniFile, "NomesAlarmes", "NomesAlarmes", lista, False)

            ' Each key of the entry's section is removed one by one.
            INI.INIDelete(IniFile, nome, "alarmdate")
            INI.INIDelete(IniFile, nome, "alarmenabled")
            INI.INIDelete(IniFile, nome, "programa")
            INI.INIDelete(IniFile, nome, "parametros")
            INI.INIDelete(IniFile, nome, "umavez")
            INI.INIDelete(IniFile, nome, "alarmeaguardar")

            MsgBox("Agendamento excluído!")
            Call recarrega()
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Call salvar()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Call excluir()
    End Sub

    Private Sub AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirAgendamentoQuandoWindowsIniciarToolStripMenuItem.Click
        Dim valor = InputBox("Confirme o caminho do agendador: ", , Application.StartupPath & "\agendador.exe")
        ' Cancelling the input box returns "", which ends the handler without touching the
        ' registry.
        If valor = "" Then Exit Sub

        ' CreateSubKey opens or creates the current user's Run key with write access. Windows
        ' starts each value in that key when the user logs on.
        Dim rk As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        With rk
            .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

            ' Writing the value again under the same name replaces the previous path.
            .SetValue("Agendador", valor)
        End With
        rk.Close()


        MsgBox("Agendador ativado ao iniciar windows!")
    End Sub


    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)

    End Sub

End Class
