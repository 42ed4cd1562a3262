' Hosts four cube controls and relays their events to the shared logic on form1. On load, the form
' takes its title and icon from form1, hides the help buttons depending on the project INI, and
' applies translation and images. Each cube's AfterMoveDimension handler uses the control's Tag as
' a small state flag. A dimension name in Tag is pushed to the outside axis. The value "reordena"
' blocks re-entry while form1.reordena runs. Toolbar and menu clicks only forward a keyword to
' config.
Imports CCubeX4

Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second cube control; its handlers below follow the same pattern as dcube1.
    ''' </summary>
    Friend WithEvents dcube1a As AxCCubeX4.AxContourCubeX

    Private Sub Form_ccubex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon

        'ajusta icones ajuda
        If INIRead(spath, projeto, "ajuda", "", False, False) = "nao" Then
            ' These four buttons are hidden only when the project's "ajuda" key reads exactly
            ' "nao"; any other value leaves them visible.
            ToolStripButton14.Visible = False
            ToolStripButton30.Visible = False 'link ajuda 
            ToolStripButton46.Visible = False 'video abrir aplicacao
            ToolStripButton62.Visible = False

        End If
        ' Translation, tutorial and language setup all use the "bi" context, and they run before
        ' the images are loaded.
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
        load_images()
    End Sub

    Private Sub dcube1_AfterMoveDimension(sender As Object, e As EventArgs)
        ' A non-empty Tag other than "reordena" is taken as a dimension name. That dimension moves
        ' to the end (-1) of the outside axis, and Tag is cleared so the next move reaches the
        ' else branch.
        If dcube1.Tag <> "" And dcube1.Tag <> "reordena" Then
            dcube1.Cube.Dims(dcube1.Tag).MoveTo(TxDimAxis.xda_outside, -1)
            dcube1.Tag = ""
        Else
            ' Reordering needs the setup.ini flag, no reorder already running, and at least two
            ' outside dimensions: Count 2 gives 1 > 0 and passes, while Count 1 gives 0 and skips.
            ' VB's And evaluates all three operands.
            If Trim(INIRead(pastaprojeto + "\Configs\setup.ini", "Default", "reordena")) = "reordena" And dcube1.Tag <> "reordena" And dcube1.Cube.GetAxisDims(TxDimAxis.xda_outside).Count - 1 > 0 Then
                ' While form1.reordena runs, Tag is "reordena", so move events raised in the
                ' meantime match neither branch and do nothing.
                dcube1.Tag = "reordena"
                form1.reordena()
                dcube1.Tag = ""
            End If
        End If
    End Sub

    Private Sub dcube1a_AfterMoveDimension(sender As Object, e As EventArgs)
        ' Same logic as dcube1's handler, applied to dcube1a.
        If dcube1a.Tag <> "" And dcube1a.Tag <> "reordena" Then
            dcube1a.Cube.Dims(dcube1a.Tag).MoveTo(TxDimAxis.xda_outside, -1)
            dcube1a.Tag = ""
        Else
            If Trim(INIRead(pastaprojeto + "\Configs\setup.ini", "Default", "reordena")) = "reordena" And dcube1a.Tag <> "reordena" And dcube1a.Cube.GetAxisDims(TxDimAxis.xda_outside).Count - 1 > 0 Then
                dcube1a.Tag = "reordena"
                form1.reordena()
                dcube1a.Tag = ""
            End If
        End If
    End Sub

    Private Sub dcube1b_AfterMoveDimension(sender As Object, e As EventArgs)
        If dcube1b.Tag <> "" And dcube1b.Tag <> "reordena" Then
            dcube1b.Cube.Dims(dcube1b.Tag).MoveTo(TxDimAxis.xda_outside, -1)
            dcube1b.Tag = ""
        Else
            If Trim(INIRead(pastaprojeto + "\Configs\setup.ini", "Default", "reordena")) = "reordena" And dcube1b.Tag <> "reordena" And dcube1b.Cube.GetAxisDims(TxDimAxis.xda_outside).Count - 1 > 0 Then
                dcube1b.Tag = "reordena"
                form1.reordena()
                dcube1b.Tag = ""
            End If
        End If
    End Sub

    Private Sub dcube1c_AfterMoveDimension(sender As Object, e As EventArgs)
        If dcube1c.Tag <> "" And dcube1c.Tag <> "reordena" Then
            dcube1c.Cube.Dims(dcube1c.Tag).MoveTo(TxDimAxis.xda_outside, -1)
            dcube1c.Tag = ""
        Else
            If Trim(INIRead(pastaprojeto + "\Configs\setup.ini", "Default", "reordena")) = "reordena" And dcube1c.Tag <> "reordena" And dcube1c.Cube.GetAxisDims(TxDimAxis.xda_outside).Count - 1 > 0 Then
                dcube1c.Tag = "reordena"
                form1.reordena()
                dcube1c.Tag = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' A filter change on any of the four cubes refreshes form1's filter display through the same
    ''' call.
    ''' </summary>
    Private Sub dcube1_OnFiltered(sender As Object, e As EventArgs)
        form1.mostra_filtro()
    End Sub

    Private Sub dcube1a_OnFiltered(sender As Object, e As EventArgs)
        form1.mostra_filtro()
    End Sub

    Private Sub dcube1b_OnFiltered(sender As Object, e As EventArgs)
        form1.mostra_filtro()
    End Sub

    Private Sub dcube1c_OnFiltered(sender As Object, e As EventArgs)
        form1.mostra_filtro()
    End Sub

    ''' <summary>
    ''' Seven buttons and menu items share this handler and all pass "inverte".
    ''' </summary>
    Private Sub InverteToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton21.Click, ToolStripButton53.Click, ToolStripButton37.Click, inverteToolStripMenuItem.Click, ToolStripMenuItem65.Click, ToolStripButton5.Click, ToolStripMenuItem34.Click

        config("inverte")

    End Sub

    ''' <summary>
    ''' Seven buttons and menu items share this handler and all pass "agrega".
    ''' </summary>
    Private Sub AgregaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregaToolStripMenuItem.Click, ToolStripButton22.Click, ToolStripButton6.Click, ToolStripButton54.Click, ToolStripButton38.Click, ToolStripMenuItem66.Click, ToolStripMenuItem42.Click

        config("agrega")
    End Sub

    End Class
