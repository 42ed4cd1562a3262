Partial Class form1
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form1))
        Dim GalleryItemGroup53 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DColumn()
        Dim CreateBarChartItem53 As DevExpress.XtraCharts.UI.CreateBarChartItem = New DevExpress.XtraCharts.UI.CreateBarChartItem()
        Dim CreateFullStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedBarChartItem()
        Dim CreateSideBySideFullStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBarChartItem()
        Dim CreateSideBySideStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideStackedBarChartItem()
        Dim CreateStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateStackedBarChartItem()
        Dim GalleryItemGroup54 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DColumn()
        Dim CreateBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateBar3DChartItem = New DevExpress.XtraCharts.UI.CreateBar3DChartItem()
        Dim CreateFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedBar3DChartItem()
        Dim CreateManhattanBarChartItem79 As DevExpress.XtraCharts.UI.CreateManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateManhattanBarChartItem()
        Dim CreateSideBySideFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideFullStackedBar3DChartItem()
        Dim CreateSideBySideStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideStackedBar3DChartItem()
        Dim CreateStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedBar3DChartItem()
        Dim GalleryItemGroup55 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupCylinderColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupCylinderColumn()
        Dim CreateCylinderBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateCylinderBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderBar3DChartItem()
        Dim CreateCylinderFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateCylinderFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderFullStackedBar3DChartItem()
        Dim CreateCylinderManhattanBarChartItem79 As DevExpress.XtraCharts.UI.CreateCylinderManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateCylinderManhattanBarChartItem()
        Dim CreateCylinderSideBySideFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateCylinderSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderSideBySideFullStackedBar3DChartItem()
        Dim CreateCylinderSideBySideStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateCylinderSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderSideBySideStackedBar3DChartItem()
        Dim CreateCylinderStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateCylinderStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateCylinderStackedBar3DChartItem()
        Dim GalleryItemGroup56 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupConeColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupConeColumn()
        Dim CreateConeBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateConeBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeBar3DChartItem()
        Dim CreateConeFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateConeFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeFullStackedBar3DChartItem()
        Dim CreateConeManhattanBarChartItem79 As DevExpress.XtraCharts.UI.CreateConeManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreateConeManhattanBarChartItem()
        Dim CreateConeSideBySideFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateConeSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeSideBySideFullStackedBar3DChartItem()
        Dim CreateConeSideBySideStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateConeSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeSideBySideStackedBar3DChartItem()
        Dim CreateConeStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreateConeStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreateConeStackedBar3DChartItem()
        Dim GalleryItemGroup57 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPyramidColumn = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPyramidColumn()
        Dim CreatePyramidBar3DChartItem53 As DevExpress.XtraCharts.UI.CreatePyramidBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidBar3DChartItem()
        Dim CreatePyramidFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreatePyramidFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidFullStackedBar3DChartItem()
        Dim CreatePyramidManhattanBarChartItem79 As DevExpress.XtraCharts.UI.CreatePyramidManhattanBarChartItem = New DevExpress.XtraCharts.UI.CreatePyramidManhattanBarChartItem()
        Dim CreatePyramidSideBySideFullStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreatePyramidSideBySideFullStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidSideBySideFullStackedBar3DChartItem()
        Dim CreatePyramidSideBySideStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreatePyramidSideBySideStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidSideBySideStackedBar3DChartItem()
        Dim CreatePyramidStackedBar3DChartItem53 As DevExpress.XtraCharts.UI.CreatePyramidStackedBar3DChartItem = New DevExpress.XtraCharts.UI.CreatePyramidStackedBar3DChartItem()
        Dim GalleryItemGroup58 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DLine = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DLine()
        Dim CreateLineChartItem53 As DevExpress.XtraCharts.UI.CreateLineChartItem = New DevExpress.XtraCharts.UI.CreateLineChartItem()
        Dim CreateFullStackedLineChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedLineChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedLineChartItem()
        Dim CreateScatterLineChartItem79 As DevExpress.XtraCharts.UI.CreateScatterLineChartItem = New DevExpress.XtraCharts.UI.CreateScatterLineChartItem()
        Dim CreateSplineChartItem53 As DevExpress.XtraCharts.UI.CreateSplineChartItem = New DevExpress.XtraCharts.UI.CreateSplineChartItem()
        Dim CreateStackedLineChartItem53 As DevExpress.XtraCharts.UI.CreateStackedLineChartItem = New DevExpress.XtraCharts.UI.CreateStackedLineChartItem()
        Dim CreateStepLineChartItem79 As DevExpress.XtraCharts.UI.CreateStepLineChartItem = New DevExpress.XtraCharts.UI.CreateStepLineChartItem()
        Dim GalleryItemGroup59 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DLine = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DLine()
        Dim CreateLine3DChartItem53 As DevExpress.XtraCharts.UI.CreateLine3DChartItem = New DevExpress.XtraCharts.UI.CreateLine3DChartItem()
        Dim CreateFullStackedLine3DChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedLine3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedLine3DChartItem()
        Dim CreateSpline3DChartItem53 As DevExpress.XtraCharts.UI.CreateSpline3DChartItem = New DevExpress.XtraCharts.UI.CreateSpline3DChartItem()
        Dim CreateStackedLine3DChartItem53 As DevExpress.XtraCharts.UI.CreateStackedLine3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedLine3DChartItem()
        Dim CreateStepLine3DChartItem53 As DevExpress.XtraCharts.UI.CreateStepLine3DChartItem = New DevExpress.XtraCharts.UI.CreateStepLine3DChartItem()
        Dim GalleryItemGroup60 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DPie = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DPie()
        Dim CreatePieChartItem53 As DevExpress.XtraCharts.UI.CreatePieChartItem = New DevExpress.XtraCharts.UI.CreatePieChartItem()
        Dim CreateDoughnutChartItem53 As DevExpress.XtraCharts.UI.CreateDoughnutChartItem = New DevExpress.XtraCharts.UI.CreateDoughnutChartItem()
        Dim GalleryItemGroup61 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DPie = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DPie()
        Dim CreatePie3DChartItem53 As DevExpress.XtraCharts.UI.CreatePie3DChartItem = New DevExpress.XtraCharts.UI.CreatePie3DChartItem()
        Dim CreateDoughnut3DChartItem53 As DevExpress.XtraCharts.UI.CreateDoughnut3DChartItem = New DevExpress.XtraCharts.UI.CreateDoughnut3DChartItem()
        Dim GalleryItemGroup62 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DBar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DBar()
        Dim CreateRotatedBarChartItem53 As DevExpress.XtraCharts.UI.CreateRotatedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedBarChartItem()
        Dim CreateRotatedFullStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateRotatedFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedFullStackedBarChartItem()
        Dim CreateRotatedSideBySideFullStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateRotatedSideBySideFullStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedSideBySideFullStackedBarChartItem()
        Dim CreateRotatedSideBySideStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateRotatedSideBySideStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedSideBySideStackedBarChartItem()
        Dim CreateRotatedStackedBarChartItem53 As DevExpress.XtraCharts.UI.CreateRotatedStackedBarChartItem = New DevExpress.XtraCharts.UI.CreateRotatedStackedBarChartItem()
        Dim GalleryItemGroup63 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DArea = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup2DArea()
        Dim CreateAreaChartItem53 As DevExpress.XtraCharts.UI.CreateAreaChartItem = New DevExpress.XtraCharts.UI.CreateAreaChartItem()
        Dim CreateFullStackedAreaChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedAreaChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedAreaChartItem()
        Dim CreateFullStackedSplineAreaChartItem79 As DevExpress.XtraCharts.UI.CreateFullStackedSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedSplineAreaChartItem()
        Dim CreateSplineAreaChartItem53 As DevExpress.XtraCharts.UI.CreateSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateSplineAreaChartItem()
        Dim CreateStackedAreaChartItem53 As DevExpress.XtraCharts.UI.CreateStackedAreaChartItem = New DevExpress.XtraCharts.UI.CreateStackedAreaChartItem()
        Dim CreateStackedSplineAreaChartItem53 As DevExpress.XtraCharts.UI.CreateStackedSplineAreaChartItem = New DevExpress.XtraCharts.UI.CreateStackedSplineAreaChartItem()
        Dim CreateStepAreaChartItem53 As DevExpress.XtraCharts.UI.CreateStepAreaChartItem = New DevExpress.XtraCharts.UI.CreateStepAreaChartItem()
        Dim GalleryItemGroup64 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DArea = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroup3DArea()
        Dim CreateArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateArea3DChartItem = New DevExpress.XtraCharts.UI.CreateArea3DChartItem()
        Dim CreateFullStackedArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedArea3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedArea3DChartItem()
        Dim CreateFullStackedSplineArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateFullStackedSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateFullStackedSplineArea3DChartItem()
        Dim CreateSplineArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateSplineArea3DChartItem()
        Dim CreateStackedArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateStackedArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedArea3DChartItem()
        Dim CreateStackedSplineArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateStackedSplineArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStackedSplineArea3DChartItem()
        Dim CreateStepArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateStepArea3DChartItem = New DevExpress.XtraCharts.UI.CreateStepArea3DChartItem()
        Dim GalleryItemGroup65 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPoint = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPoint()
        Dim CreatePointChartItem53 As DevExpress.XtraCharts.UI.CreatePointChartItem = New DevExpress.XtraCharts.UI.CreatePointChartItem()
        Dim CreateBubbleChartItem53 As DevExpress.XtraCharts.UI.CreateBubbleChartItem = New DevExpress.XtraCharts.UI.CreateBubbleChartItem()
        Dim GalleryItemGroup66 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFunnel = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFunnel()
        Dim CreateFunnelChartItem53 As DevExpress.XtraCharts.UI.CreateFunnelChartItem = New DevExpress.XtraCharts.UI.CreateFunnelChartItem()
        Dim CreateFunnel3DChartItem53 As DevExpress.XtraCharts.UI.CreateFunnel3DChartItem = New DevExpress.XtraCharts.UI.CreateFunnel3DChartItem()
        Dim GalleryItemGroup67 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFinancial = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupFinancial()
        Dim CreateStockChartItem53 As DevExpress.XtraCharts.UI.CreateStockChartItem = New DevExpress.XtraCharts.UI.CreateStockChartItem()
        Dim CreateCandleStickChartItem53 As DevExpress.XtraCharts.UI.CreateCandleStickChartItem = New DevExpress.XtraCharts.UI.CreateCandleStickChartItem()
        Dim GalleryItemGroup68 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRadar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRadar()
        Dim CreateRadarPointChartItem53 As DevExpress.XtraCharts.UI.CreateRadarPointChartItem = New DevExpress.XtraCharts.UI.CreateRadarPointChartItem()
        Dim CreateRadarLineChartItem79 As DevExpress.XtraCharts.UI.CreateRadarLineChartItem = New DevExpress.XtraCharts.UI.CreateRadarLineChartItem()
        Dim CreateRadarAreaChartItem53 As DevExpress.XtraCharts.UI.CreateRadarAreaChartItem = New DevExpress.XtraCharts.UI.CreateRadarAreaChartItem()
        Dim GalleryItemGroup69 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPolar = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupPolar()
        Dim CreatePolarPointChartItem53 As DevExpress.XtraCharts.UI.CreatePolarPointChartItem = New DevExpress.XtraCharts.UI.CreatePolarPointChartItem()
        Dim CreatePolarLineChartItem53 As DevExpress.XtraCharts.UI.CreatePolarLineChartItem = New DevExpress.XtraCharts.UI.CreatePolarLineChartItem()
        Dim CreatePolarAreaChartItem53 As DevExpress.XtraCharts.UI.CreatePolarAreaChartItem = New DevExpress.XtraCharts.UI.CreatePolarAreaChartItem()
        Dim GalleryItemGroup70 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRange = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupRange()
        Dim CreateRangeBarChartItem53 As DevExpress.XtraCharts.UI.CreateRangeBarChartItem = New DevExpress.XtraCharts.UI.CreateRangeBarChartItem()
        Dim CreateSideBySideRangeBarChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideRangeBarChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideRangeBarChartItem()
        Dim CreateRangeAreaChartItem53 As DevExpress.XtraCharts.UI.CreateRangeAreaChartItem = New DevExpress.XtraCharts.UI.CreateRangeAreaChartItem()
        Dim CreateRangeArea3DChartItem53 As DevExpress.XtraCharts.UI.CreateRangeArea3DChartItem = New DevExpress.XtraCharts.UI.CreateRangeArea3DChartItem()
        Dim GalleryItemGroup71 As DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupGantt = New DevExpress.XtraCharts.UI.ChartControlCommandGalleryItemGroupGantt()
        Dim CreateGanttChartItem53 As DevExpress.XtraCharts.UI.CreateGanttChartItem = New DevExpress.XtraCharts.UI.CreateGanttChartItem()
        Dim CreateSideBySideGanttChartItem53 As DevExpress.XtraCharts.UI.CreateSideBySideGanttChartItem = New DevExpress.XtraCharts.UI.CreateSideBySideGanttChartItem()
        Dim SkinPaddingEdges107 As DevExpress.Skins.SkinPaddingEdges = New DevExpress.Skins.SkinPaddingEdges()
        Dim SkinPaddingEdges108 As DevExpress.Skins.SkinPaddingEdges = New DevExpress.Skins.SkinPaddingEdges()
        GalleryItemGroup53.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateBarChartItem53, CreateFullStackedBarChartItem53, CreateSideBySideFullStackedBarChartItem53, CreateSideBySideStackedBarChartItem53, CreateStackedBarChartItem53})
        GalleryItemGroup54.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateBar3DChartItem53, CreateFullStackedBar3DChartItem53, CreateManhattanBarChartItem79, CreateSideBySideFullStackedBar3DChartItem53, CreateSideBySideStackedBar3DChartItem53, CreateStackedBar3DChartItem53})
        GalleryItemGroup55.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateCylinderBar3DChartItem53, CreateCylinderFullStackedBar3DChartItem53, CreateCylinderManhattanBarChartItem79, CreateCylinderSideBySideFullStackedBar3DChartItem53, CreateCylinderSideBySideStackedBar3DChartItem53, CreateCylinderStackedBar3DChartItem53})
        GalleryItemGroup56.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateConeBar3DChartItem53, CreateConeFullStackedBar3DChartItem53, CreateConeManhattanBarChartItem79, CreateConeSideBySideFullStackedBar3DChartItem53, CreateConeSideBySideStackedBar3DChartItem53, CreateConeStackedBar3DChartItem53})
        GalleryItemGroup57.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePyramidBar3DChartItem53, CreatePyramidFullStackedBar3DChartItem53, CreatePyramidManhattanBarChartItem79, CreatePyramidSideBySideFullStackedBar3DChartItem53, CreatePyramidSideBySideStackedBar3DChartItem53, CreatePyramidStackedBar3DChartItem53})
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup53, GalleryItemGroup54, GalleryItemGroup55, GalleryItemGroup56, GalleryItemGroup57})
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 10
        CType(Me.GalleryDropDown16.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown16.Manager = Nothing
        Me.GalleryDropDown16.Name = "GalleryDropDown16"
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 3
        GalleryItemGroup58.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateLineChartItem53, CreateFullStackedLineChartItem53, CreateScatterLineChartItem79, CreateSplineChartItem53, CreateStackedLineChartItem53, CreateStepLineChartItem79})
        GalleryItemGroup59.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateLine3DChartItem53, CreateFullStackedLine3DChartItem53, CreateSpline3DChartItem53, CreateStackedLine3DChartItem53, CreateStepLine3DChartItem53})
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup58, GalleryItemGroup59})
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 4
        CType(Me.GalleryDropDown17.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown17.Manager = Nothing
        Me.GalleryDropDown17.Name = "GalleryDropDown17"
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 3
        GalleryItemGroup60.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePieChartItem53, CreateDoughnutChartItem53})
        GalleryItemGroup61.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePie3DChartItem53, CreateDoughnut3DChartItem53})
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup60, GalleryItemGroup61})
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 2
        CType(Me.GalleryDropDown18.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown18.Manager = Nothing
        Me.GalleryDropDown18.Name = "GalleryDropDown18"
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 3
        GalleryItemGroup62.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRotatedBarChartItem53, CreateRotatedFullStackedBarChartItem53, CreateRotatedSideBySideFullStackedBarChartItem53, CreateRotatedSideBySideStackedBarChartItem53, CreateRotatedStackedBarChartItem53})
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup62})
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 2
        CType(Me.GalleryDropDown19.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown19.Manager = Nothing
        Me.GalleryDropDown19.Name = "GalleryDropDown19"
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 4
        GalleryItemGroup63.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateAreaChartItem53, CreateFullStackedAreaChartItem53, CreateFullStackedSplineAreaChartItem79, CreateSplineAreaChartItem53, CreateStackedAreaChartItem53, CreateStackedSplineAreaChartItem53, CreateStepAreaChartItem53})
        GalleryItemGroup64.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateArea3DChartItem53, CreateFullStackedArea3DChartItem53, CreateFullStackedSplineArea3DChartItem53, CreateSplineArea3DChartItem53, CreateStackedArea3DChartItem53, CreateStackedSplineArea3DChartItem53, CreateStepArea3DChartItem53})
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup63, GalleryItemGroup64})
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 4
        CType(Me.GalleryDropDown20.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown20.Manager = Nothing
        Me.GalleryDropDown20.Name = "GalleryDropDown20"
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 4
        GalleryItemGroup65.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePointChartItem53, CreateBubbleChartItem53})
        GalleryItemGroup66.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateFunnelChartItem53, CreateFunnel3DChartItem53})
        GalleryItemGroup67.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateStockChartItem53, CreateCandleStickChartItem53})
        GalleryItemGroup68.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRadarPointChartItem53, CreateRadarLineChartItem79, CreateRadarAreaChartItem53})
        GalleryItemGroup69.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreatePolarPointChartItem53, CreatePolarLineChartItem53, CreatePolarAreaChartItem53})
        GalleryItemGroup70.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateRangeBarChartItem53, CreateSideBySideRangeBarChartItem53, CreateRangeAreaChartItem53, CreateRangeArea3DChartItem53})
        GalleryItemGroup71.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {CreateGanttChartItem53, CreateSideBySideGanttChartItem53})
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup65, GalleryItemGroup66, GalleryItemGroup67, GalleryItemGroup68, GalleryItemGroup69, GalleryItemGroup70, GalleryItemGroup71})
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(32, 32)
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 7
        CType(Me.GalleryDropDown21.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown21.Manager = Nothing
        Me.GalleryDropDown21.Name = "GalleryDropDown21"
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).AllowFilter = False
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Hovered.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Hovered.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Hovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Normal.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Normal.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Pressed.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Pressed.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemCaptionAppearance.Pressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Hovered.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Hovered.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Hovered.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Normal.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Normal.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Normal.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Pressed.Options.UseFont = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Pressed.Options.UseTextOptions = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).Appearance.ItemDescriptionAppearance.Pressed.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ColumnCount = 1
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ImageSize = New System.Drawing.Size(160, 10)
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ItemImageLayout = DevExpress.Utils.Drawing.ImageLayoutMode.Stretch
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ItemImageLocation = DevExpress.Utils.Locations.Top
        SkinPaddingEdges107.Bottom = -3
        SkinPaddingEdges107.Top = -3
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ItemImagePadding = SkinPaddingEdges107
        SkinPaddingEdges108.Bottom = -3
        SkinPaddingEdges108.Top = -3
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ItemTextPadding = SkinPaddingEdges108
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).RowCount = 10
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ShowGroupCaption = False
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.BaseGallery).ShowItemText = True
        CType(Me.GalleryDropDown22.Gallery, DevExpress.XtraBars.Ribbon.Gallery.StandaloneGallery).ShowScrollBar = DevExpress.XtraBars.Ribbon.Gallery.ShowScrollBar.Hide
        Me.GalleryDropDown22.Manager = Nothing
        Me.GalleryDropDown22.Name = "GalleryDropDown22"
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.Dashboard
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.Dashboard})
        Me.NavBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.Smilesx, Me.Semaforox, Me.Grafico, Me.Combo, Me.dropdown, Me.button, Me.bi, Me.imagem, Me.lookup, Me.calendar})
        Me.NavBarControl1.Location = New System.Drawing.Point(4, 20)
        Me.NavBarControl1.LookAndFeel.SkinName = "Money Twins"
        Me.NavBarControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.OptionsNavPane.ExpandedWidth = 131
        Me.NavBarControl1.Size = New System.Drawing.Size(131, 483)
        Me.NavBarControl1.TabIndex = 56
        Me.NavBarControl1.Text = "NavBarControl1"
        '
        'Dashboard
        '
        Me.Dashboard.Caption = "Dashboard"
        Me.Dashboard.Expanded = True
        Me.Dashboard.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.Grafico), New DevExpress.XtraNavBar.NavBarItemLink(Me.bi)})
        Me.Dashboard.Name = "Dashboard"
        '
        'Grafico
        '
        Me.Grafico.Caption = "Gráfico"
        Me.Grafico.ImageOptions.SmallImage = My.Resources.Resources._3dstackedarea_16x16
        Me.Grafico.Name = "Grafico"
        Me.Grafico.Visible = False
        '
        'bi
        '
        Me.bi.Caption = "BI"
        Me.bi.ImageOptions.SmallImage = CType(resources.GetObject("bi.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.bi.Name = "bi"
        '
        'Smilesx
        '
        Me.Smilesx.Caption = "Smiles"
        Me.Smilesx.Name = "Smilesx"
        '
        'Semaforox
        '
        Me.Semaforox.Caption = "Semaforo"
        Me.Semaforox.Name = "Semaforox"
        '
        'Combo
        '
        Me.Combo.Caption = "ComboBox"
        Me.Combo.ImageOptions.SmallImage = CType(resources.GetObject("Combo.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.Combo.Name = "Combo"
        Me.Combo.Visible = False
        '
        'dropdown
        '
        Me.dropdown.Caption = "Listbox"
        Me.dropdown.ImageOptions.SmallImage = CType(resources.GetObject("dropdown.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.dropdown.Name = "dropdown"
        Me.dropdown.Visible = False
        '
        'button
        '
        Me.button.Caption = "Botão"
        Me.button.ImageOptions.SmallImage = CType(resources.GetObject("button.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.button.Name = "button"
        Me.button.Visible = False
        '
        'imagem
        '
        Me.imagem.Caption = "Imagem"
        Me.imagem.ImageOptions.SmallImage = CType(resources.GetObject("imagem.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.imagem.Name = "imagem"
        Me.imagem.Visible = False
        '
        'lookup
        '
        Me.lookup.Caption = "Lookup"
        Me.lookup.ImageOptions.SmallImage = CType(resources.GetObject("lookup.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.lookup.Name = "lookup"
        Me.lookup.Visible = False
        '
        'calendar
        '
        Me.calendar.Caption = "Calendário"
        Me.calendar.ImageOptions.SmallImage = CType(resources.GetObject("calendar.ImageOptions.SmallImage"), System.Drawing.Image)
        Me.calendar.Name = "calendar"
        Me.calendar.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Text = "QuaviNo"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarNoTopToolStripMenuItem, Me.MostrarAAplicaçãoToolStripMenuItem, Me.EsconderAAplicaçãoToolStripMenuItem, Me.MostrarOsGadgetsToolStripMenuItem, Me.EsconderOsGadgetsToolStripMenuItem, Me.FecharAAplicaçãoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 136)
        '
        'MostrarNoTopToolStripMenuItem
        '
        Me.MostrarNoTopToolStripMenuItem.Name = "MostrarNoTopToolStripMenuItem"
        Me.MostrarNoTopToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MostrarNoTopToolStripMenuItem.Text = "Mostrar gadgets no topo"
        '
        'MostrarAAplicaçãoToolStripMenuItem
        '
        Me.MostrarAAplicaçãoToolStripMenuItem.Name = "MostrarAAplicaçãoToolStripMenuItem"
        Me.MostrarAAplicaçãoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MostrarAAplicaçãoToolStripMenuItem.Text = "Mostrar a aplicação"
        Me.MostrarAAplicaçãoToolStripMenuItem.Visible = False
        '
        'EsconderAAplicaçãoToolStripMenuItem
        '
        Me.EsconderAAplicaçãoToolStripMenuItem.Name = "EsconderAAplicaçãoToolStripMenuItem"
        Me.EsconderAAplicaçãoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EsconderAAplicaçãoToolStripMenuItem.Text = "Esconder a aplicação"
        '
        'MostrarOsGadgetsToolStripMenuItem
        '
        Me.MostrarOsGadgetsToolStripMenuItem.Name = "MostrarOsGadgetsToolStripMenuItem"
        Me.MostrarOsGadgetsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MostrarOsGadgetsToolStripMenuItem.Text = "Mostrar os gadgets"
        '
        'EsconderOsGadgetsToolStripMenuItem
        '
        Me.EsconderOsGadgetsToolStripMenuItem.Name = "EsconderOsGadgetsToolStripMenuItem"
        Me.EsconderOsGadgetsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EsconderOsGadgetsToolStripMenuItem.Text = "Esconder os gadgets"
        Me.EsconderOsGadgetsToolStripMenuItem.Visible = False
        '
        'FecharAAplicaçãoToolStripMenuItem
        '
        Me.FecharAAplicaçãoToolStripMenuItem.Name = "FecharAAplicaçãoToolStripMenuItem"
        Me.FecharAAplicaçãoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.FecharAAplicaçãoToolStripMenuItem.Text = "Fechar a aplicação"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarToolStripMenuItem, Me.SeletorDeEstilosToolStripMenuItem, Me.AlternarPainéisToolStripMenuItem1, Me.QueryBuilderToolStripMenuItem1, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.CopiarComponenteToolStripMenuItem, Me.DrillInternoToolStripMenuItem, Me.DrilldownComBIToolStripMenuItem, Me.ExcluirToolStripMenuItem2, Me.SelecionarCorToolStripMenuItem, Me.ExcluirCorToolStripMenuItem, Me.VerNoBIToolStripMenuItem, Me.EditarTítuloDaCélulaToolStripMenuItem, Me.ExcluirTileToolStripMenuItem, Me.DrillComToolStripMenuItem, Me.ExecutaProgramaToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(195, 378)
        Me.ContextMenuStrip2.Text = "Zoom"
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EditarToolStripMenuItem.Text = "Editar"
        '
        'SeletorDeEstilosToolStripMenuItem
        '
        Me.SeletorDeEstilosToolStripMenuItem.Name = "SeletorDeEstilosToolStripMenuItem"
        Me.SeletorDeEstilosToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SeletorDeEstilosToolStripMenuItem.Text = "Seletor de Estilos"
        '
        'AlternarPainéisToolStripMenuItem1
        '
        Me.AlternarPainéisToolStripMenuItem1.Name = "AlternarPainéisToolStripMenuItem1"
        Me.AlternarPainéisToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.AlternarPainéisToolStripMenuItem1.Text = "Alternar painéis"
        '
        'QueryBuilderToolStripMenuItem1
        '
        Me.QueryBuilderToolStripMenuItem1.Name = "QueryBuilderToolStripMenuItem1"
        Me.QueryBuilderToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.QueryBuilderToolStripMenuItem1.Text = "Facilitador de Querys"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem1.Text = "Zoom"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem2.Text = "Mostrar no gráfico"
        '
        'CopiarComponenteToolStripMenuItem
        '
        Me.CopiarComponenteToolStripMenuItem.Name = "CopiarComponenteToolStripMenuItem"
        Me.CopiarComponenteToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.CopiarComponenteToolStripMenuItem.Text = "Copiar componente"
        '
        'DrillInternoToolStripMenuItem
        '
        Me.DrillInternoToolStripMenuItem.Name = "DrillInternoToolStripMenuItem"
        Me.DrillInternoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DrillInternoToolStripMenuItem.Text = "Drilldown com grid"
        '
        'DrilldownComBIToolStripMenuItem
        '
        Me.DrilldownComBIToolStripMenuItem.Name = "DrilldownComBIToolStripMenuItem"
        Me.DrilldownComBIToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DrilldownComBIToolStripMenuItem.Text = "Drilldown com BI"
        '
        'ExcluirToolStripMenuItem2
        '
        Me.ExcluirToolStripMenuItem2.Name = "ExcluirToolStripMenuItem2"
        Me.ExcluirToolStripMenuItem2.Size = New System.Drawing.Size(194, 22)
        Me.ExcluirToolStripMenuItem2.Text = "Excluir"
        '
        'SelecionarCorToolStripMenuItem
        '
        Me.SelecionarCorToolStripMenuItem.Name = "SelecionarCorToolStripMenuItem"
        Me.SelecionarCorToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SelecionarCorToolStripMenuItem.Text = "Selecionar cor"
        '
        'ExcluirCorToolStripMenuItem
        '
        Me.ExcluirCorToolStripMenuItem.Name = "ExcluirCorToolStripMenuItem"
        Me.ExcluirCorToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExcluirCorToolStripMenuItem.Text = "Excluir cor"
        '
        'VerNoBIToolStripMenuItem
        '
        Me.VerNoBIToolStripMenuItem.Name = "VerNoBIToolStripMenuItem"
        Me.VerNoBIToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VerNoBIToolStripMenuItem.Text = "Ver no BI"
        Me.VerNoBIToolStripMenuItem.Visible = False
        '
        'EditarTítuloDaCélulaToolStripMenuItem
        '
        Me.EditarTítuloDaCélulaToolStripMenuItem.Name = "EditarTítuloDaCélulaToolStripMenuItem"
        Me.EditarTítuloDaCélulaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EditarTítuloDaCélulaToolStripMenuItem.Text = "Editar título da célula..."
        '
        'ExcluirTileToolStripMenuItem
        '
        Me.ExcluirTileToolStripMenuItem.Name = "ExcluirTileToolStripMenuItem"
        Me.ExcluirTileToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExcluirTileToolStripMenuItem.Text = "Excluir Tile..."
        '
        'DrillComToolStripMenuItem
        '
        Me.DrillComToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox2, Me.ToolStripMenuItem30})
        Me.DrillComToolStripMenuItem.Name = "DrillComToolStripMenuItem"
        Me.DrillComToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DrillComToolStripMenuItem.Text = "Drill com..."
        Me.DrillComToolStripMenuItem.Visible = False
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem30.Text = "ToolStripMenuItem30"
        '
        'ExecutaProgramaToolStripMenuItem
        '
        Me.ExecutaProgramaToolStripMenuItem.Name = "ExecutaProgramaToolStripMenuItem"
        Me.ExecutaProgramaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExecutaProgramaToolStripMenuItem.Text = "Executa programa"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarToolStripMenuItem1, Me.ToolStripMenuItem3, Me.PreviewImpressãoToolStripMenuItem, Me.DrillInternoToolStripMenuItem1, Me.Retornar, Me.ExcluirToolStripMenuItem5, Me.EditarTítuloDaCélulaToolStripMenuItem7, Me.ExcluirTileToolStripMenuItem7, Me.DuplicarGridToolStripMenuItem1, Me.CopiarParaÁreaDeTransferênciaToolStripMenuItem, Me.DesmarcarTodosCheckboxToolStripMenuItem, Me.MarcarTodosCheckboxToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(248, 268)
        Me.ContextMenuStrip3.Text = "Zoom"
        '
        'EditarToolStripMenuItem1
        '
        Me.EditarToolStripMenuItem1.Name = "EditarToolStripMenuItem1"
        Me.EditarToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.EditarToolStripMenuItem1.Text = "Editar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem3.Text = "Exportar para Excel"
        '
        'PreviewImpressãoToolStripMenuItem
        '
        Me.PreviewImpressãoToolStripMenuItem.Name = "PreviewImpressãoToolStripMenuItem"
        Me.PreviewImpressãoToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.PreviewImpressãoToolStripMenuItem.Text = "Preview Impressão"
        '
        'DrillInternoToolStripMenuItem1
        '
        Me.DrillInternoToolStripMenuItem1.Name = "DrillInternoToolStripMenuItem1"
        Me.DrillInternoToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.DrillInternoToolStripMenuItem1.Text = "Drill Interno"
        Me.DrillInternoToolStripMenuItem1.Visible = False
        '
        'Retornar
        '
        Me.Retornar.Name = "Retornar"
        Me.Retornar.Size = New System.Drawing.Size(247, 22)
        Me.Retornar.Text = "Retornar"
        Me.Retornar.Visible = False
        '
        'ExcluirToolStripMenuItem5
        '
        Me.ExcluirToolStripMenuItem5.Name = "ExcluirToolStripMenuItem5"
        Me.ExcluirToolStripMenuItem5.Size = New System.Drawing.Size(247, 22)
        Me.ExcluirToolStripMenuItem5.Text = "Excluir"
        '
        'EditarTítuloDaCélulaToolStripMenuItem7
        '
        Me.EditarTítuloDaCélulaToolStripMenuItem7.Name = "EditarTítuloDaCélulaToolStripMenuItem7"
        Me.EditarTítuloDaCélulaToolStripMenuItem7.Size = New System.Drawing.Size(247, 22)
        Me.EditarTítuloDaCélulaToolStripMenuItem7.Text = "Editar título da célula"
        '
        'ExcluirTileToolStripMenuItem7
        '
        Me.ExcluirTileToolStripMenuItem7.Name = "ExcluirTileToolStripMenuItem7"
        Me.ExcluirTileToolStripMenuItem7.Size = New System.Drawing.Size(247, 22)
        Me.ExcluirTileToolStripMenuItem7.Text = "Excluir Tile..."
        '
        'DuplicarGridToolStripMenuItem1
        '
        Me.DuplicarGridToolStripMenuItem1.Name = "DuplicarGridToolStripMenuItem1"
        Me.DuplicarGridToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.DuplicarGridToolStripMenuItem1.Text = "Duplicar Grid"
        '
        'CopiarParaÁreaDeTransferênciaToolStripMenuItem
        '
        Me.CopiarParaÁreaDeTransferênciaToolStripMenuItem.Name = "CopiarParaÁreaDeTransferênciaToolStripMenuItem"
        Me.CopiarParaÁreaDeTransferênciaToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.CopiarParaÁreaDeTransferênciaToolStripMenuItem.Text = "Copiar para área de transferência"
        '
        'DesmarcarTodosCheckboxToolStripMenuItem
        '
        Me.DesmarcarTodosCheckboxToolStripMenuItem.Name = "DesmarcarTodosCheckboxToolStripMenuItem"
        Me.DesmarcarTodosCheckboxToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.DesmarcarTodosCheckboxToolStripMenuItem.Text = "Desmarcar todos checkbox"
        '
        'MarcarTodosCheckboxToolStripMenuItem
        '
        Me.MarcarTodosCheckboxToolStripMenuItem.Name = "MarcarTodosCheckboxToolStripMenuItem"
        Me.MarcarTodosCheckboxToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.MarcarTodosCheckboxToolStripMenuItem.Text = "Marcar todos checkbox"
        '
        'DuplicarGridToolStripMenuItem
        '
        Me.DuplicarGridToolStripMenuItem.Name = "DuplicarGridToolStripMenuItem"
        Me.DuplicarGridToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DuplicarGridToolStripMenuItem.Text = "Duplicar Grid"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.CopiarToolStripMenuItem1, Me.ExcluirToolStripMenuItem1, Me.AlterarCorDeFundoToolStripMenuItem, Me.AlterarCorDasLetrasToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(182, 114)
        Me.ContextMenuStrip4.Text = "Zoom"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem4.Text = "Editar"
        '
        'CopiarToolStripMenuItem1
        '
        Me.CopiarToolStripMenuItem1.Name = "CopiarToolStripMenuItem1"
        Me.CopiarToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.CopiarToolStripMenuItem1.Text = "Copiar"
        '
        'ExcluirToolStripMenuItem1
        '
        Me.ExcluirToolStripMenuItem1.Name = "ExcluirToolStripMenuItem1"
        Me.ExcluirToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.ExcluirToolStripMenuItem1.Text = "Excluir"
        '
        'AlterarCorDeFundoToolStripMenuItem
        '
        Me.AlterarCorDeFundoToolStripMenuItem.Name = "AlterarCorDeFundoToolStripMenuItem"
        Me.AlterarCorDeFundoToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AlterarCorDeFundoToolStripMenuItem.Text = "Alterar cor de fundo"
        '
        'AlterarCorDasLetrasToolStripMenuItem
        '
        Me.AlterarCorDasLetrasToolStripMenuItem.Name = "AlterarCorDasLetrasToolStripMenuItem"
        Me.AlterarCorDasLetrasToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AlterarCorDasLetrasToolStripMenuItem.Text = "Alterar cor das letras"
        '
        'ContextMenuStrip22
        '
        Me.ContextMenuStrip22.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        Me.ContextMenuStrip22.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip22.Size = New System.Drawing.Size(173, 70)
        Me.ContextMenuStrip22.Text = "Zoom"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem5.Text = "Editar"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem6.Text = "Zoom"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(172, 22)
        Me.ToolStripMenuItem7.Text = "Mostrar no gráfico"
        Me.ToolStripMenuItem7.Visible = False
        '
        'ContextMenuStrip4p
        '
        Me.ContextMenuStrip4p.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.DesignerToolStripMenuItem, Me.SalvarToolStripMenuItem, Me.CopiarDaMemóriaToolStripMenuItem, Me.MostrarCélulasComLinkemAmareloToolStripMenuItem, Me.EditarCelulaComQUeryToolStripMenuItem, Me.LimparCelulaToolStripMenuItem, Me.InserirLinhaToolStripMenuItem, Me.LocalizarPastaPlanilhaToolStripMenuItem, Me.AbrirPlanilhaNaOrigemToolStripMenuItem})
        Me.ContextMenuStrip4p.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip4p.Size = New System.Drawing.Size(263, 224)
        Me.ContextMenuStrip4p.Text = "Zoom"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(262, 22)
        Me.ToolStripMenuItem8.Text = "Editar"
        '
        'DesignerToolStripMenuItem
        '
        Me.DesignerToolStripMenuItem.Name = "DesignerToolStripMenuItem"
        Me.DesignerToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.DesignerToolStripMenuItem.Text = "Designer"
        '
        'SalvarToolStripMenuItem
        '
        Me.SalvarToolStripMenuItem.Name = "SalvarToolStripMenuItem"
        Me.SalvarToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.SalvarToolStripMenuItem.Text = "Salvar"
        '
        'CopiarDaMemóriaToolStripMenuItem
        '
        Me.CopiarDaMemóriaToolStripMenuItem.Name = "CopiarDaMemóriaToolStripMenuItem"
        Me.CopiarDaMemóriaToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.CopiarDaMemóriaToolStripMenuItem.Text = "Copiar da memória"
        Me.CopiarDaMemóriaToolStripMenuItem.Visible = False
        '
        'MostrarCélulasComLinkemAmareloToolStripMenuItem
        '
        Me.MostrarCélulasComLinkemAmareloToolStripMenuItem.Name = "MostrarCélulasComLinkemAmareloToolStripMenuItem"
        Me.MostrarCélulasComLinkemAmareloToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.MostrarCélulasComLinkemAmareloToolStripMenuItem.Text = "Mostrar células com Query (tooltip)"
        '
        'EditarCelulaComQUeryToolStripMenuItem
        '
        Me.EditarCelulaComQUeryToolStripMenuItem.Name = "EditarCelulaComQUeryToolStripMenuItem"
        Me.EditarCelulaComQUeryToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.EditarCelulaComQUeryToolStripMenuItem.Text = "Editar celula com Query"
        '
        'LimparCelulaToolStripMenuItem
        '
        Me.LimparCelulaToolStripMenuItem.Name = "LimparCelulaToolStripMenuItem"
        Me.LimparCelulaToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.LimparCelulaToolStripMenuItem.Text = "Limpar celula"
        '
        'InserirLinhaToolStripMenuItem
        '
        Me.InserirLinhaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParaBaixoToolStripMenuItem, Me.ParaCimaToolStripMenuItem})
        Me.InserirLinhaToolStripMenuItem.Name = "InserirLinhaToolStripMenuItem"
        Me.InserirLinhaToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.InserirLinhaToolStripMenuItem.Text = "Deslocar vinculo banco de dados"
        '
        'ParaBaixoToolStripMenuItem
        '
        Me.ParaBaixoToolStripMenuItem.Name = "ParaBaixoToolStripMenuItem"
        Me.ParaBaixoToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ParaBaixoToolStripMenuItem.Text = "Para baixo"
        '
        'ParaCimaToolStripMenuItem
        '
        Me.ParaCimaToolStripMenuItem.Name = "ParaCimaToolStripMenuItem"
        Me.ParaCimaToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ParaCimaToolStripMenuItem.Text = "Para cima"
        '
        'LocalizarPastaPlanilhaToolStripMenuItem
        '
        Me.LocalizarPastaPlanilhaToolStripMenuItem.Name = "LocalizarPastaPlanilhaToolStripMenuItem"
        Me.LocalizarPastaPlanilhaToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.LocalizarPastaPlanilhaToolStripMenuItem.Text = "Localizar pasta planilha"
        '
        'AbrirPlanilhaNaOrigemToolStripMenuItem
        '
        Me.AbrirPlanilhaNaOrigemToolStripMenuItem.Name = "AbrirPlanilhaNaOrigemToolStripMenuItem"
        Me.AbrirPlanilhaNaOrigemToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.AbrirPlanilhaNaOrigemToolStripMenuItem.Text = "Abrir planilha na origem"
        '
        'ContextMenuStrip2p
        '
        Me.ContextMenuStrip2p.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarSemRecarregarDadosDepoisToolStripMenuItem, Me.EstiloManagerToolStripMenuItem, Me.QueryBuilderToolStripMenuItem, Me.ToolStripMenuItem10, Me.vmapa, Me.ToolStripMenuItem11, Me.CopiarDaMemóriaToolStripMenuItem1, Me.CopiarToolStripMenuItem, Me.ExcluirToolStripMenuItem, Me.EditarTítuloDaCélulaToolStripMenuItem2, Me.ExcluirTileToolStripMenuItem2, Me.DrilldownNoGridToolStripMenuItem, Me.DrilldownNoBIToolStripMenuItem, Me.AtivarTemplateToolStripMenuItem1, Me.ExecutarProgramaToolStripMenuItem})
        Me.ContextMenuStrip2p.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2p.Size = New System.Drawing.Size(195, 334)
        Me.ContextMenuStrip2p.Text = "Zoom"
        '
        'EditarSemRecarregarDadosDepoisToolStripMenuItem
        '
        Me.EditarSemRecarregarDadosDepoisToolStripMenuItem.Name = "EditarSemRecarregarDadosDepoisToolStripMenuItem"
        Me.EditarSemRecarregarDadosDepoisToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EditarSemRecarregarDadosDepoisToolStripMenuItem.Text = "Editar"
        '
        'EstiloManagerToolStripMenuItem
        '
        Me.EstiloManagerToolStripMenuItem.Name = "EstiloManagerToolStripMenuItem"
        Me.EstiloManagerToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EstiloManagerToolStripMenuItem.Text = "Seletor de Estilos"
        '
        'QueryBuilderToolStripMenuItem
        '
        Me.QueryBuilderToolStripMenuItem.Name = "QueryBuilderToolStripMenuItem"
        Me.QueryBuilderToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.QueryBuilderToolStripMenuItem.Text = "Facilitador de Querys"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem10.Text = "Zoom"
        '
        'vmapa
        '
        Me.vmapa.Name = "vmapa"
        Me.vmapa.Size = New System.Drawing.Size(194, 22)
        Me.vmapa.Text = "Ver no Mapa"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(194, 22)
        Me.ToolStripMenuItem11.Text = "Mostrar no gráfico"
        Me.ToolStripMenuItem11.Visible = False
        '
        'CopiarDaMemóriaToolStripMenuItem1
        '
        Me.CopiarDaMemóriaToolStripMenuItem1.Name = "CopiarDaMemóriaToolStripMenuItem1"
        Me.CopiarDaMemóriaToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.CopiarDaMemóriaToolStripMenuItem1.Text = "Copiar da memória"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'EditarTítuloDaCélulaToolStripMenuItem2
        '
        Me.EditarTítuloDaCélulaToolStripMenuItem2.Name = "EditarTítuloDaCélulaToolStripMenuItem2"
        Me.EditarTítuloDaCélulaToolStripMenuItem2.Size = New System.Drawing.Size(194, 22)
        Me.EditarTítuloDaCélulaToolStripMenuItem2.Text = "Editar título da célula..."
        '
        'ExcluirTileToolStripMenuItem2
        '
        Me.ExcluirTileToolStripMenuItem2.Name = "ExcluirTileToolStripMenuItem2"
        Me.ExcluirTileToolStripMenuItem2.Size = New System.Drawing.Size(194, 22)
        Me.ExcluirTileToolStripMenuItem2.Text = "Excluir Tile..."
        '
        'DrilldownNoGridToolStripMenuItem
        '
        Me.DrilldownNoGridToolStripMenuItem.Name = "DrilldownNoGridToolStripMenuItem"
        Me.DrilldownNoGridToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DrilldownNoGridToolStripMenuItem.Text = "Drilldown no Grid"
        '
        'DrilldownNoBIToolStripMenuItem
        '
        Me.DrilldownNoBIToolStripMenuItem.Name = "DrilldownNoBIToolStripMenuItem"
        Me.DrilldownNoBIToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DrilldownNoBIToolStripMenuItem.Text = "Drilldown no BI"
        '
        'AtivarTemplateToolStripMenuItem1
        '
        Me.AtivarTemplateToolStripMenuItem1.Name = "AtivarTemplateToolStripMenuItem1"
        Me.AtivarTemplateToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.AtivarTemplateToolStripMenuItem1.Text = "Ativar Template"
        '
        'ExecutarProgramaToolStripMenuItem
        '
        Me.ExecutarProgramaToolStripMenuItem.Name = "ExecutarProgramaToolStripMenuItem"
        Me.ExecutarProgramaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExecutarProgramaToolStripMenuItem.Text = "Executar programa"
        '
        'ContextMenuStrip4bi
        '
        Me.ContextMenuStrip4bi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.CenárioToolStripMenuItem, Me.RankingToolStripMenuItem, Me.AnáliseDeTendênciaToolStripMenuItem, Me.CriarVariávelToolStripMenuItem, Me.ExportarToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.PercentualToolStripMenuItem, Me.CompactaçãoToolStripMenuItem, Me.MostrarFiltrosAplicadosToolStripMenuItem, Me.LimparTodosFiltrosAplicadosToolStripMenuItem, Me.atualizadoem, Me.FormataçãoCondicionalToolStripMenuItem, Me.ExcluirToolStripMenuItem8, Me.VerNoGráficoToolStripMenuItem, Me.EditarEmTabelaToolStripMenuItem, Me.LocalizarCampoToolStripMenuItem})
        Me.ContextMenuStrip4bi.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip4bi.Size = New System.Drawing.Size(231, 378)
        Me.ContextMenuStrip4bi.Text = "Zoom"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem12.Text = "Editar"
        '
        'CenárioToolStripMenuItem
        '
        Me.CenárioToolStripMenuItem.Name = "CenárioToolStripMenuItem"
        Me.CenárioToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CenárioToolStripMenuItem.Text = "Cenário"
        '
        'RankingToolStripMenuItem
        '
        Me.RankingToolStripMenuItem.Name = "RankingToolStripMenuItem"
        Me.RankingToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RankingToolStripMenuItem.Text = "Ranking"
        '
        'AnáliseDeTendênciaToolStripMenuItem
        '
        Me.AnáliseDeTendênciaToolStripMenuItem.Name = "AnáliseDeTendênciaToolStripMenuItem"
        Me.AnáliseDeTendênciaToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AnáliseDeTendênciaToolStripMenuItem.Text = "Análise de Tendência"
        '
        'CriarVariávelToolStripMenuItem
        '
        Me.CriarVariávelToolStripMenuItem.Name = "CriarVariávelToolStripMenuItem"
        Me.CriarVariávelToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CriarVariávelToolStripMenuItem.Text = "Criar variável"
        Me.CriarVariávelToolStripMenuItem.Visible = False
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcelToolStripMenuItem, Me.Excel972003ToolStripMenuItem, Me.TXTColunadoToolStripMenuItem, Me.WordToolStripMenuItem, Me.HtmlToolStripMenuItem1, Me.TXTToolStripMenuItem, Me.CSVToolStripMenuItem, Me.PDFToolStripMenuItem})
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar"
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ExcelToolStripMenuItem.Text = "Excel 2007-2010"
        '
        'Excel972003ToolStripMenuItem
        '
        Me.Excel972003ToolStripMenuItem.Name = "Excel972003ToolStripMenuItem"
        Me.Excel972003ToolStripMenuItem.Size = New System.Drawing.Size(157, 22)

    End Sub
End Class
