''' <summary>
''' Lets the user drag controls around with the left mouse button. MakeItSupercontrol wraps a
''' control once and adds the wrapper to a shared list; the WithEvents field then routes that
''' control's mouse events into the wrapper. Mouse down records the grab point, and each mouse move
''' shifts the control by the offset from that point. Mouse up or leaving the control ends the drag.
''' The shared CanMove flag disables moving for all wrappers at once.
''' </summary>
Public Class SuperControl

    '------------------GLOBAL---------------------------------------------------

    Public Shared CanMove As Boolean = True ' pode mover ou não move controles
    ''' <summary>
    ''' Shared by all wrappers; MakeItSupercontrol scans it to avoid wrapping the same control
    ''' twice.
    ''' </summary>
    Public Shared SuperControls As New List(Of SuperControl)

    '------------------CONFIG---------------------------------------------------

    Public WithEvents Control As Control

    '------------------PRIVATE--------------------------------------------------
    Private _mouseButtonIsDown As Boolean = False
    ''' <summary>
    ''' Grab point in the control's own coordinates, taken at mouse down.
    ''' </summary>
    Private _xIni As Integer
    Private _yIni As Integer
    ''' <summary>
    ''' Scroll positions of a parent XtraTabPage at mouse down.
    ''' </summary>
    Private _xScroll As Integer
    Private _yScroll As Integer

    '------------------FUNCTIONS------------------------------------------------

    Public Shared Sub MakeItSupercontrol(cont As Control)
        ' A control counts as registered when its Name and its parent's Name both match; one
        ' without a parent matches none.
        For Each supercontrol As SuperControl In SuperControls
            If supercontrol.Control.Parent IsNot Nothing AndAlso cont.Parent IsNot Nothing Then
                ' Matching is by Name, not by reference, so another control with the same name
                ' under a parent of the same name counts as already registered.
                If supercontrol.Control.Name = cont.Name And supercontrol.Control.Parent.Name = cont.Parent.Name Then
                    Return
                End If
            End If
        Next

        ' Setting the WithEvents field attaches the four mouse handlers below.
        Dim sc = New SuperControl With {
            .Control = cont
        }
        SuperControls.Add(sc)
    End Sub

    '------------------EVENTS---------------------------------------------------
    Private Sub ControlMouseDown(sender As Object, e As MouseEventArgs) Handles Control.MouseDown
        ' Only the left button starts a drag.
        If e.Button = MouseButtons.Left Then
            _mouseButtonIsDown = True
            _xIni = e.X
            _yIni = e.Y

            If TypeOf (Control.Parent) Is DevExpress.XtraTab.XtraTabPage Then
                Dim tabPage As DevExpress.XtraTab.XtraTabPage = CType(Control.Parent, DevExpress.XtraTab.XtraTabPage)
                _xScroll = tabPage.HorizontalScroll.Value
                _yScroll = tabPage.VerticalScroll.Value
            End If
        End If
    End Sub

    Private Sub ControlMouseUp(sender As Object, e As MouseEventArgs) Handles Control.MouseUp
        _mouseButtonIsDown = False
    End Sub

    Private Sub ControlMouseMove(sender As Object, e As MouseEventArgs) Handles Control.MouseMove
        ' When CanMove is off, neither the cursor changes nor the control moves.
        If CanMove = False Then Return
        If Not _mouseButtonIsDown Then
            sender.Cursor = System.Windows.Forms.Cursors.SizeAll
        Else
            ' e.X is measured from the control's moving edge, so adding the offset keeps the grab
            ' point under the cursor. For example, grabbing at x 10 and then moving to x 14 adds 4
            ' to Left, which puts the cursor back at x 10 in the control.
            sender.Left += (e.X - _xIni)
            sender.Top += (e.Y - _yIni)

        End If
    End Sub

    Private Sub ControlMouseLeave(sender As Object, e As EventArgs) Handles Control.MouseLeave
        ' Leaving the control also ends the drag, as mouse up does.
        _mouseButtonIsDown = False
    End Sub

End Class
