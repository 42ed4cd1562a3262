' Sets up the project form when it loads: it applies the shared icon, translation and tutorial
' setup, then either loads the current project or starts a new one. After an optional save, it
' fills GridView2 with the variable names stored for the project in an INI file, and hides some
' file-management controls in free mode.
Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel5 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents CheckBox20 As CheckBox
    Friend WithEvents NovoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Label93 As Label
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents Label92 As Label
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents Label88 As Label
    Friend WithEvents CheckBox48 As CheckBox
    Friend WithEvents Button10 As Button
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents Label94 As Label
    Friend WithEvents CheckBox51 As CheckBox

    Private Sub project_Load(sender As Object, e As EventArgs)
        Me.Icon = form1.Icon
        Me.MenuStrip1.Visible = True
        Me.Panel5.Dock = DockStyle.Fill
        form1.clines = Nothing
        gtela = "projeto"
        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")
        ' Command() is the program's command line. An existing project is loaded unless the line
        ' contains "novoprojeto" in any letter case and free is False; free mode always loads.
        If InStr(LCase(Command()), "novoprojeto") = 0 Or free Then
            carrega()
        Else
            novo()
        End If

        If vmenu Then
            ' A failed save ends the load early, so the grid and the free-mode menu hiding are
            ' skipped.
            If salvar() = False Then
                Exit Sub
            End If
        End If
        Me.GridView2.AutoGenerateColumns = False
        Me.GridView2.AllowUserToAddRows = True
        Me.GridView2.AllowUserToDeleteRows = True
        Me.GridView2.Rows.Clear()
        Me.GridView2.Columns.Clear()
        GridView2.Columns.Add("campo", acha_idioma("Nome variavel", Nothing, 0))
        ' The key holds comma-separated variable names for the section named by projeto.
        Dim texto As String = INIRead(form1.sPath, projeto, "camposdados")
        If Trim(texto) <> "" Then
            Dim nomecampos() As String = Split(texto, ",")
            ' Names are compared trimmed against rows already added, so "a, b ,a" gives only two
            ' rows, a and b.
            For iii = 0 To UBound(nomecampos)
                Dim ja As Boolean = False
                For Each Row As DataGridViewRow In GridView2.Rows
                    If Trim(Row.Cells(0).Value) = Trim(nomecampos(iii)) Then
                        ja = True
                        Exit For
                    End If
                Next
                If Not ja Then
                    Dim Linha As String() = New String() {nomecampos(iii), "False", Trim(iii + 1)}
                    GridView2.Rows.Add(Linha)
                End If
            Next
        End If

        ' Free mode hides New, Save As, Delete and CheckBox20.
        If free Then
            NovoToolStripMenuItem1.Visible = False
            SalvarComoToolStripMenuItem1.Visible = False
            ExcluirToolStripMenuItem.Visible = False
            CheckBox20.Visible = False
        End If
    End Sub

End Class
