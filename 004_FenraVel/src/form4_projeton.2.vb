' Sets up the project configuration form when it loads: it applies the icon, title and
' translations, then either loads an existing project or starts a new one based on nnovo, the
' command line and free. When vmenu is False or salvar() returns True, GridView2 is rebuilt from
' two comma-separated INI values, pairing each variable name with the test value at the same
' position.
Imports System.Data.OleDb
Imports System.Data.DataViewRowState
Imports System.Drawing.Imaging
Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl

    Private Sub project_Loadn(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = iconn
        Me.Text = "Configuração do Projeto"
        MenuStrip1.Visible = True
        Panel5.Dock = DockStyle.Fill
        clines = Nothing
        gtela = "projeto"
        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")
        ' A non-empty nnovo hides the save, delete and filter menu items before starting a new
        ' project.
        If nnovo <> "" Then
            SalvarComoToolStripMenuItem1.Visible = False
            SalvarEReiniciarToolStripMenuItem.Visible = False
            SalvarESairToolStripMenuItem.Visible = False
            ExcluirToolStripMenuItem.Visible = False
            FiltrosAdicionaisToolStripMenuItem.Visible = False
            novo()
        End If
        ' carrega() runs only when nnovo is empty and either the command line lacks "novoprojeto"
        ' (in any case) or free is set; otherwise novo() runs.
        If (InStr(LCase(commandline), "novoprojeto") = 0 Or free) And nnovo = "" Then
            carrega()
        Else
            novo()
        End If
        ' With OrElse, salvar() is only called when vmenu is True, and the grid is filled only if
        ' it returns True.
        If vmenu = False OrElse salvar() = True Then
            GridView2.AutoGenerateColumns = False
            GridView2.AllowUserToAddRows = True
            GridView2.AllowUserToDeleteRows = True
            GridView2.Rows.Clear()
            GridView2.Columns.Clear()
            GridView2.Columns.Add("campo", acha_idioma("Nome variavel", Nothing, 0))
            GridView2.Columns.Add("campoteste", acha_idioma("Conteúdo Teste", Nothing, 0))
            Dim neditar, neditart, xt() As String
            neditar = INIRead(sPath, projeto, "camposdados")
            neditart = INIRead(sPath, projeto, "camposdadosteste")
            If Trim(neditart) <> "" Then
                xt = Split(neditart, ",")
            End If
            If Trim(neditar) <> "" Then
                Dim dd() As String = Split(neditar, ",")
                For i = 0 To UBound(dd)
                    Dim existe As Boolean = False
                    For Each row As DataGridViewRow In GridView2.Rows
                        If Trim(row.Cells.Item(0).Value) = Trim(dd(i)) Then
                            existe = True
                            Exit For
                        End If
                    Next
                    If existe = False Then
                        Dim teste As String = ""
                        ' xt is assigned only when the test list is non-blank, so this check keeps
                        ' the code from reading it unassigned.
                        If Trim(neditart) <> "" Then
                            ' Missing test values stay empty: names "a,b,c" with tests "1" give
                            ' rows a/1, b/"", c/"".
                            If i <= xt.Length - 1 Then
                                teste = xt(i)
                            End If
                        End If
                        Dim itemCollection() As String = {dd(i), teste}
                        GridView2.Rows.Add(itemCollection)
                    End If

                Next
            End If

            ' Free mode also hides save-as, delete and CheckBox20.
            If free = True Then
                SalvarComoToolStripMenuItem1.Visible = False
                ExcluirToolStripMenuItem.Visible = False
                CheckBox20.Visible = False
            End If
        End If
    End Sub

End Class
