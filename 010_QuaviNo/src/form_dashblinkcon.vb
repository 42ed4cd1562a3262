' Links connection names to the datasource shown in Label2 by storing them in an INI file under
' the project section. Load reads two comma-separated keys, one for desktop and one for web
' connections, and preselects matching entries in ListBox1 and ListBox5. The Unir menu writes the
' current selections back to the same keys, and Excluir removes both keys. Label2 must hold the
' datasource name before Load runs, since every key is built from it.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Linq
Imports System.Data.SqlTypes
Public Class form_dashblinkcon

    Private Sub form_dashblinkcon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon : Me.Text = "Unir Conexões"
        Dim sconde = INI.INIRead(sPath, projeto, Label2.Text & "_condesktop")
        Dim sconw = INI.INIRead(sPath, projeto, Label2.Text & "_conweb")
        ' An empty or blank value skips preselection and leaves the list unselected.
        If Trim(sconde) <> "" Then
            Dim separar() As String
            separar = Split(sconde, ",")
            For i = 0 To ListBox1.Items.Count - 1
                For j = 0 To UBound(separar)
                    ' Both the list item and the stored name are trimmed, so padding saved
                    ' by Save does not prevent a match.
                    If Trim(ListBox1.Items(i)) = Trim(separar(j)) Then
                        ListBox1.SetSelected(i, True)
                        ' Leaves only the inner loop: once this item matches any stored name, the
                        ' remaining names need not be checked.
                        Exit For
                    End If
                Next
            Next
        End If
        ' Applies the same matching to the web connection key and ListBox5.
        If Trim(sconw) <> "" Then
            Dim separar() As String
            separar = Split(sconw, ",")
            For i = 0 To ListBox5.Items.Count - 1
                For j = 0 To UBound(separar)
                    If Trim(ListBox5.Items(i)) = Trim(separar(j)) Then
                        ListBox5.SetSelected(i, True)
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    Private Sub UnirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnirToolStripMenuItem.Click
        Dim tt As String = "", conde
        For Each conde In ListBox1.SelectedItems
            ' A comma goes before every item after the first, so selecting A and B stores "A,B".
            If Trim(tt) <> "" Then
                tt = tt & ","
            End If
            tt = tt & conde.ToString
        Next
        ' With nothing selected an empty value is written, which Load then treats as no links.
        INI.INIWrite(sPath, projeto, Label2.Text & "_condesktop", tt, False)

        'Salvar web
        Dim tt2 As String = "", conde2
        For Each conde2 In ListBox5.SelectedItems
            If Trim(tt2) <> "" Then
                tt2 = tt2 & ","
            End If
            tt2 = tt2 & conde2.ToString
        Next
        INI.INIWrite(sPath, projeto, Label2.Text & "_conweb", tt2, False)

        MsgBox("Conexões vinculadas ao datasource: " & Label2.Text)
    End Sub
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        ' Both keys are removed only after a Yes answer.
        If MsgBox("Deseja desvincular as conexões do datasource: " & Label2.Text, vbYesNo) = vbYes Then
            INI.INIDelete(sPath, projeto, Label2.Text & "_condesktop")

            INI.INIDelete(sPath, projeto, Label2.Text & "_conweb")

            MsgBox("Conexões desvinculadas ao datasource: " & Label2.Text)
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
