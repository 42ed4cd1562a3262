Partial Class form1
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form1))
        Dim ChartControlCommandGalleryItemGroup2DColumn As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DColumn()
        Dim CreateBarChartItem As DevExpress.XtraCharts.UI.CreateBarChartItem = New DevExpress.XtraCharts.UI.CreateBarChartItem()
        Dim CreateFullStackedBarChartItem As DevExpress.XtraCharts.UI.CreateFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedBarChartItem()
        Dim CreateSideBySideFullStackedBarChartItem As DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBarChartItem()
        Dim CreateSideBySideStackedBarChartItem As DevExpress.XtraCharts.UI.CreateSideBySideStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideStackedBarChartItem()
        Dim CreateStackedBarChartItem As DevExpress.XtraCharts.UI.CreateStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateStackedBarChartItem()
        Dim ChartControlCommandGalleryItemGroup3DColumn As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DColumn()
        Dim CreateBar3DChartItem As DevExpress.XtraCharts.UI.CreateBar3DChartItem = New DevExpress.XtraCharts.UI.CreateBar3DChartItem()
        Dim CreateFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedBar3DChartItem()
        Dim CreateManhattanBarChartItem As DevExpress.XtraCharts.UI.CreateManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateManhattanBarChartItem()
        Dim CreateSideBySideFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBar3DChartItem()
        Dim CreateSideBySideStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideStackedBar3DChartItem()
        Dim CreateStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedBar3DChartItem()
        Dim ChartControlCommandGalleryItemGroupCylinderColumn As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupCylinderColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupCylinderColumn()
        Dim CreateCylinderBar3DChartItem As DevExpress.XtraCharts.UI.CreateCylinderBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderBar3DChartItem()
        Dim CreateCylinderFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateCylinderFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderFullStackedBar3DChartItem()
        Dim CreateCylinderManhattanBarChartItem As DevExpress.XtraCharts.UI.CreateCylinderManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateCylinderManhattanBarChartItem()
        Dim CreateCylinderSideBySideFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateCylinderSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderSideBySideFullStackedBar3DChartItem()
        Dim CreateCylinderSideBySideStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateCylinderSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderSideBySideStackedBar3DChartItem()
        Dim CreateCylinderStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateCylinderStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderStackedBar3DChartItem()
        Dim ChartControlCommandGalleryItemGroupConeColumn As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupConeColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupConeColumn()
        Dim CreateConeBar3DChartItem As DevExpress.XtraCharts.UI.CreateConeBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeBar3DChartItem()
        Dim CreateConeFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateConeFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeFullStackedBar3DChartItem()
        Dim CreateConeManhattanBarChartItem As DevExpress.XtraCharts.UI.CreateConeManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateConeManhattanBarChartItem()
        Dim CreateConeSideBySideFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateConeSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeSideBySideFullStackedBar3DChartItem()
        Dim CreateConeSideBySideStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateConeSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeSideBySideStackedBar3DChartItem()
        Dim CreateConeStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreateConeStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeStackedBar3DChartItem()
        Dim ChartControlCommandGalleryItemGroupPyramidColumn As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPyramidColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPyramidColumn()
        Dim CreatePyramidBar3DChartItem As DevExpress.XtraCharts.UI.CreatePyramidBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidBar3DChartItem()
        Dim CreatePyramidFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreatePyramidFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidFullStackedBar3DChartItem()
        Dim CreatePyramidManhattanBarChartItem As DevExpress.XtraCharts.UI.CreatePyramidManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreatePyramidManhattanBarChartItem()
        Dim CreatePyramidSideBySideFullStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreatePyramidSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidSideBySideFullStackedBar3DChartItem()
        Dim CreatePyramidSideBySideStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreatePyramidSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidSideBySideStackedBar3DChartItem()
        Dim CreatePyramidStackedBar3DChartItem As DevExpress.XtraCharts.UI.CreatePyramidStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidStackedBar3DChartItem()
        Dim ChartControlCommandGalleryItemGroup2DLine As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DLine = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DLine()
        Dim CreateLineChartItem As DevExpress.XtraCharts.UI.CreateLineChartItem = New DevExpress.XtraCharts.UI.CreateLineChartItem()
        Dim CreateFullStackedLineChartItem As DevExpress.XtraCharts.UI.CreateFullStackedLineChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedLineChartItem()
        Dim CreateScatterLineChartItem As DevExpress.XtraCharts.UI.CreateScatterLineChartItem = New DevExpress.XtraCharts.UI.CreateScatterLineChartItem()
        Dim CreateSplineChartItem As DevExpress.XtraCharts.UI.CreateSplineChartItem = New DevExpress.XtraCharts.UI.CreateSplineChartItem()
        Dim CreateStackedLineChartItem As DevExpress.XtraCharts.UI.CreateStackedLineChartItem = New DevExpress.XtraCharts.UI.CreateStackedLineChartItem()
        Dim CreateStepLineChartItem As DevExpress.XtraCharts.UI.CreateStepLineChartItem = New DevExpress.XtraCharts.UI.CreateStepLineChartItem()
        Dim ChartControlCommandGalleryItemGroup3DLine As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DLine = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DLine()
        Dim CreateLine3DChartItem As DevExpress.XtraCharts.UI.CreateLine3DChartItem = New DevExpress.XtraCharts.UI.CreateLine3DChartItem()
        Dim CreateFullStackedLine3DChartItem As DevExpress.XtraCharts.UI.CreateFullStackedLine3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedLine3DChartItem()
        Dim CreateSpline3DChartItem As DevExpress.XtraCharts.UI.CreateSpline3DChartItem = New DevExpress.XtraCharts.UI.CreateSpline3DChartItem()
        Dim CreateStackedLine3DChartItem As DevExpress.XtraCharts.UI.CreateStackedLine3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedLine3DChartItem()
        Dim CreateStepLine3DChartItem As DevExpress.XtraCharts.UI.CreateStepLine3DChartItem = New DevExpress.XtraCharts.UI.CreateStepLine3DChartItem()
        Dim ChartControlCommandGalleryItemGroup2DPie As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DPie = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DPie()
        Dim CreatePieChartItem As DevExpress.XtraCharts.UI.CreatePieChartItem = New DevExpress.XtraCharts.UI.CreatePieChartItem()
        Dim CreateDoughnutChartItem As DevExpress.XtraCharts.UI.CreateDoughnutChartItem = New DevExpress.XtraCharts.UI.CreateDoughnutChartItem()
        Dim ChartControlCommandGalleryItemGroup3DPie As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DPie = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DPie()
        Dim CreatePie3DChartItem As DevExpress.XtraCharts.UI.CreatePie3DChartItem = New DevExpress.XtraCharts.UI.CreatePie3DChartItem()
        Dim CreateDoughnut3DChartItem As DevExpress.XtraCharts.UI.CreateDoughnut3DChartItem = New DevExpress.XtraCharts.UI.CreateDoughnut3DChartItem()
        Dim ChartControlCommandGalleryItemGroup2DBar As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DBar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DBar()
        Dim CreateRotatedBarChartItem As DevExpress.XtraCharts.UI.CreateRotatedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedBarChartItem()
        Dim CreateRotatedFullStackedBarChartItem As DevExpress.XtraCharts.UI.CreateRotatedFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedFullStackedBarChartItem()
        Dim CreateRotatedSideBySideFullStackedBarChartItem As DevExpress.XtraCharts.UI.CreateRotatedSideBySideFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedSideBySideFullStackedBarChartItem()
        Dim CreateRotatedSideBySideStackedBarChartItem As DevExpress.XtraCharts.UI.CreateRotatedSideBySideStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedSideBySideStackedBarChartItem()
        Dim CreateRotatedStackedBarChartItem As DevExpress.XtraCharts.UI.CreateRotatedStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedStackedBarChartItem()
        Dim ChartControlCommandGalleryItemGroup2DArea As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DArea = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DArea()
        Dim CreateAreaChartItem As DevExpress.XtraCharts.UI.CreateAreaChartItem = New DevExpress.XtraCharts.UI.CreateAreaChartItem()
        Dim CreateFullStackedAreaChartItem As DevExpress.XtraCharts.UI.CreateFullStackedAreaChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedAreaChartItem()
        Dim CreateFullStackedSplineAreaChartItem As DevExpress.XtraCharts.UI.CreateFullStackedSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedSplineAreaChartItem()
        Dim CreateSplineAreaChartItem As DevExpress.XtraCharts.UI.CreateSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateSplineAreaChartItem()
        Dim CreateStackedAreaChartItem As DevExpress.XtraCharts.UI.CreateStackedAreaChartItem = New DevExpress.XtraCharts.UI.CreateStackedAreaChartItem()
        Dim CreateStackedSplineAreaChartItem As DevExpress.XtraCharts.UI.CreateStackedSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateStackedSplineAreaChartItem()
        Dim CreateStepAreaChartItem As DevExpress.XtraCharts.UI.CreateStepAreaChartItem = New DevExpress.XtraCharts.UI.CreateStepAreaChartItem()
        Dim ChartControlCommandGalleryItemGroup3DArea As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DArea = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DArea()
        Dim CreateArea3DChartItem As DevExpress.XtraCharts.UI.CreateArea3DChartItem = New DevExpress.XtraCharts.UI.CreateArea3DChartItem()
        Dim CreateFullStackedArea3DChartItem As DevExpress.XtraCharts.UI.CreateFullStackedArea3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedArea3DChartItem()
        Dim CreateFullStackedSplineArea3DChartItem As DevExpress.XtraCharts.UI.CreateFullStackedSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedSplineArea3DChartItem()
        Dim CreateSplineArea3DChartItem As DevExpress.XtraCharts.UI.CreateSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateSplineArea3DChartItem()
        Dim CreateStackedArea3DChartItem As DevExpress.XtraCharts.UI.CreateStackedArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedArea3DChartItem()
        Dim CreateStackedSplineArea3DChartItem As DevExpress.XtraCharts.UI.CreateStackedSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedSplineArea3DChartItem()
        Dim CreateStepArea3DChartItem As DevExpress.XtraCharts.UI.CreateStepArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStepArea3DChartItem()
        Dim ChartControlCommandGalleryItemGroupPoint As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPoint = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPoint()
        Dim CreatePointChartItem As DevExpress.XtraCharts.UI.CreatePointChartItem = New DevExpress.XtraCharts.UI.CreatePointChartItem()
        Dim CreateBubbleChartItem As DevExpress.XtraCharts.UI.CreateBubbleChartItem = New DevExpress.XtraCharts.UI.CreateBubbleChartItem()
        Dim ChartControlCommandGalleryItemGroupFunnel As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFunnel = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFunnel()
        Dim CreateFunnelChartItem As DevExpress.XtraCharts.UI.CreateFunnelChartItem = New DevExpress.XtraCharts.UI.CreateFunnelChartItem()
        Dim CreateFunnel3DChartItem As DevExpress.XtraCharts.UI.CreateFunnel3DChartItem = New DevExpress.XtraCharts.UI.CreateFunnel3DChartItem()
        Dim ChartControlCommandGalleryItemGroupFinancial As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFinancial = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFinancial()
        Dim CreateStockChartItem As DevExpress.XtraCharts.UI.CreateStockChartItem = New DevExpress.XtraCharts.UI.CreateStockChartItem()
        Dim CreateCandleStickChartItem As DevExpress.XtraCharts.UI.CreateCandleStickChartItem = New DevExpress.XtraCharts.UI.CreateCandleStickChartItem()
        Dim ChartControlCommandGalleryItemGroupRadar As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRadar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRadar()
        Dim CreateRadarPointChartItem As DevExpress.XtraCharts.UI.CreateRadarPointChartItem = New DevExpress.XtraCharts.UI.CreateRadarPointChartItem()
        Dim CreateRadarLineChartItem As DevExpress.XtraCharts.UI.CreateRadarLineChartItem = New DevExpress.XtraCharts.UI.CreateRadarLineChartItem()
        Dim CreateRadarAreaChartItem As DevExpress.XtraCharts.UI.CreateRadarAreaChartItem = New DevExpress.XtraCharts.UI.CreateRadarAreaChartItem()
        Dim ChartControlCommandGalleryItemGroupPolar As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPolar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPolar()
        Dim CreatePolarPointChartItem As DevExpress.XtraCharts.UI.CreatePolarPointChartItem = New DevExpress.XtraCharts.UI.CreatePolarPointChartItem()
        Dim CreatePolarLineChartItem As DevExpress.XtraCharts.UI.CreatePolarLineChartItem = New DevExpress.XtraCharts.UI.CreatePolarLineChartItem()
        Dim CreatePolarAreaChartItem As DevExpress.XtraCharts.UI.CreatePolarAreaChartItem = New DevExpress.XtraCharts.UI.CreatePolarAreaChartItem()
        Dim ChartControlCommandGalleryItemGroupRange As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRange = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRange()
        Dim CreateRangeBarChartItem As DevExpress.XtraCharts.UI.CreateRangeBarChartItem = New DevExpress.XtraCharts.UI.CreateRangeBarChartItem()
        Dim CreateSideBySideRangeBarChartItem As DevExpress.XtraCharts.UI.CreateSideBySideRangeBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideRangeBarChartItem()
        Dim CreateRangeAreaChartItem As DevExpress.XtraCharts.UI.CreateRangeAreaChartItem = New DevExpress.XtraCharts.UI.CreateRangeAreaChartItem()
        Dim CreateRangeArea3DChartItem As DevExpress.XtraCharts.UI.CreateRangeArea3DChartItem = New DevExpress.XtraCharts.UI.CreateRangeArea3DChartItem()
        Dim ChartControlCommandGalleryItemGroupGantt As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupGantt = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupGantt()
        Dim CreateGanttChartItem As DevExpress.XtraCharts.UI.CreateGanttChartItem = New DevExpress.XtraCharts.UI.CreateGanttChartItem()
        Dim CreateSideBySideGanttChartItem As DevExpress.XtraCharts.UI.CreateSideBySideGanttChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideGanttChartItem()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChangePaletteGalleryItem1 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem2 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem3 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem4 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem5 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem6 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem7 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem8 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem9 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem10 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem11 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem12 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem13 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem14 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem15 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem16 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem17 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem18 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem19 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem20 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem21 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem22 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem23 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem24 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem25 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem26 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem27 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem28 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem29 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem30 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim ChangePaletteGalleryItem31 As DevExpress.XtraCharts.UI.ChangePaletteGalleryItem = New DevExpress.XtraCharts.UI.ChangePaletteGalleryItem()
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChangeAppearanceGalleryItem1 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem2 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem3 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem4 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem5 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem6 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem7 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem8 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem9 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem10 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem11 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem12 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem13 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem14 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem15 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem16 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem17 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem18 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem19 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem20 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem21 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem22 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem23 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem24 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem25 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem26 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem27 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem28 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem29 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem30 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem31 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem32 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem33 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem34 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        Dim ChangeAppearanceGalleryItem35 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem = New DevExpress.XtraCharts.UI.ChangeAppearanceGalleryItem()
        ChartControlCommandGalleryItemGroup2DColumn.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateBarChartItem, CreateFullStackedBarChartItem, CreateSideBySideFullStackedBarChartItem, CreateSideBySideStackedBarChartItem, CreateStackedBarChartItem})
        ChartControlCommandGalleryItemGroup3DColumn.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateBar3DChartItem, CreateFullStackedBar3DChartItem, CreateManhattanBarChartItem, CreateSideBySideFullStackedBar3DChartItem, CreateSideBySideStackedBar3DChartItem, CreateStackedBar3DChartItem})
        ChartControlCommandGalleryItemGroupCylinderColumn.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateCylinderBar3DChartItem, CreateCylinderFullStackedBar3DChartItem, CreateCylinderManhattanBarChartItem, CreateCylinderSideBySideFullStackedBar3DChartItem, CreateCylinderSideBySideStackedBar3DChartItem, CreateCylinderStackedBar3DChartItem})
        ChartControlCommandGalleryItemGroupConeColumn.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateConeBar3DChartItem, CreateConeFullStackedBar3DChartItem, CreateConeManhattanBarChartItem, CreateConeSideBySideFullStackedBar3DChartItem, CreateConeSideBySideStackedBar3DChartItem, CreateConeStackedBar3DChartItem})
        ChartControlCommandGalleryItemGroupPyramidColumn.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePyramidBar3DChartItem, CreatePyramidFullStackedBar3DChartItem, CreatePyramidManhattanBarChartItem, CreatePyramidSideBySideFullStackedBar3DChartItem, CreatePyramidSideBySideStackedBar3DChartItem, CreatePyramidStackedBar3DChartItem})
        GalleryDropDown8.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroup2DColumn, ChartControlCommandGalleryItemGroup3DColumn, ChartControlCommandGalleryItemGroupCylinderColumn, ChartControlCommandGalleryItemGroupConeColumn, ChartControlCommandGalleryItemGroupPyramidColumn})
        GalleryDropDown8.Manager = Nothing
        GalleryDropDown8.Name = "GalleryDropDown8"
        ChartControlCommandGalleryItemGroup2DLine.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateLineChartItem, CreateFullStackedLineChartItem, CreateScatterLineChartItem, CreateSplineChartItem, CreateStackedLineChartItem, CreateStepLineChartItem})
        ChartControlCommandGalleryItemGroup3DLine.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateLine3DChartItem, CreateFullStackedLine3DChartItem, CreateSpline3DChartItem, CreateStackedLine3DChartItem, CreateStepLine3DChartItem})
        GalleryDropDown9.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroup2DLine, ChartControlCommandGalleryItemGroup3DLine})
        GalleryDropDown9.Manager = Nothing
        GalleryDropDown9.Name = "GalleryDropDown9"
        ChartControlCommandGalleryItemGroup2DPie.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePieChartItem, CreateDoughnutChartItem})
        ChartControlCommandGalleryItemGroup3DPie.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePie3DChartItem, CreateDoughnut3DChartItem})
        GalleryDropDown10.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroup2DPie, ChartControlCommandGalleryItemGroup3DPie})
        GalleryDropDown10.Manager = Nothing
        GalleryDropDown10.Name = "GalleryDropDown10"
        ChartControlCommandGalleryItemGroup2DBar.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRotatedBarChartItem, CreateRotatedFullStackedBarChartItem, CreateRotatedSideBySideFullStackedBarChartItem, CreateRotatedSideBySideStackedBarChartItem, CreateRotatedStackedBarChartItem})
        GalleryDropDown11.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroup2DBar})
        GalleryDropDown11.Manager = Nothing
        GalleryDropDown11.Name = "GalleryDropDown11"
        ChartControlCommandGalleryItemGroup2DArea.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateAreaChartItem, CreateFullStackedAreaChartItem, CreateFullStackedSplineAreaChartItem, CreateSplineAreaChartItem, CreateStackedAreaChartItem, CreateStackedSplineAreaChartItem, CreateStepAreaChartItem})
        ChartControlCommandGalleryItemGroup3DArea.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateArea3DChartItem, CreateFullStackedArea3DChartItem, CreateFullStackedSplineArea3DChartItem, CreateSplineArea3DChartItem, CreateStackedArea3DChartItem, CreateStackedSplineArea3DChartItem, CreateStepArea3DChartItem})
        GalleryDropDown12.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroup2DArea, ChartControlCommandGalleryItemGroup3DArea})
        GalleryDropDown12.Manager = Nothing
        GalleryDropDown12.Name = "GalleryDropDown12"
        ChartControlCommandGalleryItemGroupPoint.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePointChartItem, CreateBubbleChartItem})
        ChartControlCommandGalleryItemGroupFunnel.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateFunnelChartItem, CreateFunnel3DChartItem})
        ChartControlCommandGalleryItemGroupFinancial.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateStockChartItem, CreateCandleStickChartItem})
        ChartControlCommandGalleryItemGroupRadar.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRadarPointChartItem, CreateRadarLineChartItem, CreateRadarAreaChartItem})
        ChartControlCommandGalleryItemGroupPolar.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePolarPointChartItem, CreatePolarLineChartItem, CreatePolarAreaChartItem})
        ChartControlCommandGalleryItemGroupRange.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRangeBarChartItem, CreateSideBySideRangeBarChartItem, CreateRangeAreaChartItem, CreateRangeArea3DChartItem})
        ChartControlCommandGalleryItemGroupGantt.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateGanttChartItem, CreateSideBySideGanttChartItem})
        GalleryDropDown13.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {ChartControlCommandGalleryItemGroupPoint, ChartControlCommandGalleryItemGroupFunnel, ChartControlCommandGalleryItemGroupFinancial, ChartControlCommandGalleryItemGroupRadar, ChartControlCommandGalleryItemGroupPolar, ChartControlCommandGalleryItemGroupRange, ChartControlCommandGalleryItemGroupGantt})
        GalleryDropDown13.Manager = Nothing
        GalleryDropDown13.Name = "GalleryDropDown13"
        ChangePaletteGalleryItem1.Caption = "Apex"
        ChangePaletteGalleryItem1.Tag = "Apex"
        ChangePaletteGalleryItem2.Caption = "Aspect"
        ChangePaletteGalleryItem2.Tag = "Aspect"
        ChangePaletteGalleryItem3.Caption = "Black and White"
        ChangePaletteGalleryItem3.Tag = "Black and White"
        ChangePaletteGalleryItem4.Caption = "Chameleon"
        ChangePaletteGalleryItem4.Tag = "Chameleon"
        ChangePaletteGalleryItem5.Caption = "Civic"
        ChangePaletteGalleryItem5.Tag = "Civic"
        ChangePaletteGalleryItem6.Caption = "Concourse"
        ChangePaletteGalleryItem6.Tag = "Concourse"
        ChangePaletteGalleryItem7.Caption = "Default"
        ChangePaletteGalleryItem7.Checked = True
        ChangePaletteGalleryItem7.Tag = "Default"
        ChangePaletteGalleryItem8.Caption = "Equity"
        ChangePaletteGalleryItem8.Tag = "Equity"
        ChangePaletteGalleryItem9.Caption = "Flow"
        ChangePaletteGalleryItem9.Tag = "Flow"
        ChangePaletteGalleryItem10.Caption = "Foundry"
        ChangePaletteGalleryItem10.Tag = "Foundry"
        ChangePaletteGalleryItem11.Caption = "Grayscale"
        ChangePaletteGalleryItem11.Tag = "Grayscale"
        ChangePaletteGalleryItem12.Caption = "In A Fog"
        ChangePaletteGalleryItem12.Tag = "In A Fog"
        ChangePaletteGalleryItem13.Caption = "Median"
        ChangePaletteGalleryItem13.Tag = "Median"
        ChangePaletteGalleryItem14.Caption = "Metro"
        ChangePaletteGalleryItem14.Tag = "Metro"
        ChangePaletteGalleryItem15.Caption = "Module"
        ChangePaletteGalleryItem15.Tag = "Module"
        ChangePaletteGalleryItem16.Caption = "Nature Colors"
        ChangePaletteGalleryItem16.Tag = "Nature Colors"
        ChangePaletteGalleryItem17.Caption = "Northern Lights"
        ChangePaletteGalleryItem17.Tag = "Northern Lights"
        ChangePaletteGalleryItem18.Caption = "Office"
        ChangePaletteGalleryItem18.Tag = "Office"
        ChangePaletteGalleryItem19.Caption = "Opulent"
        ChangePaletteGalleryItem19.Tag = "Opulent"
        ChangePaletteGalleryItem20.Caption = "Oriel"
        ChangePaletteGalleryItem20.Tag = "Oriel"
        ChangePaletteGalleryItem21.Caption = "Origin"
        ChangePaletteGalleryItem21.Tag = "Origin"
        ChangePaletteGalleryItem22.Caption = "Paper"
        ChangePaletteGalleryItem22.Tag = "Paper"
        ChangePaletteGalleryItem23.Caption = "Pastel Kit"
        ChangePaletteGalleryItem23.Tag = "Pastel Kit"
        ChangePaletteGalleryItem24.Caption = "Solstice"
        ChangePaletteGalleryItem24.Tag = "Solstice"
        ChangePaletteGalleryItem25.Caption = "Technic"
        ChangePaletteGalleryItem25.Tag = "Technic"
        ChangePaletteGalleryItem26.Caption = "Terracotta Pie"
        ChangePaletteGalleryItem26.Tag = "Terracotta Pie"
        ChangePaletteGalleryItem27.Caption = "The Mixed"
        ChangePaletteGalleryItem27.Tag = "The Mixed"
        ChangePaletteGalleryItem28.Caption = "The Trees"
        ChangePaletteGalleryItem28.Tag = "The Trees"
        ChangePaletteGalleryItem29.Caption = "Trek"
        ChangePaletteGalleryItem29.Tag = "Trek"
        ChangePaletteGalleryItem30.Caption = "Urban"
        ChangePaletteGalleryItem30.Tag = "Urban"
        ChangePaletteGalleryItem31.Caption = "Verve"
        ChangePaletteGalleryItem31.Tag = "Verve"
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChangePaletteGalleryItem1, ChangePaletteGalleryItem2, ChangePaletteGalleryItem3, ChangePaletteGalleryItem4, ChangePaletteGalleryItem5, ChangePaletteGalleryItem6, ChangePaletteGalleryItem7, ChangePaletteGalleryItem8, ChangePaletteGalleryItem9, ChangePaletteGalleryItem10, ChangePaletteGalleryItem11, ChangePaletteGalleryItem12, ChangePaletteGalleryItem13, ChangePaletteGalleryItem14, ChangePaletteGalleryItem15, ChangePaletteGalleryItem16, ChangePaletteGalleryItem17, ChangePaletteGalleryItem18, ChangePaletteGalleryItem19, ChangePaletteGalleryItem20, ChangePaletteGalleryItem21, ChangePaletteGalleryItem22, ChangePaletteGalleryItem23, ChangePaletteGalleryItem24, ChangePaletteGalleryItem25, ChangePaletteGalleryItem26, ChangePaletteGalleryItem27, ChangePaletteGalleryItem28, ChangePaletteGalleryItem29, ChangePaletteGalleryItem30, ChangePaletteGalleryItem31})
        GalleryDropDown14.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        GalleryDropDown14.Manager = Nothing
        GalleryDropDown14.Name = "GalleryDropDown14"
        ChangeAppearanceGalleryItem1.Checked = True
        GalleryItemGroup2.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChangeAppearanceGalleryItem1, ChangeAppearanceGalleryItem2, ChangeAppearanceGalleryItem3, ChangeAppearanceGalleryItem4, ChangeAppearanceGalleryItem5, ChangeAppearanceGalleryItem6, ChangeAppearanceGalleryItem7, ChangeAppearanceGalleryItem8, ChangeAppearanceGalleryItem9, ChangeAppearanceGalleryItem10, ChangeAppearanceGalleryItem11, ChangeAppearanceGalleryItem12, ChangeAppearanceGalleryItem13, ChangeAppearanceGalleryItem14, ChangeAppearanceGalleryItem15, ChangeAppearanceGalleryItem16, ChangeAppearanceGalleryItem17, ChangeAppearanceGalleryItem18, ChangeAppearanceGalleryItem19, ChangeAppearanceGalleryItem20, ChangeAppearanceGalleryItem21, ChangeAppearanceGalleryItem22, ChangeAppearanceGalleryItem23, ChangeAppearanceGalleryItem24, ChangeAppearanceGalleryItem25, ChangeAppearanceGalleryItem26, ChangeAppearanceGalleryItem27, ChangeAppearanceGalleryItem28, ChangeAppearanceGalleryItem29, ChangeAppearanceGalleryItem30, ChangeAppearanceGalleryItem31, ChangeAppearanceGalleryItem32, ChangeAppearanceGalleryItem33, ChangeAppearanceGalleryItem34, ChangeAppearanceGalleryItem35})
        GalleryDropDown15.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup2})
        GalleryDropDown15.Manager = Nothing
        GalleryDropDown15.Name = "GalleryDropDown15"
        Me.ContextMenuStrip4pan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ToolStripMenuItem31})
        Me.ContextMenuStrip4pan.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip4pan.Size = New System.Drawing.Size(110, 48)
        Me.ContextMenuStrip4pan.Text = "Zoom"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem19.Text = "Editar"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem31.Text = "Excluir"
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 54)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.TabControl1.Size = New System.Drawing.Size(953, 552)
        Me.TabControl1.TabIndex = 77
        Me.TabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        Me.TabControl1.Visible = False
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.pnNavBar)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(951, 538)
        '
        'pnNavBar
        '
        Me.pnNavBar.BackColor = System.Drawing.SystemColors.Control
        Me.pnNavBar.Controls.Add(Me.lbNavBar)
        Me.pnNavBar.Controls.Add(Me.NavBarControl1)
        Me.pnNavBar.Location = New System.Drawing.Point(766, 2)
        Me.pnNavBar.Margin = New System.Windows.Forms.Padding(2)
        Me.pnNavBar.Name = "pnNavBar"
        Me.pnNavBar.Size = New System.Drawing.Size(138, 509)
        Me.pnNavBar.TabIndex = 1
        Me.pnNavBar.Visible = False
        '
        'lbNavBar
        '
        Me.lbNavBar.AutoSize = True
        Me.lbNavBar.Location = New System.Drawing.Point(15, 4)
        Me.lbNavBar.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbNavBar.Name = "lbNavBar"
        Me.lbNavBar.Size = New System.Drawing.Size(106, 13)
        Me.lbNavBar.TabIndex = 0
        Me.lbNavBar.Text = "Clique aqui e arraste"
        '
        'Context_calendario
        '
        Me.Context_calendario.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripMenuItem32})
        Me.Context_calendario.Name = "ContextMenuStrip2"
        Me.Context_calendario.Size = New System.Drawing.Size(110, 48)
        Me.Context_calendario.Text = "Zoom"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem23.Text = "Editar"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(109, 22)
        Me.ToolStripMenuItem32.Text = "Excluir"
        '
        'NavBarItem4
        '
        Me.NavBarItem4.Caption = "Label"
        Me.NavBarItem4.ImageOptions.SmallImage = CType(resources.GetObject("NavBarItem4.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.NavBarItem4.Name = "NavBarItem4"
        '
        'AbrirLOGToolStripMenuItem
        '
        Me.AbrirLOGToolStripMenuItem.Image = CType(resources.GetObject("AbrirLOGToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AbrirLOGToolStripMenuItem.Name = "AbrirLOGToolStripMenuItem"
        Me.AbrirLOGToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.AbrirLOGToolStripMenuItem.Text = "Abrir LOG (volumes)"
        '
        'form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 607)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "form1"
        Me.ToolTipController1.SetToolTip(Me, "F5 para atualizar")
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.GalleryDropDown16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendasdemoDataSetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip22.ResumeLayout(False)
        Me.ContextMenuStrip4p.ResumeLayout(False)
        Me.ContextMenuStrip2p.ResumeLayout(False)
        Me.ContextMenuStrip4bi.ResumeLayout(False)
        Me.ContextMenuStrip5_tabp.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        CType(Me.pmitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip8bi.ResumeLayout(False)
        Me.ContextMenuStrip7list.ResumeLayout(False)
        Me.ContextMenuStrip8_tab.ResumeLayout(False)
        Me.ContextMenuEditarTodos.ResumeLayout(False)
        Me.ContextMenuStrip8bii.ResumeLayout(False)
        Me.ContextMenuStrip5_image.ResumeLayout(False)
        Me.ContextMenuStrip2pg.ResumeLayout(False)
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GalleryDropDown15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoDocumentsView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip4pan.ResumeLayout(False)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.pnNavBar.ResumeLayout(False)
        Me.pnNavBar.PerformLayout()
        Me.Context_calendario.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
