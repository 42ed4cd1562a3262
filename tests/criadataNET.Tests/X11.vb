Imports System.Runtime.InteropServices

''' <summary>The user of the test: closes (WM_DELETE_WINDOW) each window shown on the X display.</summary>
Friend Module X11

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XGetWindowAttributes Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal attributes As Integer()) As Integer
    ''' <summary>
    ''' Ansi marshals the atom name as a narrow C string.
    ''' </summary>
    Private Declare Ansi Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal propagate As Boolean, ByVal mask As IntPtr, ByVal e As Long()) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (ByVal data As IntPtr) As Integer

    Sub CloseShownWindows()
        ' IntPtr.Zero opens the display named by the DISPLAY environment variable; with no display
        ' the method does nothing.
        Dim d = XOpenDisplay(IntPtr.Zero)
        If d = IntPtr.Zero Then Return
        Dim root, parent, children As IntPtr, n As Integer
        ' Only top-level windows, the direct children of the root, are visited; XQueryTree
        ' allocates the children array that is freed below.
        XQueryTree(d, XDefaultRootWindow(d), root, parent, children, n)
        For i = 0 To n - 1
            Dim w = Marshal.ReadIntPtr(children, i * IntPtr.Size)
            ' 64 ints leave room for the whole XWindowAttributes structure the call writes.
            Dim attr(63) As Integer
            XGetWindowAttributes(d, w, attr)
            If attr(23) <> 2 Then Continue For ' XWindowAttributes.map_state (LP64): IsViewable
            Dim ev(23) As Long ' XClientMessageEvent (LP64: a 64-bit slot per field)
            ev(0) = 33 ' ClientMessage
            ev(3) = d.ToInt64()
            ev(4) = w.ToInt64()
            ev(5) = XInternAtom(d, "WM_PROTOCOLS", False).ToInt64()
            ' Format 32 marks the data as longs, so ev(7) is data.l[0], the atom of the protocol
            ' being requested.
            ev(6) = 32
            ev(7) = XInternAtom(d, "WM_DELETE_WINDOW", False).ToInt64()
            ' A zero event mask delivers the event to the client that created the window, which
            ' takes WM_DELETE_WINDOW as a close request.
            XSendEvent(d, w, False, IntPtr.Zero, ev)
        Next
        If children <> IntPtr.Zero Then XFree(children)
        ' Pushes the queued events out before the display connection is closed.
        XFlush(d)
        XCloseDisplay(d)
    End Sub
End Module
