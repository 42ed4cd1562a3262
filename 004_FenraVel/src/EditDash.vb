' Designer-generated half of a DevExpress dashboard editing form that declares the ribbon
' commands, ribbon page structure, popup menu and bar controller used to edit map and chart
' dashboard items, plus one public string field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDash
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so the form's other partial half can attach handlers to these items with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ChoroplethMapShapeLabelsAttributeBarItem1 As DevExpress.DashboardWin.Bars.ChoroplethMapShapeLabelsAttributeBarItem
    Friend WithEvents MapShapeTitleAttributeBarItem1 As DevExpress.DashboardWin.Bars.MapShapeTitleAttributeBarItem
    Friend WithEvents MapShowLegendBarItem1 As DevExpress.DashboardWin.Bars.MapShowLegendBarItem
    Friend WithEvents GalleryMapLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryMapLegendPositionItem
    Friend WithEvents ChangeWeightedLegendTypeBarItem1 As DevExpress.DashboardWin.Bars.ChangeWeightedLegendTypeBarItem
    ''' <summary>
    ''' These three items are the none, linear and nested weighted legend choices.
    ''' </summary>
    Friend WithEvents WeightedLegendNoneBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendNoneBarItem
    Friend WithEvents WeightedLegendLinearBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendLinearBarItem
    Friend WithEvents WeightedLegendNestedBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendNestedBarItem
    Friend WithEvents GalleryWeightedLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryWeightedLegendPositionItem
    Friend WithEvents PieMapIsWeightedBarItem1 As DevExpress.DashboardWin.Bars.PieMapIsWeightedBarItem
    ''' <summary>
    ''' Global versus local coloring, plus actual color editing, belong to the coloring options
    ''' group declared below.
    ''' </summary>
    Friend WithEvents UseGlobalColorsBarItem1 As DevExpress.DashboardWin.Bars.UseGlobalColorsBarItem
    Friend WithEvents UseLocalColorsBarItem1 As DevExpress.DashboardWin.Bars.UseLocalColorsBarItem
    Friend WithEvents EditActualColorsBarItem1 As DevExpress.DashboardWin.Bars.EditActualColorsBarItem
    Friend WithEvents ChartToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ChartToolsRibbonPageCategory
    Friend WithEvents DashboardItemDesignRibbonPage2 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents ColoringOptionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents DashboardPopupMenu1 As DevExpress.DashboardWin.DashboardPopupMenu
    Friend WithEvents DashboardBarController1 As DevExpress.DashboardWin.Bars.DashboardBarController

    ''' <summary>
    ''' Public and never assigned here, so it starts as Nothing until other code sets it.
    ''' </summary>
    Public tabpag As String

End Class
