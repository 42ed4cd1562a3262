' Lets any registered control be dragged with the left mouse button. MakeItSupercontrol wraps a
' control and adds it to the shared SuperControls list, and WithEvents then routes that control's
' mouse events here. MouseDown stores the grab point, MouseMove shifts the control by the offset
' from it, and MouseUp or MouseLeave end the drag. The shared CanMove flag turns moving off for
' every wrapped control.
Imports System.Windows.Forms

Public Class SuperControl
    Public Shared CanMove As Boolean = True
    Public WithEvents Control As Control


    Public Shared Sub MakeItSupercontrol(ByVal cont As Control)
        For Each SupCont As SuperControl In SuperControls
            ' Duplicates are found by control name plus parent name, and only when both parents
            ' exist, so a parentless control is added again on each call.
            If SupCont.Control.Parent IsNot Nothing AndAlso cont.Parent IsNot Nothing AndAlso (SupCont.Control.Name = cont.Name And SupCont.Control.Parent.Name = cont.Parent.Name) Then
                Exit Sub
            End If
        Next
        Dim newsupercont As New SuperControl
        newsupercont.Control = cont
        SuperControls.Add(newsupercont)

    End Sub

    Public Shared SuperControls As New List(Of SuperControl)

    Dim MouseButtonIsDown As Boolean = False
    Dim xini As Integer
    Dim yini As Integer
    Dim xscroll As Integer
    Dim yscroll As Integer
    Private Sub ControlMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Control.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MouseButtonIsDown = True
            xini = e.X
            yini = e.Y
            If TypeOf Control.Parent Is DevExpress.XtraTab.XtraTabPage Then
                xscroll = tabp.HorizontalScroll.Value
                yscroll = tabp.VerticalScroll.Value
            End If
        End If
    End Sub

    Private Sub ControlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Control.MouseUp
        MouseButtonIsDown = False
    End Sub

    Private Sub ControlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Control.MouseMove
        If Not CanMove Then Exit Sub

        If Not MouseButtonIsDown Then
            ' When no drag is in progress, hovering only shows the move cursor.
            sender.Cursor = Windows.Forms.Cursors.SizeAll
        Else
            ' e.X is measured from the control's own corner, which moves with it, so the grab
            ' point stays under the cursor; for example, a grab at 10 with the cursor now at 15
            ' moves Left by 5.
            sender.Left = sender.Left + (e.X - xini)
            sender.Top = sender.Top + (e.Y - yini)
        End If
    End Sub

    Private Sub ControlMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Control.MouseLeave
        MouseButtonIsDown = False
    End Sub

End Class
