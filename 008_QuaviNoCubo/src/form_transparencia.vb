' Lets the user set the transparency of the background image on form1's selected tab page. On
' load, the trackbar shows the level stored in the project INI. Each scroll reloads the configured
' image file, applies the level through form1.GetImgTransparent, shows the result and saves the
' level.
Imports System.Windows.Forms
Imports System.Drawing.Graphics
Imports System.Drawing.Bitmap
Imports System.Drawing.Image
Imports System.Drawing
Imports System.IO.Ports
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab

Public Class form_transparencia

    Private Sub SairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TrackBar1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar1.Scroll

        ' The original file is reread on each scroll, so the level applies to the source image and
        ' does not stack on earlier results. With no image configured, nothing changes and nothing
        ' is saved.
        Dim img_fundo = INIRead(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_fundo", "", False, False)
        If Trim(img_fundo) = "" Then Exit Sub

        Dim src As New System.Drawing.Bitmap(img_fundo)

        Dim bm = form1.GetImgTransparent(src, TrackBar1.Value / 10)
        src.Dispose()
        ' The image goes to the selected tab page, whose number the INI keys use (index 0 gives
        ' tabpages1). The image it replaces is released.
        Dim page = form1.TabControl1.TabPages(form1.TabControl1.SelectedTabPageIndex)
        Dim oldImg = page.BackgroundImage
        page.BackgroundImage = bm
        If oldImg IsNot Nothing AndAlso oldImg IsNot bm Then oldImg.Dispose()

        ' The level is saved as tenths: a trackbar value of 7 stores 0.7.
        INIWrite(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_transp", TrackBar1.Value / 10, False)

    End Sub

    Private Sub form_transparencia_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim img_fundot = INIRead(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_transp")

        If IsNumeric(img_fundot) Then
            ' The stored tenths are scaled back, so 0.7 sets the trackbar to 7. A missing or
            ' non-numeric value keeps the trackbar's default.
            TrackBar1.Value = (img_fundot * 10)
        End If

    End Sub

End Class
