''' <summary>
''' Sets the transparency of the background image on form1's selected tab page, storing the level in
''' the INI file per project and one-based tab index as the trackbar value divided by ten.
''' </summary>
Public Class form_transparencia
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        Dim img_fundo = INI.INIRead(Module1.sPath, projeto, "tabpages" & Trim(My.Forms.form1.TabControl1.SelectedTabPageIndex + 1) & "_fundo", "", False, False)
        If Trim(img_fundo) = "" Then Exit Sub
        ' The image is reloaded from its file on each scroll, so the level applies to the original
        ' and not to an already faded copy.
        Dim src As New Bitmap(img_fundo)
        Dim bmpImage = form1.GetImgTransparent(src, TrackBar1.Value / 10)
        src.Dispose()
        Dim page = My.Forms.form1.TabControl1.TabPages(My.Forms.form1.TabControl1.SelectedTabPageIndex)
        Dim oldImg = page.BackgroundImage
        page.BackgroundImage = bmpImage
        If oldImg IsNot Nothing AndAlso oldImg IsNot bmpImage Then oldImg.Dispose()
        Call INI.INIWrite(Module1.sPath, Module1.projeto, "tabpages" & Trim(My.Forms.form1.TabControl1.SelectedTabPageIndex + 1) & "_transp", TrackBar1.Value / 10, False)
    End Sub

    Private Sub form_transparencia_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim trackimg = INI.INIRead(Module1.sPath, projeto, "tabpages" & Trim(My.Forms.form1.TabControl1.SelectedTabPageIndex + 1) & "_transp")
        If IsNumeric(trackimg) = True Then
            ' A stored 0.7 restores the trackbar to 7.
            Me.TrackBar1.Value = trackimg * 10
        End If
    End Sub

End Class
