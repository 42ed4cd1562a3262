' Sets up the tab-editing form when it loads, reading its options from INI files and, when a table
' name is configured, from a database. The load handler fills ComboBox1 and textbox1 with the
' names "Tabpages1", "Tabpages2" and so on, keeping only tabs the current login may use, then
' selects the tab that form1 is showing. It then restores alignment and rotation settings, calls
' qfonte, and runs nova once when the form was opened with Tag "nova".
Partial Public Class Form5_abas
  Inherits System.Windows.Forms.Form

  Friend WithEvents Button11 As System.Windows.Forms.Button
  Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
  Friend WithEvents Label62 As System.Windows.Forms.Label
  Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
  Friend WithEvents Label63 As System.Windows.Forms.Label
  Friend WithEvents Button12 As System.Windows.Forms.Button
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
  Friend WithEvents CheckBox44 As System.Windows.Forms.CheckBox
  Friend WithEvents CheckBox34 As System.Windows.Forms.CheckBox
  Friend WithEvents Button13 As System.Windows.Forms.Button
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents textbox1 As System.Windows.Forms.ComboBox
  Friend WithEvents TextBox8 As System.Windows.Forms.RichTextBox
  Friend WithEvents Label22 As System.Windows.Forms.Label

	Dim ntabpages As Integer
	Dim xlogin As String

	Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Try
			' A "True" value in this login's check14 key disables Panel5.
			If Trim(INI.INIRead(spath, projeto, GlobalVariables.LoginName & "_check14", "False", False, False)) = "True" Then
				Panel5.Enabled = False
			End If
			'leitura usuario
			xlogin = GlobalVariables.LoginName
			If INI.INIRead(spath, projeto, "identidade", "", False, False) <> "sim" And Trim(xlogin) = "" Then
				Label2.Visible = False
				List6.Visible = False
			End If

			ComboBox1.Enabled = True
			Dim stabpages As String = INI.INIRead(spath, projeto, "tabpages", "", False, False)
			' Val gives 0 for an empty or non-numeric value, which makes the next line fall back
			' to form1's own tab count.
			ntabpages = Val(stabpages)
			If ntabpages = 0 Then ntabpages = form1.TabControl1.TabPages.Count

			ComboBox1.Items.Clear()
			textbox1.Items.Clear()
			' When this login's _tabas key is "True", the per-tab user filter below is skipped and
			' every tab is listed.
			Dim fltraplanilha As String = Trim(INI.INIRead(spath, projeto, GlobalVariables.LoginName & "_tabas", "", False, False))
			Dim sqlup As String = INI.INIRead(spath1, "section", "sqlup", "", False, False)
			Dim ptab As Integer = 0
			For nt As Integer = 1 To ntabpages
				Dim avtab As Boolean = True
				Dim ptabx As String = ""

				' Filtering applies only when form1 reports a login or a login name is set;
				' otherwise every tab stays available.
				If form1.blogin Or Trim(xlogin) <> "" Then
					If fltraplanilha <> "True" Then
						' From here a tab stays hidden unless its user list names this login, so
						' an empty or missing list also hides it.
						avtab = False
						If Trim(sqlup) <> "" Then

							' Looks up the row for tab nt in this project; only the usuarios
							' column of the first row is read.
							Dim sqln As String = "Select * from " & sqlup & " where tabpages='" & Trim(nt) & "' and projeto='" & projeto & "'"
							Dim con As Object = oconexao(conexaou, "", tipou, "")
							Dim dr As Object = Nothing
							Try
								dr = ExecutaSQLDataReader(sqln, conexaou, tipou, False, con)
								If dr.read Then
									ptabx = dr("usuarios")
								End If
							Finally
								If dr IsNot Nothing Then dr.close()
								con.close()
							End Try
						Else
							Dim lgintabx As String = Trim(INI.INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(nt) & "_usuarios"))
							' A list not yet moved to pconfigp stands in spath (see project.carrega).
							If lgintabx = "" Then lgintabx = Trim(INI.INIRead(spath, projeto, "tabpages" & Trim(nt) & "_usuarios"))
							ptabx = lgintabx

						End If

						If Trim(ptabx) <> "" Then
							' The list is comma-separated, and both entries and the login are
							' trimmed before comparing, so "x, y" matches login "y".
							Dim arrlogin As String() = Split(ptabx, ",")

							avtab = False
							For l As Integer = 0 To UBound(arrlogin)

								If Trim(arrlogin(l)) = Trim(GlobalVariables.LoginName) Then
									avtab = True : Exit For
								End If
							Next
						End If
					End If
				End If

				If avtab Then ComboBox1.Items.Add("Tabpages" & Trim(nt))
				If avtab Then textbox1.Items.Add("Tabpages" & Trim(nt))



				' SelectedTabPageIndex is zero-based while nt starts at 1, so form1 showing its
				' third tab (index 2) gives ptab 3 and later SelectedIndex 2.
				If nt = form1.TabControl1.SelectedTabPageIndex + 1 Then
					ptab = nt 'pegar qual a pastar onde esta para preencher combo.
				End If
			Next
			' If no tab matched, ptab stays 0 and SelectedIndex becomes -1, which leaves nothing
			' selected.
			If ptab - 1 < ComboBox1.Items.Count Then
				ComboBox1.SelectedIndex = ptab - 1
			End If

			ComboBox5.Text = INI.INIRead(spath, projeto, "alinhar", "", False, False)
			CheckBox34.Checked = INI.INIRead(spath, projeto, "mostrarrodizio", False, False, False)
			CheckBox44.Checked = INI.INIRead(spath, projeto, "rodiziologin", False, False, False)

			qfonte()
			' Tag "nova" makes nova run once, and clearing the tag keeps a later load from
			' repeating it.
			If Me.Tag = "nova" Then
				Call nova()
				Me.Tag = ""
			End If
		Catch ex As Exception
			' Any error during loading is shown in a message box, and the remaining setup steps
			' are skipped.
			MsgBox("Erro ao editar-1: " & Err.Description)
		End Try
	End Sub
End Class
