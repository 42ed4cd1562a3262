Partial Public Class Form_ccubex

    ''' <summary>
    ''' Font of one part of the cube grid (valores, head, filtro, dimativas, diminativas), chosen in
    ''' a font dialog, applied to the grid and kept under the cube control's section as
    ''' "font_" plus the part name (as apar keeps its colours).
    ''' </summary>
    Sub afonte(local As String)
        Dim fontDlg As New FontDialog
        Dim fontenova As String = INI.INIRead(vpath, vgauge, "font_" & local, "", False, False)
        If fontenova <> "" Then fontDlg.Font = FontFromString(fontenova)
        If fontDlg.ShowDialog = DialogResult.OK Then
            Select Case local
                Case "dimativas"
                    dcube1n(Me).DimTitleStyle.Font = fontDlg.Font
                Case "diminativas"
                    dcube1n(Me).DimTitleInactiveStyle.Font = fontDlg.Font
                Case "head"
                    dcube1n(Me).TitleSettings.Font = fontDlg.Font
                Case "valores"
                    dcube1n(Me).FactsHeading.Font = fontDlg.Font
                Case "filtro"
                    dcube1n(Me).DimFilter.Font = fontDlg.Font
            End Select
            INI.INIWrite(vpath, vgauge, "font_" & local, FontToString(fontDlg.Font), False)
        End If
    End Sub
End Class
