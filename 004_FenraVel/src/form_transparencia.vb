' Lets the user set how transparent the current nform tab page's background image is, using a
' trackbar. The level is stored per tab in the project's INI section and restored into the
' trackbar on load.
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPivotGrid

Public Class form_transparencia

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        ' Keys use the 1-based tab index, so the third tab (index 2) reads "tabpages3_fundo".
        Dim imgPath As String = INIRead(sPath, projeto, "tabpages" & Trim(nform.TabControl1.SelectedTabPageIndex + 1) & "_fundo", "", False, False)
        If Trim(imgPath) = "" Then Exit Sub
        Dim src As New Bitmap(imgPath)
        ' The trackbar value is scaled by a tenth, so 7 gives 0.7.
        Dim img1 As Bitmap = form1.GetImgTransparent(src, TrackBar1.Value / 10)
        ' The source is disposed only if GetImgTransparent returned a different bitmap.
        If img1 IsNot src Then src.Dispose()
        Dim page = nform.TabControl1.TabPages(nform.TabControl1.SelectedTabPageIndex)
        Dim oldImg As Image = page.BackgroundImage
        page.BackgroundImage = img1
        ' The previous background is disposed only after it has been replaced, and never when it
        ' is the new image.
        If oldImg IsNot Nothing AndAlso oldImg IsNot img1 Then oldImg.Dispose()
        Dim transp As String = TrackBar1.Value / 10
        INIWrite(sPath, projeto, "tabpages" & Trim(nform.TabControl1.SelectedTabPageIndex + 1) & "_transp", transp, False)
    End Sub

    Private Sub form_transparencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim transp As String = INIRead(sPath, projeto, "tabpages" & Trim(nform.TabControl1.SelectedTabPageIndex + 1) & "_transp")
        If IsNumeric(transp) = True Then
            ' Reverses the stored scaling: "0.7" sets the trackbar to 7.
            TrackBar1.Value = CDbl(transp) * 10
        End If
    End Sub
End Class
