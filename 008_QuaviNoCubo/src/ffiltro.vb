' Lets the user choose a fact filter for a ContourCube grid and stores it in an INI file under
' keys ending in the table name tb1. The filter can keep the first N items, values above a number
' or values above a percent, and can be inverted or left unsorted. Each option change builds a
' flag word and at once calls FilterGridByFact on the last row dimension, so the grid updates
' live. The inopen field mutes that live filtering while filtra loads saved values into the
' controls. filtra then applies the filter once at the saved column and, with n = 1, closes the
' form, so callers can reapply a saved filter without showing it. Button2_Click validates the grid
' layout before salvaclick writes or blanks the keys.
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Runtime.InteropServices
Imports System.ComponentModel.Design
Imports DevExpress.Utils.Filtering
Imports CCubeX4
Partial Public Class ffiltro
    Inherits Form
    ''' <summary>
    ''' True while filtra is writing saved values into the controls, so their change handlers and
    ''' initControls do nothing until loading ends.
    ''' </summary>
    Dim inopen As Boolean
    ''' <summary>
    ''' Suffix added to every INI key, which keeps one saved filter per table name.
    ''' </summary>
    Dim tb1 As String
    Dim dcube1 As AxCCubeX4.AxContourCubeX
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' obj1 is assigned to the ContourCube field by late-bound conversion, so it must be a grid of
    ''' that type.
    ''' </summary>
    Sub New(obj1 As Object, tb As String)
        InitializeComponent()
        tb1 = tb
        dcube1 = obj1
    End Sub

    Private Sub ffiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        inopen = False
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        ' A filter is restored on load only if the flag is the text "true"; the comparison ignores
        ' case and surrounding spaces.
        If Trim(LCase(INIRead(vpath, vgauge, "ffiltro_" & tb1))) = "true" Then
            filtra(0, "")
        End If
    End Sub
    Sub filtra(ByVal n As Integer, Optional ByVal tb2 As String = "", Optional obj2 As Object = Nothing)
        inopen = True
        If obj2 IsNot Nothing Then dcube1 = obj2
        If Trim(tb2) <> "" Then tb1 = tb2
        ' IIf yields 1 or 0, which converts to True or False for the radio button.
        rdFirstOf.Checked = IIf(Trim(LCase(INIRead(vpath, vgauge, "rdfirstof_" & tb1))) = "true", 1, 0)
        rdPercent.Checked = IIf(Trim(LCase(INIRead(vpath, vgauge, "rdpercent_" & tb1))) = "true", 1, 0)
        rdValue.Checked = IIf(Trim(LCase(INIRead(vpath, vgauge, "rdvalue_" & tb1))) = "true", 1, 0)
        TextBox1.Text = Trim(INIRead(vpath, vgauge, "text_" & tb1))
        Dim inverseValue As String = Trim(INIRead(vpath, vgauge, "cbinverse_" & tb1))
        ' salvaclick stores "True" or "False", and that text converts to the Boolean; an empty
        ' entry falls back to 0, which is False.
        cbInverse.Checked = IIf(Trim(inverseValue) <> "", inverseValue, 0)
        Dim noSortValue As String = Trim(INIRead(vpath, vgauge, "cbnosort_" & tb1))
        cbNoSort.Checked = IIf(Trim(noSortValue) <> "", noSortValue, 0)
        inopen = False
        ' Ticked so that a later save keeps the restored settings rather than blanking them.
        check1.Checked = True
        ' tp = 1 makes Filter use the saved column instead of the current cell's column.
        havechanged(1)
        If n = 1 Then Me.Close()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Saving a filter is allowed only when each axis has one dimension and one fact is
        ' visible.
        If dcube1.VAxis.Dims.Count > 1 Or dcube1.HAxis.Dims.Count > 1 Then
            MsgBox("Nesta opção voce deve ter apenas 1 campo na LINHA, COLUNA e VALOR. Filtro nao salvo.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If dcube1.VisibleFacts.Count > 1 Then
            MsgBox("Selecione somente um valor. Filtro nao salvo.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If rdFirstOf.Checked = False Or cbNoSort.Checked = True Then
            MsgBox("Nesta opção voce deve selecionar PRIMEIROS e nao precisa usar opcao SEM ORDENAR.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        salvaclick()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Removes fact filtering on every axis; if this throws, the controls keep their
            ' values.
            dcube1.CancelFactFiltering(TxDimAxis.xda_every)
            initControls()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub initControls()
        If inopen = False Then
            rdFirstOf.Checked = False
            rdPercent.Checked = False
            rdValue.Checked = False
            cbInverse.Checked = False
            cbNoSort.Checked = False
            Label.Text = ""
            TextBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' flag carries the bits that havechanged builds; tp = 1 means the saved filter is being
    ''' replayed.
    ''' </summary>
    Private Sub Filter(ByVal flag As Integer, ByVal tp As Integer)
        Try
            Dim action As Integer = 0
            Dim InvMode As Boolean = cbInverse.Checked
            If rdFirstOf.Checked Then action = 1
            If rdValue.Checked Then action = 4
            If rdPercent.Checked Then action = 2
            If cbInverse.Checked Then action = action Or 128
            If cbNoSort.Checked Then action = action Or 64
            Dim n As Double
            ' Val reads the leading number, so "10abc" gives 10 and non-numeric text gives 0.
            n = Val(TextBox1.Text)
            ' With no row dimensions v is -1, the indexing throws, and the Catch leaves the grid
            ' unfiltered.
            Dim v As Integer = dcube1.VAxis.Dims.Count - 1
            Dim vd As IGridDim = dcube1.VAxis.Dims(v)
            ' Filters by the last row dimension, on the column of the current cell, or on the
            ' saved column when the saved filter is reapplied.
            Dim col As Integer = dcube1.CurrentCell.Col
            If tp = 1 Then
                Dim savedCol As String = Trim(INIRead(vpath, vgauge, "currentcol_" & tb1))
                If savedCol <> "" Then col = CInt(Val(savedCol))
            End If
            dcube1.FilterGridByFact(vd, col, 0, n, flag)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub havechanged(ByVal tp As Integer)
        If inopen = False Then
            Dim flag As Integer = 0
            Dim inverse As Boolean
            inverse = cbInverse.Checked
            ' Typing in the text box clears every option, and this check stops any filtering until
            ' an option is picked again.
            If rdFirstOf.Checked = False And rdValue.Checked = False And rdPercent.Checked = False Then
                Exit Sub
            End If
            ' Base codes are 1 for first-of, 4 for value and 2 for percent; inverse adds 128 and
            ' no-sort adds 64. For example, first-of with inverse gives 1 Or 128 = 129, and the
            ' label reads "Ultimos".
            If rdFirstOf.Checked = True Then
                flag = 1
                Label.Text = IIf(inverse, "Ultimos", "Primeiros")
            End If
            If rdValue.Checked = True Then
                flag = 4
                Label.Text = IIf(inverse, "Menor que", "Maior que")
            End If
            If rdPercent.Checked = True Then
                flag = 2
                Label.Text = IIf(inverse, "Menor que %", "Maior que %")
            End If

            If cbInverse.Checked Then flag = flag Or 128
            If cbNoSort.Checked Then flag = flag Or 64
            Filter(flag, tp)
        End If
    End Sub
    Private Sub rdFirstOf_CheckedChanged(sender As Object, e As EventArgs) Handles rdFirstOf.CheckedChanged
        havechanged(0)
    End Sub
    Private Sub rdPercent_CheckedChanged(sender As Object, e As EventArgs) Handles rdPercent.CheckedChanged
        havechanged(0)
    End Sub
    Private Sub rdValue_CheckedChanged(sender As Object, e As EventArgs) Handles rdValue.CheckedChanged
        havechanged(0)
    End Sub
    ''' <summary>
    ''' Changing the number resets every option, so the user types the number first and then picks
    ''' the filter kind.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        initControls()
    End Sub
    Public Sub salvaclick()
        ' With check1 cleared, the keys are blanked, so the form will not restore a filter on its
        ' next load. The currentcol key is left as it was.
        If check1.Checked Then
            INIWrite(vpath, vgauge, "ffiltro_" & tb1, "true", False)
            INIWrite(vpath, vgauge, "rdfirstof_" & tb1, Trim(rdFirstOf.Checked), False)
            INIWrite(vpath, vgauge, "rdpercent_" & tb1, Trim(rdPercent.Checked), False)
            INIWrite(vpath, vgauge, "rdvalue_" & tb1, Trim(rdValue.Checked), False)
            INIWrite(vpath, vgauge, "text_" & tb1, Trim(TextBox1.Text), False)
            INIWrite(vpath, vgauge, "cbinverse_" & tb1, Trim(cbInverse.Checked), False)
            INIWrite(vpath, vgauge, "cbnosort_" & tb1, Trim(cbNoSort.Checked), False)
            ' Stores the grid column that is current at save time. filtra reads it back through
            ' Filter with tp = 1.
            INIWrite(vpath, vgauge, "currentcol_" & tb1, Trim(dcube1.CurrentCell.Col), False)
            MsgBox("Filtro salvo com sucesso!", MsgBoxStyle.Information)
        Else
            INIWrite(vpath, vgauge, "ffiltro_" & tb1, "", False)
            INIWrite(vpath, vgauge, "rdfirstof_" & tb1, "", False)
            INIWrite(vpath, vgauge, "rdpercent_" & tb1, "", False)
            INIWrite(vpath, vgauge, "rdvalue_" & tb1, "", False)
            INIWrite(vpath, vgauge, "text_" & tb1, "", False)
            INIWrite(vpath, vgauge, "cbinverse_" & tb1, "", False)
            INIWrite(vpath, vgauge, "cbnosort_" & tb1, "", False)
        End If
    End Sub
    Private Sub cbInverse_CheckedChanged(sender As Object, e As EventArgs) Handles cbInverse.CheckedChanged
        havechanged(0)
    End Sub
    Private Sub cbNoSort_CheckedChanged(sender As Object, e As EventArgs) Handles cbNoSort.CheckedChanged
        havechanged(0)
    End Sub
End Class
