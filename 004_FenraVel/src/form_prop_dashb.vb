' Declares part of a designer-generated form: four radio buttons declared WithEvents, plus public
' fields holding text, a flag, a dashboard data item and a dashboard designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these buttons' events through Handles clauses.
    ''' </summary>
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton

    Public itemName As String
    Public nomed As String
    Public compname As String
    ''' <summary>
    ''' Defaults to False until assigned.
    ''' </summary>
    Public rv As Boolean
    ''' <summary>
    ''' Both DevExpress references stay Nothing until some code assigns them.
    ''' </summary>
    Public selec As DevExpress.DashboardCommon.DataDashboardItem
    Public dash As DevExpress.DashboardWin.DashboardDesigner
End Class
