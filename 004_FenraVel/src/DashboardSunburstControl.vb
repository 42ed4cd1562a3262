' Subclasses the DevExpress sunburst so right-button clicks are dropped before base handling,
' while other buttons pass through unchanged.
Imports DevExpress.XtraTreeMap
Imports DevExpress.Utils.Menu
Imports System.Windows.Forms

Public Class DashboardSunburstControl
    Inherits SunburstControl
    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
        Else
            MyBase.OnMouseClick(e)
        End If
    End Sub
End Class
