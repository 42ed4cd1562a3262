' Makes controls draggable with the left mouse button, keeping one SuperControl wrapper per
' control in a shared list. Mouse-down records the grab point, mouse-move shifts the control while
' the button is held, and mouse-up or mouse-leave ends the drag; the shared CanMove flag gates
' moving for every wrapper.
Imports DevExpress

Public Class SuperControl
    Public Shared CanMove As Boolean = True
    Public WithEvents Control As Control
    Dim _mouseButtonIsDown As Boolean = False
    Dim _xIni As Integer
    Dim _yIni As Integer
    Dim _xScroll As Integer
    Dim _yScroll As Integer
    Public Shared SuperControls As New List(Of SuperControl)

    Public Shared Sub MakeItSupercontrol(cont As Control)
        For Each supercont As SuperControl In SuperControl.SuperControls
            If supercont.Control.Parent IsNot Nothing AndAlso cont.Parent IsNot Nothing Then
                ' Duplicates match by control name plus parent name; a control without a parent
                ' matches none.
                If supercont.Control.Name = cont.Name And supercont.Control.Parent.Name = cont.Parent.Name Then Exit Sub
            End If
        Next
        Dim newsupercont As New SuperControl()
        ' Assigning through the WithEvents field is what attaches the mouse handlers below to this
        ' control.
        newsupercont.Control = cont
        SuperControl.SuperControls.Add(newsupercont)
    End Sub

    Private Sub ControlMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Control.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            _mouseButtonIsDown = True
            Me._xIni = e.X
            Me._yIni = e.Y
            If TypeOf Control.Parent Is XtraTab.XtraTabPage Then
                Dim xtabpage As XtraTab.XtraTabPage = Control.Parent
                _xScroll = xtabpage.HorizontalScroll.Value
                _yScroll = xtabpage.VerticalScroll.Value
            End If
            Return
        End If
    End Sub

    Private Sub ControlMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Control.MouseUp
        _mouseButtonIsDown = False
        Return
    End Sub


    Private Sub ControlMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Control.MouseMove
        If CanMove = True Then
            If _mouseButtonIsDown = False Then
                sender.Cursor = Cursors.SizeAll
                Return
            End If


            ' Mouse coordinates are relative to the control itself, so after each shift the
            ' pointer sits at the grab point again; grabbed at X=10 with the pointer now at X=15,
            ' Left grows by 5.
            sender.Left = sender.Left + (e.X - Me._xIni)
            sender.Top = sender.Top + (e.Y - Me._yIni)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Ending the drag here stops movement if a fast pointer leaves the control's bounds.
    ''' </summary>
    Private Sub ControlMouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Control.MouseLeave
        _mouseButtonIsDown = False
    End Sub
End Class
