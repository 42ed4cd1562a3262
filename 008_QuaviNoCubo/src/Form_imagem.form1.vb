' form1's edit command for image tiles, kept beside Form_imagem, which it opens (both stay out of
' FenraVel.exe's build, which links form1*.vb).
Partial Public Class form1

    ''' <summary>
    ''' "Editar" of an image tile (ContextMenuStrip5_image, modo desenv), as ToolStripMenuItem14/16
    ''' edit the other tiles: Form_imagem edits the tile's values, size, programs and signals; the
    ''' tile is then reloaded, unless Form_imagem deleted it from the tab.
    ''' </summary>
    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        If modo = "desenv" And TypeOf rightcontrol Is PictureBox Then
            Timer1.Enabled = False
            Timer2.Enabled = False
            iClabell = rightcontrol
            vgauge = iClabell.Name
            Form_imagem.ShowDialog()
            If tabp.Controls.Contains(iClabell) Then load_imagem(vgauge, iClabell)
            le_timer()
        End If
    End Sub
End Class
