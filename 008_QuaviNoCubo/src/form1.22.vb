' Rebuilds the layout of a ContourCubeX pivot control from plain-text definition files and INI
' settings. monta_sql_ccubex uses the control's name as the INI section in the file at vpathf(0).
' That section's nomeinterno value locates a folder under caminhocubo. The method empties the
' cube, then adds measures from facts.txt, dimensions and date splits from dimension.txt, record
' counters switched on in the INI, and calculated measures from formula.txt, in that order. Newly
' added facts are reached by position, so the code assumes the view's fact list grows in step with
' Cube.Facts. The stage reached is kept in dimanter, so an uncaught error reports where the build
' stopped before it is logged.
Imports System.IO

Imports System.Management
Imports DevExpress.XtraEditors
Imports CCubeX4
Imports System.Runtime.InteropServices
Imports DevExpress.XtraCharts

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraCharts.Native
Imports DevExpress.LookAndFeel.Helpers
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Gesture
Imports DevExpress.Utils.Controls
Imports DevExpress.Utils.Win
Imports DevExpress.Utils.Colors
Imports DevExpress.Utils.Text

Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.Utils.Design
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Text
Imports DevExpress.XtraCharts.Designer.Native

Partial Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The cube folder and INI section must exist for dcube1's name. A missing facts, dimension or
    ''' formula file only skips that stage, and the cube keeps whatever the other stages added.
    ''' </summary>
    Sub monta_sql_ccubex(ByVal usql As String, ByVal tabpn As String, ByVal dcube1 As AxCCubeX4.AxContourCubeX)
        ' Stage marker shown in the error dialog: 0 during setup and facts, 1 for dimensions, 2
        ' for counters, 3 for formulas.
        Dim dimanter As Integer = 0
        ' INI file holding per-control cube settings, with one section per control name.
        Dim ini_localcubo As String = vpathf(0)
        ' The control's name goes into the shared vgauge field and is the section read by every
        ' INIRead call below. Renaming the control therefore loses its stored settings.
        vgauge = dcube1.Name

        Try
            Dim vindexf_local As Integer = 0

            ' The title saved here is written back once the cube is built, so the form ends with
            ' the title it had on entry.
            Dim xcaption As String = Me.Text

            If Not dcube1 Is Nothing Or modo = "desenv" Then

                ' Tab name built from the one-based tab position, e.g. selected index 0 gives
                ' "Tabpage1".
                Dim xabast As String = "Tabpage" + Trim(CStr(Me.TabControl1.SelectedTabPageIndex + 1))
                If Not tabp Is Nothing Then

                    ' When acha_tabn yields a positive number from tabp's text, that number
                    ' replaces the index. A failure while parsing is ignored and leaves the
                    ' index-based name.
                    Try
                        Dim xabast1 As Integer = Val(Trim(acha_tabn(tabp.Text)))

                        If xabast1 > 0 Then
                            xabast = "Tabpage" + Trim(CStr(xabast1))
                        End If
                    Catch ex As Exception

                    End Try

                End If

                ' Internal folder name of this cube, under which facts.txt, dimension.txt and
                ' formula.txt are looked up.
                Dim vnomeinterno As String = repq(INIRead(ini_localcubo, vgauge, "nomeinterno", "", 0, False))

                Dim facts As String = caminhocubo + "\" + vnomeinterno + "\" + "facts.txt"
                ' Index of the last fact added to the view. It starts at -1, so the first fact
                ' added is 0 and dcube1.Facts(indexf) reaches it.
                Dim indexf As Integer = -1
                'limpar o cubo
                dcube1.Cube.Dims.Clear()
                dcube1.Cube.Facts.Clear()
                dcube1.Cube.BaseFacts.Clear()

                ''------------------------------------------------------------------------------------------------------
                ' facts
                '----------------------------------------------------------------------------------------------------
                Dim arquivo_local3 As String
                ' facts.txt holds one measure per line, comma-separated: name, two fields not read
                ' here, caption, visibility flag, format and algorithm code.
                If System.IO.File.Exists(facts) = True Then

                    ' Encoding.Default ties the reading of accented captions to the platform's
                    ' default text encoding.
                    Using sr3 As StreamReader = New StreamReader(facts, System.Text.Encoding.Default)
                    Dim formato As String = ""
                    Do While sr3.Peek() <> -1
                        arquivo_local3 = sr3.ReadLine()
                        If Trim(arquivo_local3) <> "" Then

                            ' Because lines are split on commas, no field in facts.txt can itself
                            ' contain a comma.
                            Dim procx As String() = Split(arquivo_local3, ",")
                            For localscont2 = 0 To UBound(procx)
                                procx(localscont2) = Trim(procx(localscont2))
                            Next


                            ' Only lines with at least five fields define a measure. Shorter lines
                            ' just disable an existing fact of the same name.
                            If UBound(procx) >= 4 Then

                                Dim algoritmo1 As String
                                ' The algorithm code comes from the seventh field when it is
                                ' numeric. Missing, non-numeric and zero values all fall back to
                                ' 1, so "x" and "0" both give 1.
                                If UBound(procx) >= 6 Then
                                    If IsNumeric(procx(6)) Then
                                        algoritmo1 = Val(procx(6))
                                    Else
                                        algoritmo1 = 1
                                    End If
                                Else
                                    algoritmo1 = 1
                                End If

                                If Val(algoritmo1) = 0 Then
                                    algoritmo1 = 1
                                End If

                                indexf = indexf + 1
                                ' A base fact with the same name is registered first, and the view
                                ' fact added next names it as its source.
                                dcube1.Cube.BaseFacts.Add(procx(0), "")

                                dcube1.Cube.Facts.Add(Trim(procx(0)), Trim(procx(0)), Val(algoritmo1))

                                dcube1.Facts(indexf).Caption = Trim(procx(3))

                                ' Set on every measure line, always to the same constant.
                                dcube1.TotalsString = "Totais"
                                ' Visibility is matched by name, not by indexf. "N" hides the
                                ' fact, "S" shows it, and any other value disables it.
                                For Each xfact1 As CCubeX4.IViewFact In dcube1.Facts
                                    If Trim(LCase(xfact1.Name)) = Trim(LCase(procx(0))) Then
                                        If Trim(procx(4)) = "N" Then
                                            xfact1.Visible = False
                                        ElseIf Trim(procx(4)) = "S" Then
                                            xfact1.Visible = True
                                        Else
                                            xfact1.Enabled = False
                                        End If
                                    End If
                                Next


                                ' Empty or "0" gives no decimals: Val("") + 1 = 1 zero is
                                ' appended, producing "###,###,###,###,###,###,##0".
                                If UBound(procx) >= 5 Then
                                    If Trim(procx(5)) = "0" Or Trim(procx(5)) = "" Then
                                        formato = "###,###,###,###,###,###,##"
                                        dcube1.Facts(indexf).Appearance.Format = formato + New String("0", Val(procx(5)) + 1)
                                    ElseIf procx(5) = "Original" Then
                                        formato = "###,###,###,###,###,###.0##########"
                                        dcube1.Facts(indexf).Appearance.Format = formato
                                    ElseIf procx(5) = "Percentual" Then
                                        formato = "###,###,0.00%"
                                        dcube1.Facts(indexf).Appearance.Format = formato
                                    Else
                                        ' Any other value is a decimal count. For example "3"
                                        ' yields "###,###,###,###,###,###,##0.000", and
                                        ' non-numeric text falls back to 2 decimals.
                                        formato = "###,###,###,###,###,###,##"
                                        Dim numdec As String = procx(5)
                                        If Not IsNumeric(numdec) Then
                                            numdec = "2"
                                        End If

                                        dcube1.Facts(indexf).Appearance.Format = formato + "0." + New String("0", CInt(numdec))
                                    End If

                                End If
                            Else
                                ' The cube was emptied above, so a short line can only disable a
                                ' fact added earlier from this same file.
                                For Each xfact1 As CCubeX4.IViewFact In dcube1.Facts
                                    If Trim(LCase(xfact1.Name)) = Trim(LCase(procx(0))) Then
                                        xfact1.Enabled = False
                                    End If
                                Next


                            End If

                        End If

                        ' Counts every line read, blank ones included.
                        vindexf_local = vindexf_local + 1

                    Loop
                    End Using

                End If

                ' Holds the index of the last fact loaded from facts.txt, or -1 when none were.
                Dim factsNum As Integer = indexf
                dimanter = 1

                ''------------------------------------------------------------------------------------------------------
                ' dimensoes
                '----------------------------------------------------------------------------------------------------
                Dim dimensoes As String = caminhocubo + "\" + vnomeinterno + "\" + "dimension.txt"
                ' dimension.txt needs at least four fields per line. The fields read are name,
                ' caption, axis number, width in the sixth, a "True" hide flag in the seventh and
                ' "Data" in the tenth for date fields.
                If File.Exists(dimensoes) Then

                    Using sr3 As StreamReader = New StreamReader(dimensoes, System.Text.Encoding.Default)
                    Dim dimVisible As Integer = 0
                    Dim arquivo_local As String
                    ' indexf is reused to count dimension lines, so after this point it no longer
                    ' indexes facts.
                    indexf = -1
                    Do While sr3.Peek() <> -1
                        arquivo_local = sr3.ReadLine()
                        If Trim(arquivo_local) <> "" Then
                            Dim proc() As String = Split(arquivo_local, ",")
                            If UBound(proc) >= 3 And Trim(arquivo_local) <> "" Then

                                indexf = indexf + 1

                                ' Axis number from the third field. Val turns non-numeric text
                                ' into 0.
                                dimVisible = Val(proc(2))

                                Dim wdoptimize = ""
                                If UBound(proc) >= 9 Then
                                    If Trim(proc(9)) = "Data" Then
                                        wdoptimize = Trim(proc(9))
                                    End If
                                End If

                                ' wdOptimize0 is fixed at True, so the date field itself always
                                ' goes to the invisible axis. Only the calculated splits created
                                ' below are placed on the grid axes.
                                Dim wdOptimize0 As Boolean = True
                                If wdoptimize = "Data" Then
                                    If wdOptimize0 = False Then
                                        dcube1.Cube.Dims.Add(Trim(proc(0)), Trim(proc(0)), TxOLAPFieldType.xoft_DateTime, TxDimAxis.xda_outside).MoveTo(dimVisible, -1)
                                    Else
                                        dcube1.Cube.Dims.Add(Trim(proc(0)), Trim(proc(0)), TxOLAPFieldType.xoft_DateTime, TxDimAxis.xda_invisible)
                                    End If
                                    ' The caption is set through a name lookup, so the name in the
                                    ' first field must be unique among dimensions.
                                    dcube1.Cube.Dims(Trim(proc(0))).Caption = Trim(proc(1))


                                    ' temdata decides each date part. A non-empty answer creates a
                                    ' calculated split named like "Ano (field)". "fora do cubo"
                                    ' leaves it on the outside axis, "linha" moves it to the
                                    ' vertical axis, and any other answer moves it to the
                                    ' horizontal axis.
                                    If temdata("ano", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Ano (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_y_split, TxDimAxis.xda_outside)

                                        dcube1.Cube.Dims("Ano (" + Trim(proc(0)) + ")").Caption = "Ano (" + Trim(proc(1)) + ")"


                                        ' temdata is called a second time with the same arguments
                                        ' to get the placement.
                                        Dim temdadosano = temdata("ano", Trim(proc(0)), "cubo")
                                        If LCase(temdadosano) <> "fora do cubo" Then

                                            If LCase(temdadosano) = "linha" Then
                                                dcube1.Cube.Dims("Ano (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Ano (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If
                                    End If

                                    If temdata("mês", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Mês (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_m_split, TxDimAxis.xda_outside)

                                        dcube1.Cube.Dims("Mês (" + Trim(proc(0)) + ")").Caption = "Mês (" + Trim(proc(1)) + ")"

                                        Dim temdadosmes = temdata("mês", Trim(proc(0)), "cubo")
                                        If LCase(temdadosmes) <> "fora do cubo" Then
                                            If LCase(temdadosmes) = "linha" Then
                                                dcube1.Cube.Dims("Mês (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Mês (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If
                                    End If

                                    If temdata("dia", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Dia (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_d_split, TxDimAxis.xda_outside)
                                        dcube1.Cube.Dims("Dia (" + Trim(proc(0)) + ")").Caption = "Dia (" + Trim(proc(1)) + ")"

                                        Dim temdadosdia = temdata("Dia", Trim(proc(0)), "cubo")
                                        If LCase(temdadosdia) <> "fora do cubo" Then
                                            If LCase(temdadosdia) = "linha" Then
                                                dcube1.Cube.Dims("Dia (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Dia (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If

                                    End If

                                    ' This split is named "Hour (...)" rather than with the
                                    ' Portuguese word, so any code that looks it up must use that
                                    ' name.
                                    If temdata("Hora", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Hour (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_hour_split, TxDimAxis.xda_outside)
                                        dcube1.Cube.Dims("Hour (" + Trim(proc(0)) + ")").Caption = "Hour (" + Trim(proc(1)) + ")"


                                        Dim temdadoshora = temdata("Hora", Trim(proc(0)), "cubo")
                                        If LCase(temdadoshora) <> "fora do cubo" Then
                                            If LCase(temdadoshora) = "linha" Then
                                                dcube1.Cube.Dims("Hour (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Hour (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If

                                    End If

                                    ' Uses the time split, which is distinct from the hour split
                                    ' above.
                                    If temdata("Horário", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Horário (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_time_split, TxDimAxis.xda_outside)
                                        dcube1.Cube.Dims("Horário (" + Trim(proc(0)) + ")").Caption = "Horário (" + Trim(proc(1)) + ")"

                                        Dim temdadoshorario = temdata("Horário", Trim(proc(0)), "cubo")
                                        If LCase(temdadoshorario) <> "fora do cubo" Then
                                            If LCase(temdadoshorario) = "linha" Then
                                                dcube1.Cube.Dims("Horário (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Horário (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If

                                    End If


                                    ' The dimension is named "Semana (...)" even though temdata is
                                    ' asked about "semana do ano".
                                    If temdata("semana do ano", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Semana (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_w_split, TxDimAxis.xda_outside)
                                        dcube1.Cube.Dims("Semana (" + Trim(proc(0)) + ")").Caption = "Semana (" + Trim(proc(1)) + ")"

                                        Dim temdadossemana = temdata("Semana do Ano", Trim(proc(0)), "cubo")
                                        If LCase(temdadossemana) <> "fora do cubo" Then
                                            If LCase(temdadossemana) = "linha" Then
                                                dcube1.Cube.Dims("Semana (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Semana (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If

                                    End If

                                    ' Weekday split, created and placed by the same rule as the
                                    ' other date parts.
                                    If temdata("dia da semana", Trim(proc(0)), "cubo") <> "" Then

                                        dcube1.Cube.Dims.AddCalculated("Dia da Semana (" + Trim(proc(0)) + ")", Trim(proc(0)), TxDimModifier.xmt_dw_split, TxDimAxis.xda_outside)

                                        dcube1.Cube.Dims("Dia da Semana (" + Trim(proc(0)) + ")").Caption = "Dia da Semana (" + Trim(proc(1)) + ")"

                                        Dim temdadosdiasemana = temdata("Dia da Semana", Trim(proc(0)), "cubo")
                                        If LCase(temdadosdiasemana) <> "fora do cubo" Then
                                            If LCase(temdadosdiasemana) = "linha" Then
                                                dcube1.Cube.Dims("Dia da Semana (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Dia da Semana (" + Trim(proc(0)) + ")").MoveTo(TxDimAxis.xda_horizontal, -1)
                                            End If
                                        End If

                                    End If

                                    If temdata("data", Trim(proc(0)), "cubo") <> "" Then
                                    End If

                                Else

                                    ' For a non-date dimension, a seventh field of exactly "True"
                                    ' sends it to the invisible axis. Otherwise the numeric axis
                                    ' from the third field is used both when adding and when
                                    ' moving it.
                                    Dim dimVisible11 As String = ""
                                    If UBound(proc) >= 6 Then
                                        If Trim(proc(6)) = "True" Then
                                            dimVisible11 = "S"
                                        End If
                                    End If


                                    If dimVisible11 = "S" Then
                                        dcube1.Cube.Dims.Add(Trim(proc(0)), Trim(proc(0)), TxOLAPFieldType.xoft_None, TxDimAxis.xda_invisible)
                                    Else
                                        dcube1.Cube.Dims.Add(Trim(proc(0)), Trim(proc(0)), TxOLAPFieldType.xoft_None, dimVisible).MoveTo(dimVisible, -1)

                                    End If
                                    dcube1.Cube.Dims(Trim(proc(0))).Caption = Trim(proc(1))


                                End If


                                vindexf_local = vindexf_local + 1

                                ' Column width from the sixth field applies to date and plain
                                ' dimensions alike. For date fields it sets the base dimension,
                                ' not its splits.
                                If UBound(proc) >= 5 Then
                                    If IsNumeric(Trim(proc(5))) Then
                                        dcube1.Dims(Trim(proc(0))).Width = Val(proc(5))
                                    End If
                                End If
                            End If
                        End If
                    Loop
                    End Using

                End If

                ''------------------------------------------------------------------------------------------------------
                ' contadores
                '----------------------------------------------------------------------------------------------------
                dimanter = 2
                ' INI text is converted to Boolean, so entries must read True or False, and a
                ' missing key defaults to "False". Other text throws and ends the build with stage
                ' 2 in the error dialog.
                Dim contadores As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contadores", "False", 0, 0))
                Dim contador1 As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador1", "False", 0, 0))
                Dim contador2 As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador2", "False", 0, 0))
                Dim contador3 As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador3", "False", 0, 0))

                Dim contador1v As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador1v", "False", 0, 0))
                Dim contador2v As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador2v", "False", 0, 0))
                Dim contador3v As Boolean = Trim(INIRead(ini_localcubo, vgauge, "contador3v", "False", 0, 0))

                ' contadores turns on all three counters at once, while each contadorN enables
                ' just one. RecCount counts source records and is the source of every counter
                ' fact.
                If contadores Or contador1 Or contador2 Or contador3 Then

                    dcube1.Cube.BaseFacts.Add("RecCount", "").SourceAggregator = CCubeX4.TxDatasetAggrID.xdsa_COUNT

                    If contadores Or contador1 Then

                        ' Summing RecCount gives the number of records behind each cell.
                        dcube1.Cube.Facts.Add("RecCount", "RecCount", TxFactAlgorithm.xfaa_SUM)


                        ' Only contador1v changes visibility here. When it is False, the fact
                        ' keeps the control's default visibility.
                        If contador1v Then
                            dcube1.Facts(dcube1.Cube.Facts.Count - 1).Visible = True
                        End If

                        factsNum = indexf

                        ' Caption comes from the INI key 1contador, with "Contador" used when the
                        ' entry is blank.
                        Dim contador As String = Trim(INIRead(ini_localcubo, vgauge, "1contador", "Contador", 0, 0))

                        If Trim(contador) = "" Then
                            contador = "Contador"
                        End If

                        dcube1.Cube.Facts("RecCount").Caption = contador

                        ' The pattern evaluates to "0.", one digit before the point and none
                        ' after, so counts carry no decimal places.
                        dcube1.Facts("RecCount").Appearance.Format = New String("0", 1) + "." + New String("0", 0)

                        vindexf_local = vindexf_local + 1

                        factsNum = factsNum + 1

                    End If

                    If contadores Or contador2 Then

                        ' Caption from the key 2contador, with a fixed default when blank.
                        Dim contador2nivel As String = Trim(INIRead(ini_localcubo, vgauge, "2contador", "Contador 2o Nivel", 0, 0))

                        If Trim(contador2nivel) = "" Then
                            contador2nivel = "Contador 2o Nivel"
                        End If

                        ' Counts the child members under each cell, using the RecCount base fact
                        ' added above as its source.
                        dcube1.Cube.Facts.Add("GroupMembersCount", "RecCount", TxFactAlgorithm.xfam_COUNT).CountLevel = TxFactCountLevel.xfcnt_CHILDCOUNT
                        dcube1.Cube.Facts(dcube1.Cube.Facts.Count - 1).Caption = contador2nivel
                        dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = New String("0", 1) + "." + New String("0", 0)

                        ' The fact is hidden unconditionally and shown again only if contador2v is
                        ' True, so unlike the first counter it starts hidden.
                        dcube1.Facts("GroupMembersCount").Visible = False

                        If contador2v Then
                            dcube1.Facts(dcube1.Cube.Facts.Count - 1).Visible = True
                        End If

                        vindexf_local = vindexf_local + 1

                        factsNum = factsNum + 1

                    End If

                    If contadores Or contador3 Then

                        Dim contador3nivel As String = Trim(INIRead(ini_localcubo, vgauge, "3contador", "Contador Último Nivel", 0, 0))

                        If Trim(contador3nivel) = "" Then
                            contador3nivel = "Contador Último Nível"
                        End If

                        ' Leaf-level count under each cell, as opposed to the child count of the
                        ' second counter. Unlike that counter, it is not hidden first.
                        dcube1.Cube.Facts.Add("AllMembersCount", "RecCount", TxFactAlgorithm.xfam_COUNT).CountLevel = TxFactCountLevel.xfcnt_LEAFCOUNT
                        dcube1.Cube.Facts(dcube1.Cube.Facts.Count - 1).Caption = contador3nivel
                        dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = New String("0", 1) + "." + New String("0", 0)


                        If contador3v Then
                            dcube1.Facts(dcube1.Cube.Facts.Count - 1).Visible = True
                        End If

                        vindexf_local = vindexf_local + 1

                        factsNum = factsNum + 1

                    End If

                End If

                ''------------------------------------------------------------------------------------------------------
                ' formulas
                '----------------------------------------------------------------------------------------------------
                dimanter = 3

                ' formula.txt lines hold name, expression, caption, visibility flag, decimals and
                ' width. Inside the expression, semicolons stand in for commas because commas
                ' separate the fields.
                Dim formula As String = caminhocubo + "\" + vnomeinterno + "\" + "formula.txt"
                If File.Exists(formula) Then

                    Dim sr3 As StreamReader = New StreamReader(formula, System.Text.Encoding.Default)

                    Dim arquivo_local As String
                    Dim formatoDec As String = ""

                    Dim deltacriado As Integer = 0
                    Do While sr3.Peek() <> -1
                        arquivo_local = sr3.ReadLine()
                        If Trim(arquivo_local) <> "" Then

                            Dim proc() As String = Split(arquivo_local, ",")
                            If UBound(proc) >= 3 Then


                                ' For example "Delta(a; b)" becomes "Delta(a, b)". The later
                                ' Replace on the same field finds no semicolons left.
                                proc(1) = Replace(proc(1), ";", ",")

                                ' Errors on one line are swallowed so the remaining formulas still
                                ' load. A failure partway leaves that formula with only the
                                ' settings applied before the error.
                                Try

                                    ' Delta is registered only once, and only when some formula
                                    ' mentions it; deltacriado blocks a second registration. It returns
                                    ' 0 when Val1 is 0 instead of dividing by zero.
                                    If InStr(LCase(proc(1)), "delta") > 0 And deltacriado = 0 Then
                                        dcube1.Cube.CalcContext.Functions.Add("Delta(Val1, Val2)=if(Val1!=0, (Val2-Val1)/%Val1, 0)")
                                        deltacriado = 1
                                    End If

                                    ' The formula fact just added is then reached as the last view
                                    ' fact, at index Count - 1.
                                    dcube1.Cube.Facts.AddFormula(Trim(proc(0)), Replace(Trim(proc(1)), ";", ","))

                                    dcube1.Facts(dcube1.Cube.Facts.Count - 1).Caption = Trim(proc(2))

                                    If UBound(proc) >= 5 Then
                                        If IsNumeric(proc(5)) Then
                                            dcube1.Facts(dcube1.Cube.Facts.Count - 1).Width = Val(proc(5))
                                        End If
                                    End If

                                    ' Same visibility rule as facts.txt: N hides, S shows,
                                    ' anything else disables.
                                    If Trim(proc(3)) = "N" Then
                                        dcube1.Facts(dcube1.Cube.Facts.Count - 1).Visible = False
                                    ElseIf Trim(proc(3)) = "S" Then
                                        dcube1.Facts(dcube1.Cube.Facts.Count - 1).Visible = True
                                    Else
                                        dcube1.Facts(dcube1.Cube.Facts.Count - 1).Enabled = False
                                    End If

                                    ' Decimals come from the fifth field: 0 gives the plain
                                    ' pattern "0", and 2 gives "###,###,###,###,###,##0.00".
                                    ' Non-numeric text leaves the format unchanged.
                                    If UBound(proc) >= 4 Then
                                        If IsNumeric(proc(4)) Then
                                            If proc(4) = 0 Then
                                                dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = New String("0", Val(proc(4)) + 1)
                                            Else
                                                formatoDec = "###,###,###,###,###,##"
                                                dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = formatoDec + "0." + New String("0", CInt(proc(4)))
                                            End If
                                        End If
                                    End If


                                Catch ex As Exception
                                End Try

                                ' Counts only lines with at least four fields, whether or not the
                                ' formula loaded.
                                vindexf_local = vindexf_local + 1
                            End If
                        End If

                    Loop
                    sr3.Close()

                End If

            End If

            ' Reached only when no exception escapes. On error the title is not restored.
            Me.Text = xcaption

        Catch ex As Exception
            ' dimanter names the failed stage, e.g. "x= 2" points at the counter settings. The
            ' exception is swallowed here, so the caller carries on with a partly built cube.
            MessageBox.Show(ParentForm, "Erro(BI): x= " + CStr(dimanter) + "/" + ex.ToString())
            ' The message prefix is translated through acha_idioma before the full exception text
            ' is logged.
            grava_log(acha_idioma("Erro ao criar cubo(BI): ", Nothing, 0), ex.ToString(), "", "")

        End Try

    End Sub

End Class
