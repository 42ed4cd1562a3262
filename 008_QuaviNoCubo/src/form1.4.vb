Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Private WithEvents Tooltip As ToolTip

    ''' <summary>
    ''' Sizes the tip to its text before it shows. Nothing creates Tooltip (no control of form1 gets
    ''' its tip from it), so it never pops up.
    ''' </summary>
    Private Sub Tooltip_Popup(sender As Object, e As PopupEventArgs) Handles Tooltip.Popup
        e.ToolTipSize = TextRenderer.MeasureText(Tooltip.GetToolTip(e.AssociatedControl), e.AssociatedControl.Font)
    End Sub

    Private Sub form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    ''' <summary>
    ''' Returns the relative folder "images\" when the file named by str exists in the project
    ''' folder, whether it is moved now or a copy is already in images. Returns "" when the file is
    ''' not in the project folder or any step throws.
    ''' </summary>
    Public Function move_images(str As String) As String


        Dim retorna As String = ""
        Try
            If System.IO.File.Exists(pastaprojeto & "\" & str) = True Then
                ' When images already holds a file of that name, the project-folder file stays
                ' where it is and is not overwritten.
                If System.IO.File.Exists(pastaprojeto & "\images\" & str) = False Then
                    System.IO.File.Move(pastaprojeto & "\" & str, pastaprojeto & "\images\" & str)
                    retorna = "images\"
                Else
                    retorna = "images\"
                End If
            End If


        Catch ex As Exception

        End Try

        ' The Catch leaves retorna unchanged, so a failed move, such as a missing images folder,
        ' yields "".
        Return retorna
    End Function

End Class
