' Saves and restores the layout of a ContourCube pivot view, and handles two events of the form.
' SaveLayout walks the cube returned by dcube1n(Me) and writes each setting as a row of an
' in-memory ADODB recordset with Object, Name, Property and Value columns, then saves it as XML.
' LoadLayout reopens such a file, narrows it by the Object column and replays the settings onto a
' cube control in a fixed order. The shared vgauge variable links the handlers: the scenarios
' button sets it to the cube's name, and the title double-click passes it to INIRead when deciding
' whether to open the mfiltro dialog.
Imports DevExpress.XtraCharts
Imports ADODB
Imports System.Data.OleDb
Imports DevExpress.XtraCharts.Native
Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    Private Sub dcube1c_OnDimTitleDblClick(sender As Object, e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent)

        ' Only an entry that trims to exactly "True" opens the dialog; any other text leaves it
        ' closed.
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            ' The caption and internal name of the clicked dimension are handed to the dialog
            ' through its labels before it opens modally.
            mfiltro.Label2.Text = e.gridDim.Caption
            mfiltro.Label3.Text = e.gridDim.Name
            mfiltro.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Each recordset row is one setting: Object says what kind of item it is, Name which item,
    ''' Property which attribute and Value its value.
    ''' </summary>
    Public Sub SaveLayout(ltFile As String)

        Dim vcol, vrow, valor, fso 'As Object
        Dim TextFields() = {"Object", "Name", "Property", "Value"}

        form1.grava_log("um", "savelayout", "", "")

        Dim layoutRs As New ADODB.Recordset

        layoutRs.Fields.Append(TextFields(0), DataTypeEnum.adBSTR, 10)
        layoutRs.Fields.Append(TextFields(1), DataTypeEnum.adBSTR, 50)
        ' Property and Value are variants, so booleans, axis values and numbers keep their types
        ' in the XML file.
        layoutRs.Fields.Append(TextFields(2), DataTypeEnum.adVariant, 50)
        layoutRs.Fields.Append(TextFields(3), DataTypeEnum.adVariant, 255)

        ' Opening with no source or connection gives an empty, disconnected recordset that AddNew
        ' can fill.
        layoutRs.Open(, , CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)

        form1.grava_log("dois", "savelayout", "", "")

        ' AddNew with a field-name array and a matching value array adds a whole row in one call.
        layoutRs.AddNew(TextFields, {"Cube", dcube1n(Me).Name, "RootAxis", dcube1n(Me).Cube.RootAxis})        'ajustado o nome do dcube1 para pegar conforme o especificado aqui

        form1.grava_log("tres", "savelayout", "", "")

        With dcube1n(Me)
            For Each fact As CCubeX4.IViewFact In dcube1n(Me).Facts
                form1.grava_log("quatro", "savelayout ", fact.Name, "")
                layoutRs.AddNew(TextFields, {"Fact", fact.Name, "Visible", fact.Visible})
            Next
            For Each vdim As CCubeX4.IViewDim In dcube1n(Me).Dims
                form1.grava_log("cinco", "savelayout ", vdim.Name, "")
                layoutRs.AddNew(TextFields, {"Dim", vdim.Name, "Axis", vdim.CubeDim.Axis})
                layoutRs.AddNew(TextFields, {"Dim", vdim.Name, "Pos", vdim.CubeDim.Pos})
                layoutRs.AddNew(TextFields, {"Dim", vdim.Name, "Totals", vdim.NoTotals})
                layoutRs.AddNew(TextFields, {"Dim", vdim.Name, "Descending", vdim.Descending})
                ' True when GetValues(2) holds more entries than GetValues(1). With 8 against 3 it
                ' is True and the 3 values of GetValues(1) are written; with 2 against 5, or on a
                ' tie, it is False and GetValues(2) is written, so the shorter list is stored.
                valor = vdim.CubeDim.GetValues(2).Count > vdim.CubeDim.GetValues(1).Count
                ' In these rows Name holds the marker and Property the dimension name, the reverse
                ' of Dim rows; LoadLayout reads DimsFilter rows in this same layout.
                layoutRs.AddNew(TextFields, {"DimsFilter", "InvertFilterSelection", vdim.Name, valor})
                For Each vcol In vdim.CubeDim.GetValues(IIf(valor, 1, 2))
                    form1.grava_log("seis", "savelayout ", vdim.Name, "")
                    layoutRs.AddNew(TextFields, {"DimsFilter", "Filter", vdim.Name, vcol})
                Next


            Next

            Dim oldNT
            Dim oldGT

            ' The totals flags are kept so they can be restored after the axes are read.
            oldNT = .NoTotals
            oldGT = .NoGrandTotals

            ' With totals hidden, the axis sections hold only member values.
            .NoTotals = True
            .NoGrandTotals = True

            If dcube1n(Me).HAxis.Length > 0 Then
                For vcol = 0 To .HAxis.Length - 1
                    valor = ""
                    For vrow = 0 To .HAxis.GetSection(vcol).CurrentWidth - 1

                        ' Values are joined with line feeds, so A, B and C become A, LF, B, LF, C,
                        ' with no leading separator.
                        valor = valor & IIf(valor = "", "", ControlChars.Lf) & .HAxis.GetSection(vcol).GetValue(vrow)
                    Next
                    form1.grava_log("sete", "savelayout ", "", "")
                    ' Str puts a leading space before positive numbers, so Trim is needed to get
                    ' names such as "Section0".
                    layoutRs.AddNew(TextFields, {"Axis", "Horizontal", "Section" & Trim(Str(vcol)), valor})
                Next
            End If

            If dcube1n(Me).VAxis.Length > 0 Then
                For vcol = 0 To .VAxis.Length - 1
                    valor = ""
                    For vrow = 0 To .VAxis.GetSection(vcol).CurrentWidth - 1
                        valor = valor & IIf(valor = "", "", ControlChars.Lf) & .VAxis.GetSection(vcol).GetValue(vrow)
                    Next
                    form1.grava_log("oito", "savelayout ", "", "")
                    layoutRs.AddNew(TextFields, {"Axis", "Vertical", "Section" & Trim(Str(vcol)), valor})
                Next
            End If
            .NoTotals = oldNT
            .NoGrandTotals = oldGT
        End With


        fso = CreateObject("Scripting.FileSystemObject")
        ' ADO's Save raises an error when the target file already exists, so any old file is
        ' deleted first.
        If fso.FileExists(ltFile) Then fso.DeleteFile(ltFile)
        form1.grava_log("nove", "savelayout ", "", "")
        layoutRs.Save(ltFile, PersistFormatEnum.adPersistXML)
        layoutRs.Close()
    End Sub
    ''' <summary>
    ''' When dcube1 is omitted, the cube is taken from tp through dcube1n.
    ''' </summary>
    Public Sub LoadLayout(ltFile As String, tp As Form_ccubex, Optional dcube1 As AxCCubeX4.AxContourCubeX = Nothing)
        'Aqui é passado o form que pode ter o original dcube1 ou o dcubeinternet
        Dim j

        If System.IO.File.Exists(ltFile) = True Then
            Dim layoutRs As New ADODB.Recordset
            Dim x, y As Object

            If dcube1 Is Nothing Then


                ' Every listed tab index picks the same cube; any other index, or a tp of Nothing,
                ' leaves dcube1 unset.
                Select Case TabControl1.SelectedTabPageIndex
                    Case 0 'dimensões
                        If Not tp Is Nothing Then dcube1 = tp.dcube1n(Me)
                    Case 1 'grafico
                        If Not tp Is Nothing Then dcube1 = tp.dcube1n(Me)
                    Case 2 'dash
                        If Not tp Is Nothing Then dcube1 = tp.dcube1n(Me)
                    Case 3
                        If Not tp Is Nothing Then dcube1 = tp.dcube1n(Me)
                End Select

            End If

            ' The Try starts after the open, so the Finally only closes a recordset that was
            ' opened.
            layoutRs.Open(ltFile, , CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            Try

            With dcube1

                layoutRs.Filter = "Object='Cube'"
                If Not layoutRs.EOF Then
                    ' GetRows returns an array indexed by field, then row, so (3, 0) is the Value
                    ' of the first Cube row.
                    .Cube.RootAxis = layoutRs.GetRows()(3, 0)
                End If

                layoutRs.Filter = "Object='Fact'"
                If Not layoutRs.EOF Then
                    x = layoutRs.GetRows()
                    For j = 0 To UBound(x, 2)
                        ' LCase makes the property match case-insensitive; facts the cube does not
                        ' have are skipped.
                        If LCase(x(2, j)) = "visible" Then
                            If .Facts.Exists(x(1, j)) Then
                                .Facts(x(1, j)).Visible = x(3, j)
                            End If
                        End If
                    Next
                End If

                layoutRs.Filter = "Object='Dim'"
                If Not layoutRs.EOF Then
                    x = layoutRs.GetRows()
                    For j = 0 To UBound(x, 2)
                        If .Dims.Exists(x(1, j)) Then
                            ' A failure in one row is swallowed, so the remaining dimension
                            ' settings are still applied.
                            Try
                                Select Case LCase(x(2, j))
                                    Case "axis"
                                        ' A stored axis value of 7 is changed to 1 before the
                                        ' move.
                                        If x(3, j) = 7 Then x(3, j) = 1
                                        .Dims(x(1, j)).CubeDim.MoveTo(CType(x(3, j), CCubeX4.TxDimAxis))
                                    Case "pos"
                                        .Dims(x(1, j)).CubeDim.MoveTo(.Dims(x(1, j)).CubeDim.Axis, CInt(x(3, j)))
                                    Case "totals"
                                        .Dims(x(1, j)).NoTotals = x(3, j)
                                    Case "descending"
                                        .Dims(x(1, j)).Descending = x(3, j)
                                End Select

                            Catch e As Exception

                            End Try
                        End If
                    Next

                End If
                layoutRs.Filter = "Object='DimsFilter'"
                If Not layoutRs.EOF Then
                    x = layoutRs.GetRows()

                    For j = 0 To UBound(x, 2)
                        Try

                            If .Dims.Exists(x(2, j)) Then
                                Select Case LCase(x(1, j))
                                    Case "invertfilterselection"
                                        ' y carries over to later rows. SaveLayout writes each
                                        ' dimension's InvertFilterSelection row before its Filter
                                        ' rows, so every Filter row uses its own dimension's flag:
                                        ' True starts with FilterAll and passes False with each
                                        ' value, False starts with Reset and passes True.
                                        y = CBool(x(3, j))
                                        .Dims(x(2, j)).CubeDim.Filter(IIf(y, CCubeX4.TxFilterOperation.xfo_FilterAll, CCubeX4.TxFilterOperation.xfo_Reset))
                                    Case "filter"

                                        .Dims(x(2, j)).CubeDim.FilterValue(x(3, j), Not y)

                                End Select


                            End If

                        Catch e As Exception

                        End Try
                    Next

                    Try
                        ' The filter changes are applied once after all rows, then both axes are
                        ' drilled to their deepest level, e.g. width 3 gives level 2.
                        .Cube.DimensionsFilter.Apply()
                        .HAxis.DrillDownLevel = .HAxis.Width - 1
                        .VAxis.DrillDownLevel = .VAxis.Width - 1
                    Catch e As Exception

                    End Try
                End If

            End With

            ' Reopening the file gives a fresh recordset for a second pass that sets positions
            ' again once every dimension has been moved and the filter applied.
            layoutRs.Close()
            layoutRs.Open(ltFile, , CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)

            With dcube1
                layoutRs.Filter = "Object='Dim'"
                If Not layoutRs.EOF Then
                    x = layoutRs.GetRows()
                    For j = 0 To UBound(x, 2)
                        If .Dims.Exists(x(1, j)) Then

                            Try
                                Select Case LCase(x(2, j))
                                    Case "pos"

                                        .Dims(x(1, j)).CubeDim.MoveTo(.Dims(x(1, j)).CubeDim.Axis, CInt(x(3, j)))

                                End Select

                            Catch e As Exception
                            End Try

                        End If
                    Next
                End If
            End With

            Finally
                ' This closes whichever recordset is open, the first or the reopened one.
                layoutRs.Close()
            End Try

        End If

    End Sub
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs)

        ' This is the same vgauge the title double-click handler passes to INIRead.
        vgauge = dcube1n(Me).Name

        Dim f As New form_cenarios(dcube1n(Me))

        ' The scenario entry at the current form1.tabpp and form1.tabpi is cleared before the
        ' dialog opens.
        form1.cenario(form1.tabpp, form1.tabpi) = ""

        f.ShowDialog()

    End Sub

End Class
