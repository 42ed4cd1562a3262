Partial Class EditDash
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItem14 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem15 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem16 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem17 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem18 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem19 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem20 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem21 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem22 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem23 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem24 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem25 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItem26 As DevExpress.XtraBars.Ribbon.GalleryItem = New DevExpress.XtraBars.Ribbon.GalleryItem()
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup3 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup4 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup5 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup6 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup7 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup8 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup9 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem1 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem2 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem3 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup10 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem4 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem5 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem6 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem7 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem8 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem9 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup11 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem10 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem11 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem12 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem13 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem14 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem15 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem16 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup12 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem17 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem18 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup13 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem19 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup14 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ChartSeriesTypeGalleryItem20 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem21 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim ChartSeriesTypeGalleryItem22 As DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem = New DevExpress.DashboardWin.Bars.ChartSeriesTypeGalleryItem()
        Dim GalleryItemGroup15 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup16 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim GalleryItemGroup17 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditDash))
        Me.DashboardDesigner1 = New DevExpress.DashboardWin.DashboardDesigner()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.DashboardBackstageViewControl1 = New DevExpress.DashboardWin.Bars.DashboardBackstageViewControl()
        Me.DashboardBarAndDockingController1 = New DevExpress.DashboardWin.Native.DashboardBarAndDockingController(Me.components)
        Me.BackstageViewClientControl1 = New DevExpress.XtraBars.Ribbon.BackstageViewClientControl()
        Me.RecentDashboardsControl1 = New DevExpress.DashboardWin.Bars.RecentDashboardsControl()
        Me.DashboardBackstageRecentTab1 = New DevExpress.DashboardWin.Bars.DashboardBackstageRecentTab()
        Me.DashboardBackstageNewButton1 = New DevExpress.DashboardWin.Bars.DashboardBackstageNewButton()
        Me.DashboardBackstageOpenButton1 = New DevExpress.DashboardWin.Bars.DashboardBackstageOpenButton()
        Me.DashboardBackstageSaveButton1 = New DevExpress.DashboardWin.Bars.DashboardBackstageSaveButton()
        Me.DashboardBackstageSaveAsButton1 = New DevExpress.DashboardWin.Bars.DashboardBackstageSaveAsButton()
        Me.FileNewBarItem1 = New DevExpress.DashboardWin.Bars.FileNewBarItem()
        Me.FileOpenBarItem1 = New DevExpress.DashboardWin.Bars.FileOpenBarItem()
        Me.FileSaveAsBarItem1 = New DevExpress.DashboardWin.Bars.FileSaveAsBarItem()
        Me.UndoBarItem1 = New DevExpress.DashboardWin.Bars.UndoBarItem()
        Me.RedoBarItem1 = New DevExpress.DashboardWin.Bars.RedoBarItem()
        Me.NewDataSourceBarItem1 = New DevExpress.DashboardWin.Bars.NewDataSourceBarItem()
        Me.EditDataSourceBarItem1 = New DevExpress.DashboardWin.Bars.EditDataSourceBarItem()
        Me.RenameDataSourceBarItem1 = New DevExpress.DashboardWin.Bars.RenameDataSourceBarItem()
        Me.DeleteDataSourceBarItem1 = New DevExpress.DashboardWin.Bars.DeleteDataSourceBarItem()
        Me.ServerModeBarItem1 = New DevExpress.DashboardWin.Bars.ServerModeBarItem()
        Me.AddCalculatedFieldBarItem1 = New DevExpress.DashboardWin.Bars.AddCalculatedFieldBarItem()
        Me.DashboardParametersBarItem1 = New DevExpress.DashboardWin.Bars.DashboardParametersBarItem()
        Me.EditDataSourceFilterBarItem1 = New DevExpress.DashboardWin.Bars.EditDataSourceFilterBarItem()
        Me.ClearDataSourceFilterBarItem1 = New DevExpress.DashboardWin.Bars.ClearDataSourceFilterBarItem()
        Me.InsertPivotBarItem1 = New DevExpress.DashboardWin.Bars.InsertPivotBarItem()
        Me.InsertGridBarItem1 = New DevExpress.DashboardWin.Bars.InsertGridBarItem()
        Me.InsertChartBarItem1 = New DevExpress.DashboardWin.Bars.InsertChartBarItem()
        Me.InsertPiesBarItem1 = New DevExpress.DashboardWin.Bars.InsertPiesBarItem()
        Me.InsertGaugesBarItem1 = New DevExpress.DashboardWin.Bars.InsertGaugesBarItem()
        Me.InsertCardsBarItem1 = New DevExpress.DashboardWin.Bars.InsertCardsBarItem()
        Me.InsertChoroplethMapBarItem1 = New DevExpress.DashboardWin.Bars.InsertChoroplethMapBarItem()
        Me.InsertGeoPointMapBarSubItem1 = New DevExpress.DashboardWin.Bars.InsertGeoPointMapBarSubItem()
        Me.InsertGeoPointMapBarItem1 = New DevExpress.DashboardWin.Bars.InsertGeoPointMapBarItem()
        Me.InsertBubbleMapBarItem1 = New DevExpress.DashboardWin.Bars.InsertBubbleMapBarItem()
        Me.InsertPieMapBarItem1 = New DevExpress.DashboardWin.Bars.InsertPieMapBarItem()
        Me.InsertRangeFilterBarItem1 = New DevExpress.DashboardWin.Bars.InsertRangeFilterBarItem()
        Me.InsertFilterElementSubItem1 = New DevExpress.DashboardWin.Bars.InsertFilterElementSubItem()
        Me.InsertComboBoxBarItem1 = New DevExpress.DashboardWin.Bars.InsertComboBoxBarItem()
        Me.InsertListBoxBarItem1 = New DevExpress.DashboardWin.Bars.InsertListBoxBarItem()
        Me.InsertTreeViewBarItem1 = New DevExpress.DashboardWin.Bars.InsertTreeViewBarItem()
        Me.InsertImageBarItem1 = New DevExpress.DashboardWin.Bars.InsertImageBarItem()
        Me.InsertTextBoxBarItem1 = New DevExpress.DashboardWin.Bars.InsertTextBoxBarItem()
        Me.InsertGroupBarItem1 = New DevExpress.DashboardWin.Bars.InsertGroupBarItem()
        Me.DuplicateItemBarItem1 = New DevExpress.DashboardWin.Bars.DuplicateItemBarItem()
        Me.DeleteItemBarItem1 = New DevExpress.DashboardWin.Bars.DeleteItemBarItem()
        Me.ConvertDashboardItemTypeBarItem1 = New DevExpress.DashboardWin.Bars.ConvertDashboardItemTypeBarItem()
        Me.ConvertToPivotBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToPivotBarItem()
        Me.ConvertToGridBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToGridBarItem()
        Me.ConvertToChartBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToChartBarItem()
        Me.ConvertToPieBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToPieBarItem()
        Me.ConvertToGaugeBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToGaugeBarItem()
        Me.ConvertToCardBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToCardBarItem()
        Me.ConvertToChoroplethMapBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToChoroplethMapBarItem()
        Me.ConvertGeoPointMapBaseBarItem1 = New DevExpress.DashboardWin.Bars.ConvertGeoPointMapBaseBarItem()
        Me.ConvertToGeoPointMapBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToGeoPointMapBarItem()
        Me.ConvertToBubbleMapBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToBubbleMapBarItem()
        Me.ConvertToPieMapBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToPieMapBarItem()
        Me.ConvertToRangeFilterBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToRangeFilterBarItem()
        Me.ConvertToComboBoxBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToComboBoxBarItem()
        Me.ConvertToListBoxBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToListBoxBarItem()
        Me.ConvertToTreeViewBarItem1 = New DevExpress.DashboardWin.Bars.ConvertToTreeViewBarItem()
        Me.RemoveDataItemsBarItem1 = New DevExpress.DashboardWin.Bars.RemoveDataItemsBarItem()
        Me.TransposeItemBarItem1 = New DevExpress.DashboardWin.Bars.TransposeItemBarItem()
        Me.DeleteGroupBarItem1 = New DevExpress.DashboardWin.Bars.DeleteGroupBarItem()
        Me.DashboardTitleBarItem1 = New DevExpress.DashboardWin.Bars.DashboardTitleBarItem()
        Me.SetCurrencyCultureBarItem1 = New DevExpress.DashboardWin.Bars.SetCurrencyCultureBarItem()
        Me.DashboardColorSchemeBarItem1 = New DevExpress.DashboardWin.Bars.DashboardColorSchemeBarItem()
        Me.DashboardSkinsBarItem1 = New DevExpress.DashboardWin.Bars.DashboardSkinsBarItem()
        Me.EditFilterBarItem1 = New DevExpress.DashboardWin.Bars.EditFilterBarItem()
        Me.ClearFilterBarItem1 = New DevExpress.DashboardWin.Bars.ClearFilterBarItem()
        Me.MasterFilterBarItem1 = New DevExpress.DashboardWin.Bars.MasterFilterBarItem()
        Me.MultipleValuesMasterFilterBarItem1 = New DevExpress.DashboardWin.Bars.MultipleValuesMasterFilterBarItem()
        Me.DrillDownBarItem1 = New DevExpress.DashboardWin.Bars.DrillDownBarItem()
        Me.GroupMasterFilterBarItem1 = New DevExpress.DashboardWin.Bars.GroupMasterFilterBarItem()
        Me.GroupIgnoreMasterFilterBarItem1 = New DevExpress.DashboardWin.Bars.GroupIgnoreMasterFilterBarItem()
        Me.IgnoreMasterFiltersBarItem1 = New DevExpress.DashboardWin.Bars.IgnoreMasterFiltersBarItem()
        Me.CrossDataSourceFilteringBarItem1 = New DevExpress.DashboardWin.Bars.CrossDataSourceFilteringBarItem()
        Me.ChartTargetDimensionsArgumentsBarItem1 = New DevExpress.DashboardWin.Bars.ChartTargetDimensionsArgumentsBarItem()
        Me.ChartTargetDimensionsSeriesBarItem1 = New DevExpress.DashboardWin.Bars.ChartTargetDimensionsSeriesBarItem()
        Me.PieTargetDimensionsArgumentsBarItem1 = New DevExpress.DashboardWin.Bars.PieTargetDimensionsArgumentsBarItem()
        Me.PieTargetDimensionsSeriesBarItem1 = New DevExpress.DashboardWin.Bars.PieTargetDimensionsSeriesBarItem()
        Me.GeoPointMapClusterizationBarItem1 = New DevExpress.DashboardWin.Bars.GeoPointMapClusterizationBarItem()
        Me.ShowItemCaptionBarItem1 = New DevExpress.DashboardWin.Bars.ShowItemCaptionBarItem()
        Me.EditItemNamesBarItem1 = New DevExpress.DashboardWin.Bars.EditItemNamesBarItem()
        Me.ContentAutoArrangeBarItem1 = New DevExpress.DashboardWin.Bars.ContentAutoArrangeBarItem()
        Me.ContentArrangeInColumnsBarItem1 = New DevExpress.DashboardWin.Bars.ContentArrangeInColumnsBarItem()
        Me.ContentArrangeInRowsBarItem1 = New DevExpress.DashboardWin.Bars.ContentArrangeInRowsBarItem()
        Me.ContentArrangementCountBarItem1 = New DevExpress.DashboardWin.Bars.ContentArrangementCountBarItem()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.GridHorizontalLinesBarItem1 = New DevExpress.DashboardWin.Bars.GridHorizontalLinesBarItem()
        Me.GridVerticalLinesBarItem1 = New DevExpress.DashboardWin.Bars.GridVerticalLinesBarItem()
        Me.GridBandedRowsBarItem1 = New DevExpress.DashboardWin.Bars.GridBandedRowsBarItem()
        Me.GridMergeCellsBarItem1 = New DevExpress.DashboardWin.Bars.GridMergeCellsBarItem()
        Me.GridColumnHeadersBarItem1 = New DevExpress.DashboardWin.Bars.GridColumnHeadersBarItem()
        Me.GridWordWrapBarItem1 = New DevExpress.DashboardWin.Bars.GridWordWrapBarItem()
        Me.GridAutoFitToContentsColumnWidthModeBarItem1 = New DevExpress.DashboardWin.Bars.GridAutoFitToContentsColumnWidthModeBarItem()
        Me.GridAutoFitToGridColumnWidthModeBarItem1 = New DevExpress.DashboardWin.Bars.GridAutoFitToGridColumnWidthModeBarItem()
        Me.ManualGridColumnWidthModeBarItem1 = New DevExpress.DashboardWin.Bars.ManualGridColumnWidthModeBarItem()
        Me.ChartRotateBarItem1 = New DevExpress.DashboardWin.Bars.ChartRotateBarItem()
        Me.ChartXAxisSettingsBarItem1 = New DevExpress.DashboardWin.Bars.ChartXAxisSettingsBarItem()
        Me.ChartYAxisSettingsBarItem1 = New DevExpress.DashboardWin.Bars.ChartYAxisSettingsBarItem()
        Me.ChartShowLegendBarItem1 = New DevExpress.DashboardWin.Bars.ChartShowLegendBarItem()
        Me.GalleryChartLegendPositionItem1 = New DevExpress.DashboardWin.Bars.GalleryChartLegendPositionItem()
        Me.GalleryChartSeriesTypeItem1 = New DevExpress.DashboardWin.Bars.GalleryChartSeriesTypeItem()
        Me.PieLabelsDataLabelsBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsBarItem()
        Me.PieLabelsDataLabelsNoneBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsNoneBarItem()
        Me.PieLabelsDataLabelArgumentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelArgumentBarItem()
        Me.PieLabelsDataLabelsValueBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsValueBarItem()
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsArgumentAndValueBarItem()
        Me.PieLabelsDataLabelsPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsPercentBarItem()
        Me.PieLabelsDataLabelsValueAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsValueAndPercentBarItem()
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsArgumentAndPercentBarItem()
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsDataLabelsArgumentValueAndPercentBarItem()
        Me.PieTooltipsBarItem1 = New DevExpress.DashboardWin.Bars.PieTooltipsBarItem()
        Me.PieLabelsTooltipsNoneBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsNoneBarItem()
        Me.PieLabelsTooltipsArgumentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsArgumentBarItem()
        Me.PieLabelsTooltipsValueBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsValueBarItem()
        Me.PieLabelsTooltipsArgumentAndValueBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsArgumentAndValueBarItem()
        Me.PieLabelsTooltipsPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsPercentBarItem()
        Me.PieLabelsTooltipsValueAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsValueAndPercentBarItem()
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsArgumentAndPercentBarItem()
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1 = New DevExpress.DashboardWin.Bars.PieLabelsTooltipsArgumentValueAndPercentBarItem()
        Me.PieStylePieBarItem1 = New DevExpress.DashboardWin.Bars.PieStylePieBarItem()
        Me.PieStyleDonutBarItem1 = New DevExpress.DashboardWin.Bars.PieStyleDonutBarItem()
        Me.PieShowCaptionsBarItem1 = New DevExpress.DashboardWin.Bars.PieShowCaptionsBarItem()
        Me.GaugeStyleFullCircularBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleFullCircularBarItem()
        Me.GaugeStyleHalfCircularBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleHalfCircularBarItem()
        Me.GaugeStyleLeftQuarterCircularBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleLeftQuarterCircularBarItem()
        Me.GaugeStyleRightQuarterCircularBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleRightQuarterCircularBarItem()
        Me.GaugeStyleThreeForthCircularBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleThreeForthCircularBarItem()
        Me.GaugeStyleLinearHorizontalBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleLinearHorizontalBarItem()
        Me.GaugeStyleLinearVerticalBarItem1 = New DevExpress.DashboardWin.Bars.GaugeStyleLinearVerticalBarItem()
        Me.GaugeShowCaptionsBarItem1 = New DevExpress.DashboardWin.Bars.GaugeShowCaptionsBarItem()
        Me.ImageLoadBarItem1 = New DevExpress.DashboardWin.Bars.ImageLoadBarItem()
        Me.ImageImportBarItem1 = New DevExpress.DashboardWin.Bars.ImageImportBarItem()
        Me.ImageSizeModeClipBarItem1 = New DevExpress.DashboardWin.Bars.ImageSizeModeClipBarItem()
        Me.ImageSizeModeStretchBarItem1 = New DevExpress.DashboardWin.Bars.ImageSizeModeStretchBarItem()
        Me.ImageSizeModeSqueezeBarItem1 = New DevExpress.DashboardWin.Bars.ImageSizeModeSqueezeBarItem()
        Me.ImageSizeModeZoomBarItem1 = New DevExpress.DashboardWin.Bars.ImageSizeModeZoomBarItem()
        Me.ImageAlignmentTopLeftBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentTopLeftBarItem()
        Me.ImageAlignmentCenterLeftBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentCenterLeftBarItem()
        Me.ImageAlignmentBottomLeftBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentBottomLeftBarItem()
        Me.ImageAlignmentTopCenterBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentTopCenterBarItem()
        Me.ImageAlignmentCenterCenterBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentCenterCenterBarItem()
        Me.ImageAlignmentBottomCenterBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentBottomCenterBarItem()
        Me.ImageAlignmentTopRightBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentTopRightBarItem()
        Me.ImageAlignmentCenterRightBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentCenterRightBarItem()
        Me.ImageAlignmentBottomRightBarItem1 = New DevExpress.DashboardWin.Bars.ImageAlignmentBottomRightBarItem()
        Me.TextBoxEditTextBarItem1 = New DevExpress.DashboardWin.Bars.TextBoxEditTextBarItem()
        Me.RangeFilterLineSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterLineSeriesTypeBarItem()
        Me.RangeFilterStackedLineSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterStackedLineSeriesTypeBarItem()
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterFullStackedLineSeriesTypeBarItem()
        Me.RangeFilterAreaSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterAreaSeriesTypeBarItem()
        Me.RangeFilterStackedAreaSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterStackedAreaSeriesTypeBarItem()
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1 = New DevExpress.DashboardWin.Bars.RangeFilterFullStackedAreaSeriesTypeBarItem()
        Me.PivotInitialStateBarItem1 = New DevExpress.DashboardWin.Bars.PivotInitialStateBarItem()
        Me.PivotAutoExpandColumnBarItem1 = New DevExpress.DashboardWin.Bars.PivotAutoExpandColumnBarItem()
        Me.PivotAutoExpandRowBarItem1 = New DevExpress.DashboardWin.Bars.PivotAutoExpandRowBarItem()
        Me.ComboBoxStandardTypeBarItem1 = New DevExpress.DashboardWin.Bars.ComboBoxStandardTypeBarItem()
        Me.ComboBoxCheckedTypeBarItem1 = New DevExpress.DashboardWin.Bars.ComboBoxCheckedTypeBarItem()
        Me.ListBoxCheckedTypeBarItem1 = New DevExpress.DashboardWin.Bars.ListBoxCheckedTypeBarItem()
        Me.ListBoxRadioTypeBarItem1 = New DevExpress.DashboardWin.Bars.ListBoxRadioTypeBarItem()
        Me.TreeViewAutoExpandBarItem1 = New DevExpress.DashboardWin.Bars.TreeViewAutoExpandBarItem()
        Me.FilterElementShowAllValueBarItem1 = New DevExpress.DashboardWin.Bars.FilterElementShowAllValueBarItem()
        Me.MapLoadBarItem1 = New DevExpress.DashboardWin.Bars.MapLoadBarItem()
        Me.MapImportBarItem1 = New DevExpress.DashboardWin.Bars.MapImportBarItem()
        Me.MapDefaultShapefileBarItem1 = New DevExpress.DashboardWin.Bars.MapDefaultShapefileBarItem()
        Me.MapWorldCountriesBarItem1 = New DevExpress.DashboardWin.Bars.MapWorldCountriesBarItem()
        Me.MapEuropeBarItem1 = New DevExpress.DashboardWin.Bars.MapEuropeBarItem()
        Me.MapAsiaBarItem1 = New DevExpress.DashboardWin.Bars.MapAsiaBarItem()
        Me.MapNorthAmericaBarItem1 = New DevExpress.DashboardWin.Bars.MapNorthAmericaBarItem()
        Me.MapSouthAmericaBarItem1 = New DevExpress.DashboardWin.Bars.MapSouthAmericaBarItem()
        Me.MapAfricaBarItem1 = New DevExpress.DashboardWin.Bars.MapAfricaBarItem()
        Me.MapUSABarItem1 = New DevExpress.DashboardWin.Bars.MapUSABarItem()
        Me.MapCanadaBarItem1 = New DevExpress.DashboardWin.Bars.MapCanadaBarItem()
        Me.MapLockNavigationBarItem1 = New DevExpress.DashboardWin.Bars.MapLockNavigationBarItem()
        Me.MapFullExtentBarItem1 = New DevExpress.DashboardWin.Bars.MapFullExtentBarItem()
        Me.ChoroplethMapShapeLabelsAttributeBarItem1 = New DevExpress.DashboardWin.Bars.ChoroplethMapShapeLabelsAttributeBarItem()
        Me.MapShapeTitleAttributeBarItem1 = New DevExpress.DashboardWin.Bars.MapShapeTitleAttributeBarItem()
        Me.MapShowLegendBarItem1 = New DevExpress.DashboardWin.Bars.MapShowLegendBarItem()
        Me.GalleryMapLegendPositionItem1 = New DevExpress.DashboardWin.Bars.GalleryMapLegendPositionItem()
        Me.ChangeWeightedLegendTypeBarItem1 = New DevExpress.DashboardWin.Bars.ChangeWeightedLegendTypeBarItem()
        Me.WeightedLegendNoneBarItem1 = New DevExpress.DashboardWin.Bars.WeightedLegendNoneBarItem()
        Me.WeightedLegendLinearBarItem1 = New DevExpress.DashboardWin.Bars.WeightedLegendLinearBarItem()
        Me.WeightedLegendNestedBarItem1 = New DevExpress.DashboardWin.Bars.WeightedLegendNestedBarItem()
        Me.GalleryWeightedLegendPositionItem1 = New DevExpress.DashboardWin.Bars.GalleryWeightedLegendPositionItem()
        Me.PieMapIsWeightedBarItem1 = New DevExpress.DashboardWin.Bars.PieMapIsWeightedBarItem()
        Me.UseGlobalColorsBarItem1 = New DevExpress.DashboardWin.Bars.UseGlobalColorsBarItem()
        Me.UseLocalColorsBarItem1 = New DevExpress.DashboardWin.Bars.UseLocalColorsBarItem()
        Me.EditActualColorsBarItem1 = New DevExpress.DashboardWin.Bars.EditActualColorsBarItem()
        Me.ChartToolsRibbonPageCategory1 = New DevExpress.DashboardWin.Bars.ChartToolsRibbonPageCategory()
        Me.DashboardItemDesignRibbonPage2 = New DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage()
        Me.ColoringOptionsRibbonPageGroup1 = New DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup()
        Me.DashboardPopupMenu1 = New DevExpress.DashboardWin.DashboardPopupMenu(Me.components)
        Me.DashboardBarController1 = New DevExpress.DashboardWin.Bars.DashboardBarController()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardBackstageViewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DashboardBackstageViewControl1.SuspendLayout()
        CType(Me.DashboardBarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl1.SuspendLayout()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardPopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DashboardDesigner1
        '
        Me.DashboardDesigner1.CustomDBSchemaProvider = Nothing
        Me.DashboardDesigner1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DashboardDesigner1.Location = New System.Drawing.Point(0, 142)
        Me.DashboardDesigner1.MenuManager = Me.RibbonControl1
        Me.DashboardDesigner1.Name = "DashboardDesigner1"
        Me.DashboardDesigner1.PopupMenu = Me.DashboardPopupMenu1
        Me.DashboardDesigner1.PrintingOptions.DocumentContentOptions.FilterState = DevExpress.DashboardWin.DashboardPrintingFilterState.SeparatePage
        Me.DashboardDesigner1.PrintingOptions.FontInfo.GdiCharSet = CType(0, Byte)
        Me.DashboardDesigner1.PrintingOptions.FontInfo.Name = Nothing
        Me.DashboardDesigner1.Size = New System.Drawing.Size(849, 315)
        Me.DashboardDesigner1.TabIndex = 0
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationButtonDropDownControl = Me.DashboardBackstageViewControl1
        Me.RibbonControl1.Controller = Me.DashboardBarAndDockingController1
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.FileNewBarItem1, Me.FileOpenBarItem1, Me.FileSaveAsBarItem1, Me.UndoBarItem1, Me.RedoBarItem1, Me.NewDataSourceBarItem1, Me.EditDataSourceBarItem1, Me.RenameDataSourceBarItem1, Me.DeleteDataSourceBarItem1, Me.ServerModeBarItem1, Me.AddCalculatedFieldBarItem1, Me.DashboardParametersBarItem1, Me.EditDataSourceFilterBarItem1, Me.ClearDataSourceFilterBarItem1, Me.InsertPivotBarItem1, Me.InsertGridBarItem1, Me.InsertChartBarItem1, Me.InsertPiesBarItem1, Me.InsertGaugesBarItem1, Me.InsertCardsBarItem1, Me.InsertChoroplethMapBarItem1, Me.InsertGeoPointMapBarSubItem1, Me.InsertGeoPointMapBarItem1, Me.InsertBubbleMapBarItem1, Me.InsertPieMapBarItem1, Me.InsertRangeFilterBarItem1, Me.InsertFilterElementSubItem1, Me.InsertComboBoxBarItem1, Me.InsertListBoxBarItem1, Me.InsertTreeViewBarItem1, Me.InsertImageBarItem1, Me.InsertTextBoxBarItem1, Me.InsertGroupBarItem1, Me.DuplicateItemBarItem1, Me.DeleteItemBarItem1, Me.ConvertDashboardItemTypeBarItem1, Me.ConvertToPivotBarItem1, Me.ConvertToGridBarItem1, Me.ConvertToChartBarItem1, Me.ConvertToPieBarItem1, Me.ConvertToGaugeBarItem1, Me.ConvertToCardBarItem1, Me.ConvertToChoroplethMapBarItem1, Me.ConvertToGeoPointMapBarItem1, Me.ConvertToBubbleMapBarItem1, Me.ConvertToPieMapBarItem1, Me.ConvertGeoPointMapBaseBarItem1, Me.ConvertToRangeFilterBarItem1, Me.ConvertToComboBoxBarItem1, Me.ConvertToListBoxBarItem1, Me.ConvertToTreeViewBarItem1, Me.RemoveDataItemsBarItem1, Me.TransposeItemBarItem1, Me.DeleteGroupBarItem1, Me.DashboardTitleBarItem1, Me.SetCurrencyCultureBarItem1, Me.DashboardColorSchemeBarItem1, Me.DashboardSkinsBarItem1, Me.EditFilterBarItem1, Me.ClearFilterBarItem1, Me.MasterFilterBarItem1, Me.MultipleValuesMasterFilterBarItem1, Me.DrillDownBarItem1, Me.GroupMasterFilterBarItem1, Me.GroupIgnoreMasterFilterBarItem1, Me.IgnoreMasterFiltersBarItem1, Me.CrossDataSourceFilteringBarItem1, Me.ChartTargetDimensionsArgumentsBarItem1, Me.ChartTargetDimensionsSeriesBarItem1, Me.PieTargetDimensionsArgumentsBarItem1, Me.PieTargetDimensionsSeriesBarItem1, Me.GeoPointMapClusterizationBarItem1, Me.ShowItemCaptionBarItem1, Me.EditItemNamesBarItem1, Me.ContentAutoArrangeBarItem1, Me.ContentArrangeInColumnsBarItem1, Me.ContentArrangeInRowsBarItem1, Me.ContentArrangementCountBarItem1, Me.GridHorizontalLinesBarItem1, Me.GridVerticalLinesBarItem1, Me.GridBandedRowsBarItem1, Me.GridMergeCellsBarItem1, Me.GridColumnHeadersBarItem1, Me.GridWordWrapBarItem1, Me.GridAutoFitToContentsColumnWidthModeBarItem1, Me.GridAutoFitToGridColumnWidthModeBarItem1, Me.ManualGridColumnWidthModeBarItem1, Me.ChartRotateBarItem1, Me.ChartXAxisSettingsBarItem1, Me.ChartYAxisSettingsBarItem1, Me.ChartShowLegendBarItem1, Me.GalleryChartLegendPositionItem1, Me.GalleryChartSeriesTypeItem1, Me.PieLabelsDataLabelsBarItem1, Me.PieLabelsDataLabelsNoneBarItem1, Me.PieLabelsDataLabelArgumentBarItem1, Me.PieLabelsDataLabelsValueBarItem1, Me.PieLabelsDataLabelsArgumentAndValueBarItem1, Me.PieLabelsDataLabelsPercentBarItem1, Me.PieLabelsDataLabelsValueAndPercentBarItem1, Me.PieLabelsDataLabelsArgumentAndPercentBarItem1, Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1, Me.PieTooltipsBarItem1, Me.PieLabelsTooltipsNoneBarItem1, Me.PieLabelsTooltipsArgumentBarItem1, Me.PieLabelsTooltipsValueBarItem1, Me.PieLabelsTooltipsArgumentAndValueBarItem1, Me.PieLabelsTooltipsPercentBarItem1, Me.PieLabelsTooltipsValueAndPercentBarItem1, Me.PieLabelsTooltipsArgumentAndPercentBarItem1, Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1, Me.PieStylePieBarItem1, Me.PieStyleDonutBarItem1, Me.PieShowCaptionsBarItem1, Me.GaugeStyleFullCircularBarItem1, Me.GaugeStyleHalfCircularBarItem1, Me.GaugeStyleLeftQuarterCircularBarItem1, Me.GaugeStyleRightQuarterCircularBarItem1, Me.GaugeStyleThreeForthCircularBarItem1, Me.GaugeStyleLinearHorizontalBarItem1, Me.GaugeStyleLinearVerticalBarItem1, Me.GaugeShowCaptionsBarItem1, Me.ImageLoadBarItem1, Me.ImageImportBarItem1, Me.ImageSizeModeClipBarItem1, Me.ImageSizeModeStretchBarItem1, Me.ImageSizeModeSqueezeBarItem1, Me.ImageSizeModeZoomBarItem1, Me.ImageAlignmentTopLeftBarItem1, Me.ImageAlignmentCenterLeftBarItem1, Me.ImageAlignmentBottomLeftBarItem1, Me.ImageAlignmentTopCenterBarItem1, Me.ImageAlignmentCenterCenterBarItem1, Me.ImageAlignmentBottomCenterBarItem1, Me.ImageAlignmentTopRightBarItem1, Me.ImageAlignmentCenterRightBarItem1, Me.ImageAlignmentBottomRightBarItem1, Me.TextBoxEditTextBarItem1, Me.RangeFilterLineSeriesTypeBarItem1, Me.RangeFilterStackedLineSeriesTypeBarItem1, Me.RangeFilterFullStackedLineSeriesTypeBarItem1, Me.RangeFilterAreaSeriesTypeBarItem1, Me.RangeFilterStackedAreaSeriesTypeBarItem1, Me.RangeFilterFullStackedAreaSeriesTypeBarItem1, Me.PivotInitialStateBarItem1, Me.PivotAutoExpandColumnBarItem1, Me.PivotAutoExpandRowBarItem1, Me.ComboBoxStandardTypeBarItem1, Me.ComboBoxCheckedTypeBarItem1, Me.ListBoxCheckedTypeBarItem1, Me.ListBoxRadioTypeBarItem1, Me.TreeViewAutoExpandBarItem1, Me.FilterElementShowAllValueBarItem1, Me.MapLoadBarItem1, Me.MapImportBarItem1, Me.MapDefaultShapefileBarItem1, Me.MapWorldCountriesBarItem1, Me.MapEuropeBarItem1, Me.MapAsiaBarItem1, Me.MapNorthAmericaBarItem1, Me.MapSouthAmericaBarItem1, Me.MapAfricaBarItem1, Me.MapUSABarItem1, Me.MapCanadaBarItem1, Me.MapLockNavigationBarItem1, Me.MapFullExtentBarItem1, Me.ChoroplethMapShapeLabelsAttributeBarItem1, Me.MapShapeTitleAttributeBarItem1, Me.MapShowLegendBarItem1, Me.GalleryMapLegendPositionItem1, Me.ChangeWeightedLegendTypeBarItem1, Me.WeightedLegendNoneBarItem1, Me.WeightedLegendLinearBarItem1, Me.WeightedLegendNestedBarItem1, Me.GalleryWeightedLegendPositionItem1, Me.PieMapIsWeightedBarItem1, Me.UseGlobalColorsBarItem1, Me.UseLocalColorsBarItem1, Me.EditActualColorsBarItem1})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 183
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.ChartToolsRibbonPageCategory1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemSpinEdit1})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl1.Size = New System.Drawing.Size(849, 142)
        Me.RibbonControl1.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
        '
        'DashboardBackstageViewControl1
        '
        Me.DashboardBackstageViewControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Default
        Me.DashboardBackstageViewControl1.Controller = Me.DashboardBarAndDockingController1
        Me.DashboardBackstageViewControl1.Controls.Add(Me.BackstageViewClientControl1)
        Me.DashboardBackstageViewControl1.DashboardRecentTab = Me.DashboardBackstageRecentTab1
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageNewButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageOpenButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageSaveButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageSaveAsButton1)
        Me.DashboardBackstageViewControl1.Items.Add(Me.DashboardBackstageRecentTab1)
        Me.DashboardBackstageViewControl1.Location = New System.Drawing.Point(0, 0)
        Me.DashboardBackstageViewControl1.Name = "DashboardBackstageViewControl1"
        Me.DashboardBackstageViewControl1.Ribbon = Me.RibbonControl1
        Me.DashboardBackstageViewControl1.SelectedTab = Me.DashboardBackstageRecentTab1
        Me.DashboardBackstageViewControl1.SelectedTabIndex = 4
        Me.DashboardBackstageViewControl1.Size = New System.Drawing.Size(240, 150)
        Me.DashboardBackstageViewControl1.TabIndex = 2
        '
        'DashboardBarAndDockingController1
        '
        Me.DashboardBarAndDockingController1.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.DashboardBarAndDockingController1.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'BackstageViewClientControl1
        '
        Me.BackstageViewClientControl1.Controls.Add(Me.RecentDashboardsControl1)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(132, 0)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(91, 150)
        Me.BackstageViewClientControl1.TabIndex = 1
        '
        'RecentDashboardsControl1
        '
        Me.RecentDashboardsControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecentDashboardsControl1.ForeColor = System.Drawing.Color.Transparent
        Me.RecentDashboardsControl1.Location = New System.Drawing.Point(0, 0)
        Me.RecentDashboardsControl1.Name = "RecentDashboardsControl1"
        Me.RecentDashboardsControl1.ServiceProvider = Me.DashboardDesigner1
        Me.RecentDashboardsControl1.Size = New System.Drawing.Size(91, 150)
        Me.RecentDashboardsControl1.TabIndex = 0
        '
        'DashboardBackstageRecentTab1
        '
        Me.DashboardBackstageRecentTab1.ContentControl = Me.BackstageViewClientControl1
        Me.DashboardBackstageRecentTab1.Name = "DashboardBackstageRecentTab1"
        Me.DashboardBackstageRecentTab1.RecentDashboardsControl = Me.RecentDashboardsControl1
        Me.DashboardBackstageRecentTab1.Selected = True
        '
        'DashboardBackstageNewButton1
        '
        Me.DashboardBackstageNewButton1.Glyph = CType(resources.GetObject("DashboardBackstageNewButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageNewButton1.Name = "DashboardBackstageNewButton1"
        Me.DashboardBackstageNewButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageOpenButton1
        '
        Me.DashboardBackstageOpenButton1.Glyph = CType(resources.GetObject("DashboardBackstageOpenButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageOpenButton1.Name = "DashboardBackstageOpenButton1"
        Me.DashboardBackstageOpenButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageSaveButton1
        '
        Me.DashboardBackstageSaveButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveButton1.Name = "DashboardBackstageSaveButton1"
        Me.DashboardBackstageSaveButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'DashboardBackstageSaveAsButton1
        '
        Me.DashboardBackstageSaveAsButton1.Glyph = CType(resources.GetObject("DashboardBackstageSaveAsButton1.Glyph"), System.Drawing.Image)
        Me.DashboardBackstageSaveAsButton1.Name = "DashboardBackstageSaveAsButton1"
        Me.DashboardBackstageSaveAsButton1.ServiceProvider = Me.DashboardDesigner1
        '
        'FileNewBarItem1
        '
        Me.FileNewBarItem1.Id = 1
        Me.FileNewBarItem1.Name = "FileNewBarItem1"
        '
        'FileOpenBarItem1
        '
        Me.FileOpenBarItem1.Id = 2
        Me.FileOpenBarItem1.Name = "FileOpenBarItem1"
        '
        'FileSaveAsBarItem1
        '
        Me.FileSaveAsBarItem1.Id = 4
        Me.FileSaveAsBarItem1.Name = "FileSaveAsBarItem1"
        '
        'UndoBarItem1
        '
        Me.UndoBarItem1.Id = 5
        Me.UndoBarItem1.Name = "UndoBarItem1"
        '
        'RedoBarItem1
        '
        Me.RedoBarItem1.Id = 6
        Me.RedoBarItem1.Name = "RedoBarItem1"
        '
        'NewDataSourceBarItem1
        '
        Me.NewDataSourceBarItem1.Id = 7
        Me.NewDataSourceBarItem1.Name = "NewDataSourceBarItem1"
        '
        'EditDataSourceBarItem1
        '
        Me.EditDataSourceBarItem1.Id = 8
        Me.EditDataSourceBarItem1.Name = "EditDataSourceBarItem1"
        '
        'RenameDataSourceBarItem1
        '
        Me.RenameDataSourceBarItem1.Id = 9
        Me.RenameDataSourceBarItem1.Name = "RenameDataSourceBarItem1"
        '
        'DeleteDataSourceBarItem1
        '
        Me.DeleteDataSourceBarItem1.Id = 10
        Me.DeleteDataSourceBarItem1.Name = "DeleteDataSourceBarItem1"
        '
        'ServerModeBarItem1
        '
        Me.ServerModeBarItem1.Id = 11
        Me.ServerModeBarItem1.Name = "ServerModeBarItem1"
        '
        'AddCalculatedFieldBarItem1
        '
        Me.AddCalculatedFieldBarItem1.Id = 12
        Me.AddCalculatedFieldBarItem1.Name = "AddCalculatedFieldBarItem1"
        '
        'DashboardParametersBarItem1
        '
        Me.DashboardParametersBarItem1.Id = 13
        Me.DashboardParametersBarItem1.Name = "DashboardParametersBarItem1"
        '
        'EditDataSourceFilterBarItem1
        '
        Me.EditDataSourceFilterBarItem1.Id = 14
        Me.EditDataSourceFilterBarItem1.Name = "EditDataSourceFilterBarItem1"
        '
        'ClearDataSourceFilterBarItem1
        '
        Me.ClearDataSourceFilterBarItem1.Id = 15
        Me.ClearDataSourceFilterBarItem1.Name = "ClearDataSourceFilterBarItem1"
        '
        'InsertPivotBarItem1
        '
        Me.InsertPivotBarItem1.Id = 16
        Me.InsertPivotBarItem1.Name = "InsertPivotBarItem1"
        '
        'InsertGridBarItem1
        '
        Me.InsertGridBarItem1.Id = 17
        Me.InsertGridBarItem1.Name = "InsertGridBarItem1"
        '
        'InsertChartBarItem1
        '
        Me.InsertChartBarItem1.Id = 18
        Me.InsertChartBarItem1.Name = "InsertChartBarItem1"
        '
        'InsertPiesBarItem1
        '
        Me.InsertPiesBarItem1.Id = 19
        Me.InsertPiesBarItem1.Name = "InsertPiesBarItem1"
        '
        'InsertGaugesBarItem1
        '
        Me.InsertGaugesBarItem1.Id = 20
        Me.InsertGaugesBarItem1.Name = "InsertGaugesBarItem1"
        '
        'InsertCardsBarItem1
        '
        Me.InsertCardsBarItem1.Id = 21
        Me.InsertCardsBarItem1.Name = "InsertCardsBarItem1"
        '
        'InsertChoroplethMapBarItem1
        '
        Me.InsertChoroplethMapBarItem1.Id = 22
        Me.InsertChoroplethMapBarItem1.Name = "InsertChoroplethMapBarItem1"
        '
        'InsertGeoPointMapBarSubItem1
        '
        Me.InsertGeoPointMapBarSubItem1.Id = 23
        Me.InsertGeoPointMapBarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertGeoPointMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertBubbleMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertPieMapBarItem1)})
        Me.InsertGeoPointMapBarSubItem1.Name = "InsertGeoPointMapBarSubItem1"
        Me.InsertGeoPointMapBarSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'InsertGeoPointMapBarItem1
        '
        Me.InsertGeoPointMapBarItem1.Id = 24
        Me.InsertGeoPointMapBarItem1.Name = "InsertGeoPointMapBarItem1"
        '
        'InsertBubbleMapBarItem1
        '
        Me.InsertBubbleMapBarItem1.Id = 25
        Me.InsertBubbleMapBarItem1.Name = "InsertBubbleMapBarItem1"
        '
        'InsertPieMapBarItem1
        '
        Me.InsertPieMapBarItem1.Id = 26
        Me.InsertPieMapBarItem1.Name = "InsertPieMapBarItem1"
        '
        'InsertRangeFilterBarItem1
        '
        Me.InsertRangeFilterBarItem1.Id = 27
        Me.InsertRangeFilterBarItem1.Name = "InsertRangeFilterBarItem1"
        '
        'InsertFilterElementSubItem1
        '
        Me.InsertFilterElementSubItem1.Id = 28
        Me.InsertFilterElementSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertComboBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertListBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTreeViewBarItem1)})
        Me.InsertFilterElementSubItem1.Name = "InsertFilterElementSubItem1"
        Me.InsertFilterElementSubItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'InsertComboBoxBarItem1
        '
        Me.InsertComboBoxBarItem1.Id = 29
        Me.InsertComboBoxBarItem1.Name = "InsertComboBoxBarItem1"
        '
        'InsertListBoxBarItem1
        '
        Me.InsertListBoxBarItem1.Id = 30
        Me.InsertListBoxBarItem1.Name = "InsertListBoxBarItem1"
        '
        'InsertTreeViewBarItem1
        '
        Me.InsertTreeViewBarItem1.Id = 31
        Me.InsertTreeViewBarItem1.Name = "InsertTreeViewBarItem1"
        '
        'InsertImageBarItem1
        '
        Me.InsertImageBarItem1.Id = 32
        Me.InsertImageBarItem1.Name = "InsertImageBarItem1"
        '
        'InsertTextBoxBarItem1
        '
        Me.InsertTextBoxBarItem1.Id = 33
        Me.InsertTextBoxBarItem1.Name = "InsertTextBoxBarItem1"
        '
        'InsertGroupBarItem1
        '
        Me.InsertGroupBarItem1.Id = 34
        Me.InsertGroupBarItem1.Name = "InsertGroupBarItem1"
        '
        'DuplicateItemBarItem1
        '
        Me.DuplicateItemBarItem1.Id = 35
        Me.DuplicateItemBarItem1.Name = "DuplicateItemBarItem1"
        '
        'DeleteItemBarItem1
        '
        Me.DeleteItemBarItem1.Id = 36
        Me.DeleteItemBarItem1.Name = "DeleteItemBarItem1"
        '
        'ConvertDashboardItemTypeBarItem1
        '
        Me.ConvertDashboardItemTypeBarItem1.Id = 37
        Me.ConvertDashboardItemTypeBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPivotBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGridBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToChartBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPieBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGaugeBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToCardBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToChoroplethMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertGeoPointMapBaseBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToRangeFilterBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToComboBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToListBoxBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToTreeViewBarItem1)})
        Me.ConvertDashboardItemTypeBarItem1.Name = "ConvertDashboardItemTypeBarItem1"
        '
        'ConvertToPivotBarItem1
        '
        Me.ConvertToPivotBarItem1.Id = 38
        Me.ConvertToPivotBarItem1.Name = "ConvertToPivotBarItem1"
        '
        'ConvertToGridBarItem1
        '
        Me.ConvertToGridBarItem1.Id = 39
        Me.ConvertToGridBarItem1.Name = "ConvertToGridBarItem1"
        '
        'ConvertToChartBarItem1
        '
        Me.ConvertToChartBarItem1.Id = 40
        Me.ConvertToChartBarItem1.Name = "ConvertToChartBarItem1"
        '
        'ConvertToPieBarItem1
        '
        Me.ConvertToPieBarItem1.Id = 41
        Me.ConvertToPieBarItem1.Name = "ConvertToPieBarItem1"
        '
        'ConvertToGaugeBarItem1
        '
        Me.ConvertToGaugeBarItem1.Id = 42
        Me.ConvertToGaugeBarItem1.Name = "ConvertToGaugeBarItem1"
        '
        'ConvertToCardBarItem1
        '
        Me.ConvertToCardBarItem1.Id = 43
        Me.ConvertToCardBarItem1.Name = "ConvertToCardBarItem1"
        '
        'ConvertToChoroplethMapBarItem1
        '
        Me.ConvertToChoroplethMapBarItem1.Id = 44
        Me.ConvertToChoroplethMapBarItem1.Name = "ConvertToChoroplethMapBarItem1"
        '
        'ConvertGeoPointMapBaseBarItem1
        '
        Me.ConvertGeoPointMapBaseBarItem1.Id = 48
        Me.ConvertGeoPointMapBaseBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToGeoPointMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToBubbleMapBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ConvertToPieMapBarItem1)})
        Me.ConvertGeoPointMapBaseBarItem1.Name = "ConvertGeoPointMapBaseBarItem1"
        '
        'ConvertToGeoPointMapBarItem1
        '
        Me.ConvertToGeoPointMapBarItem1.Id = 45
        Me.ConvertToGeoPointMapBarItem1.Name = "ConvertToGeoPointMapBarItem1"
        '
        'ConvertToBubbleMapBarItem1
        '
        Me.ConvertToBubbleMapBarItem1.Id = 46
        Me.ConvertToBubbleMapBarItem1.Name = "ConvertToBubbleMapBarItem1"
        '
        'ConvertToPieMapBarItem1
        '
        Me.ConvertToPieMapBarItem1.Id = 47
        Me.ConvertToPieMapBarItem1.Name = "ConvertToPieMapBarItem1"
        '
        'ConvertToRangeFilterBarItem1
        '
        Me.ConvertToRangeFilterBarItem1.Id = 49
        Me.ConvertToRangeFilterBarItem1.Name = "ConvertToRangeFilterBarItem1"
        '
        'ConvertToComboBoxBarItem1
        '
        Me.ConvertToComboBoxBarItem1.Id = 50
        Me.ConvertToComboBoxBarItem1.Name = "ConvertToComboBoxBarItem1"
        '
        'ConvertToListBoxBarItem1
        '
        Me.ConvertToListBoxBarItem1.Id = 51
        Me.ConvertToListBoxBarItem1.Name = "ConvertToListBoxBarItem1"
        '
        'ConvertToTreeViewBarItem1
        '
        Me.ConvertToTreeViewBarItem1.Id = 52
        Me.ConvertToTreeViewBarItem1.Name = "ConvertToTreeViewBarItem1"
        '
        'RemoveDataItemsBarItem1
        '
        Me.RemoveDataItemsBarItem1.Id = 53
        Me.RemoveDataItemsBarItem1.Name = "RemoveDataItemsBarItem1"
        '
        'TransposeItemBarItem1
        '
        Me.TransposeItemBarItem1.Id = 54
        Me.TransposeItemBarItem1.Name = "TransposeItemBarItem1"
        '
        'DeleteGroupBarItem1
        '
        Me.DeleteGroupBarItem1.Id = 55
        Me.DeleteGroupBarItem1.Name = "DeleteGroupBarItem1"
        '
        'DashboardTitleBarItem1
        '
        Me.DashboardTitleBarItem1.Id = 56
        Me.DashboardTitleBarItem1.Name = "DashboardTitleBarItem1"
        '
        'SetCurrencyCultureBarItem1
        '
        Me.SetCurrencyCultureBarItem1.Id = 57
        Me.SetCurrencyCultureBarItem1.Name = "SetCurrencyCultureBarItem1"
        '
        'DashboardColorSchemeBarItem1
        '
        Me.DashboardColorSchemeBarItem1.Id = 58
        Me.DashboardColorSchemeBarItem1.Name = "DashboardColorSchemeBarItem1"
        '
        'DashboardSkinsBarItem1
        '
        Me.DashboardSkinsBarItem1.Gallery.AllowHoverImages = True
        Me.DashboardSkinsBarItem1.Gallery.ColumnCount = 4
        Me.DashboardSkinsBarItem1.Gallery.FixedHoverImageSize = False
        GalleryItemGroup1.Caption = "Standard Skins"
        GalleryItem14.Caption = "DevExpress Style"
        GalleryItem14.Checked = True
        GalleryItem14.Hint = "DevExpress Style"
        GalleryItem14.HoverImage = CType(resources.GetObject("GalleryItem14.HoverImage"), System.Drawing.Image)
        GalleryItem14.Image = CType(resources.GetObject("GalleryItem14.Image"), System.Drawing.Image)
        GalleryItem14.Tag = "DevExpress Style"
        GalleryItem15.Caption = "DevExpress Dark Style"
        GalleryItem15.Hint = "DevExpress Dark Style"
        GalleryItem15.HoverImage = CType(resources.GetObject("GalleryItem15.HoverImage"), System.Drawing.Image)
        GalleryItem15.Image = CType(resources.GetObject("GalleryItem15.Image"), System.Drawing.Image)
        GalleryItem15.Tag = "DevExpress Dark Style"
        GalleryItem16.Caption = "Office 2013 White"
        GalleryItem16.Hint = "Office 2013 White"
        GalleryItem16.HoverImage = CType(resources.GetObject("GalleryItem16.HoverImage"), System.Drawing.Image)
        GalleryItem16.Image = CType(resources.GetObject("GalleryItem16.Image"), System.Drawing.Image)
        GalleryItem16.Tag = "Office 2013"
        GalleryItem17.Caption = "Office 2013 Dark Gray"
        GalleryItem17.Hint = "Office 2013 Dark Gray"
        GalleryItem17.HoverImage = CType(resources.GetObject("GalleryItem17.HoverImage"), System.Drawing.Image)
        GalleryItem17.Image = CType(resources.GetObject("GalleryItem17.Image"), System.Drawing.Image)
        GalleryItem17.Tag = "Office 2013 Dark Gray"
        GalleryItem18.Caption = "Office 2013 Light Gray"
        GalleryItem18.Hint = "Office 2013 Light Gray"
        GalleryItem18.HoverImage = CType(resources.GetObject("GalleryItem18.HoverImage"), System.Drawing.Image)
        GalleryItem18.Image = CType(resources.GetObject("GalleryItem18.Image"), System.Drawing.Image)
        GalleryItem18.Tag = "Office 2013 Light Gray"
        GalleryItem19.Caption = "Office 2010 Blue"
        GalleryItem19.Hint = "Office 2010 Blue"
        GalleryItem19.HoverImage = CType(resources.GetObject("GalleryItem19.HoverImage"), System.Drawing.Image)
        GalleryItem19.Image = CType(resources.GetObject("GalleryItem19.Image"), System.Drawing.Image)
        GalleryItem19.Tag = "Office 2010 Blue"
        GalleryItem20.Caption = "Office 2010 Black"
        GalleryItem20.Hint = "Office 2010 Black"
        GalleryItem20.HoverImage = CType(resources.GetObject("GalleryItem20.HoverImage"), System.Drawing.Image)
        GalleryItem20.Image = CType(resources.GetObject("GalleryItem20.Image"), System.Drawing.Image)
        GalleryItem20.Tag = "Office 2010 Black"
        GalleryItem21.Caption = "Office 2010 Silver"
        GalleryItem21.Hint = "Office 2010 Silver"
        GalleryItem21.HoverImage = CType(resources.GetObject("GalleryItem21.HoverImage"), System.Drawing.Image)
        GalleryItem21.Image = CType(resources.GetObject("GalleryItem21.Image"), System.Drawing.Image)
        GalleryItem21.Tag = "Office 2010 Silver"
        GalleryItem22.Caption = "Visual Studio 2013 Blue"
        GalleryItem22.Hint = "Visual Studio 2013 Blue"
        GalleryItem22.HoverImage = CType(resources.GetObject("GalleryItem22.HoverImage"), System.Drawing.Image)
        GalleryItem22.Image = CType(resources.GetObject("GalleryItem22.Image"), System.Drawing.Image)
        GalleryItem22.Tag = "Visual Studio 2013 Blue"
        GalleryItem23.Caption = "Visual Studio 2013 Dark"
        GalleryItem23.Hint = "Visual Studio 2013 Dark"
        GalleryItem23.HoverImage = CType(resources.GetObject("GalleryItem23.HoverImage"), System.Drawing.Image)
        GalleryItem23.Image = CType(resources.GetObject("GalleryItem23.Image"), System.Drawing.Image)
        GalleryItem23.Tag = "Visual Studio 2013 Dark"
        GalleryItem24.Caption = "Visual Studio 2013 Light"
        GalleryItem24.Hint = "Visual Studio 2013 Light"
        GalleryItem24.HoverImage = CType(resources.GetObject("GalleryItem24.HoverImage"), System.Drawing.Image)
        GalleryItem24.Image = CType(resources.GetObject("GalleryItem24.Image"), System.Drawing.Image)
        GalleryItem24.Tag = "Visual Studio 2013 Light"
        GalleryItem25.Caption = "Seven Classic"
        GalleryItem25.Hint = "Seven Classic"
        GalleryItem25.HoverImage = CType(resources.GetObject("GalleryItem25.HoverImage"), System.Drawing.Image)
        GalleryItem25.Image = CType(resources.GetObject("GalleryItem25.Image"), System.Drawing.Image)
        GalleryItem25.Tag = "Seven Classic"
        GalleryItem26.Caption = "Visual Studio 2010"
        GalleryItem26.Hint = "Visual Studio 2010"
        GalleryItem26.HoverImage = CType(resources.GetObject("GalleryItem26.HoverImage"), System.Drawing.Image)
        GalleryItem26.Image = CType(resources.GetObject("GalleryItem26.Image"), System.Drawing.Image)
        GalleryItem26.Tag = "VS2010"
        GalleryItemGroup1.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {GalleryItem14, GalleryItem15, GalleryItem16, GalleryItem17, GalleryItem18, GalleryItem19, GalleryItem20, GalleryItem21, GalleryItem22, GalleryItem23, GalleryItem24, GalleryItem25, GalleryItem26})
        GalleryItemGroup2.Caption = "Bonus Skins"
        GalleryItemGroup2.Visible = False
        GalleryItemGroup3.Caption = "Theme Skins"
        GalleryItemGroup3.Visible = False
        GalleryItemGroup4.Caption = "Custom Skins"
        GalleryItemGroup4.Visible = False
        Me.DashboardSkinsBarItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1, GalleryItemGroup2, GalleryItemGroup3, GalleryItemGroup4})
        Me.DashboardSkinsBarItem1.Gallery.ImageSize = New System.Drawing.Size(32, 16)
        Me.DashboardSkinsBarItem1.Gallery.ItemCheckMode = DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode.SingleRadio
        Me.DashboardSkinsBarItem1.Gallery.ItemImageLocation = DevExpress.Utils.Locations.Left
        Me.DashboardSkinsBarItem1.Glyph = CType(resources.GetObject("DashboardSkinsBarItem1.Glyph"), System.Drawing.Image)
        Me.DashboardSkinsBarItem1.Id = 59
        Me.DashboardSkinsBarItem1.Name = "DashboardSkinsBarItem1"
        '
        'EditFilterBarItem1
        '
        Me.EditFilterBarItem1.Id = 60
        Me.EditFilterBarItem1.Name = "EditFilterBarItem1"
        '
        'ClearFilterBarItem1
        '
        Me.ClearFilterBarItem1.Id = 61
        Me.ClearFilterBarItem1.Name = "ClearFilterBarItem1"
        '
        'MasterFilterBarItem1
        '
        Me.MasterFilterBarItem1.Id = 62
        Me.MasterFilterBarItem1.Name = "MasterFilterBarItem1"
        '
        'MultipleValuesMasterFilterBarItem1
        '
        Me.MultipleValuesMasterFilterBarItem1.Id = 63
        Me.MultipleValuesMasterFilterBarItem1.Name = "MultipleValuesMasterFilterBarItem1"
        '
        'DrillDownBarItem1
        '
        Me.DrillDownBarItem1.Id = 64
        Me.DrillDownBarItem1.Name = "DrillDownBarItem1"
        '
        'GroupMasterFilterBarItem1
        '
        Me.GroupMasterFilterBarItem1.Id = 65
        Me.GroupMasterFilterBarItem1.Name = "GroupMasterFilterBarItem1"
        '
        'GroupIgnoreMasterFilterBarItem1
        '
        Me.GroupIgnoreMasterFilterBarItem1.Id = 66
        Me.GroupIgnoreMasterFilterBarItem1.Name = "GroupIgnoreMasterFilterBarItem1"
        '
        'IgnoreMasterFiltersBarItem1
        '
        Me.IgnoreMasterFiltersBarItem1.Id = 67
        Me.IgnoreMasterFiltersBarItem1.Name = "IgnoreMasterFiltersBarItem1"
        '
        'CrossDataSourceFilteringBarItem1
        '
        Me.CrossDataSourceFilteringBarItem1.Id = 68
        Me.CrossDataSourceFilteringBarItem1.Name = "CrossDataSourceFilteringBarItem1"
        '
        'ChartTargetDimensionsArgumentsBarItem1
        '
        Me.ChartTargetDimensionsArgumentsBarItem1.Id = 69
        Me.ChartTargetDimensionsArgumentsBarItem1.Name = "ChartTargetDimensionsArgumentsBarItem1"
        '
        'ChartTargetDimensionsSeriesBarItem1
        '
        Me.ChartTargetDimensionsSeriesBarItem1.Id = 70
        Me.ChartTargetDimensionsSeriesBarItem1.Name = "ChartTargetDimensionsSeriesBarItem1"
        '
        'PieTargetDimensionsArgumentsBarItem1
        '
        Me.PieTargetDimensionsArgumentsBarItem1.Id = 71
        Me.PieTargetDimensionsArgumentsBarItem1.Name = "PieTargetDimensionsArgumentsBarItem1"
        '
        'PieTargetDimensionsSeriesBarItem1
        '
        Me.PieTargetDimensionsSeriesBarItem1.Id = 72
        Me.PieTargetDimensionsSeriesBarItem1.Name = "PieTargetDimensionsSeriesBarItem1"
        '
        'GeoPointMapClusterizationBarItem1
        '
        Me.GeoPointMapClusterizationBarItem1.Id = 73
        Me.GeoPointMapClusterizationBarItem1.Name = "GeoPointMapClusterizationBarItem1"
        '
        'ShowItemCaptionBarItem1
        '
        Me.ShowItemCaptionBarItem1.Id = 74
        Me.ShowItemCaptionBarItem1.Name = "ShowItemCaptionBarItem1"
        '
        'EditItemNamesBarItem1
        '
        Me.EditItemNamesBarItem1.Id = 75
        Me.EditItemNamesBarItem1.Name = "EditItemNamesBarItem1"
        '
        'ContentAutoArrangeBarItem1
        '
        Me.ContentAutoArrangeBarItem1.Id = 76
        Me.ContentAutoArrangeBarItem1.Name = "ContentAutoArrangeBarItem1"
        '
        'ContentArrangeInColumnsBarItem1
        '
        Me.ContentArrangeInColumnsBarItem1.Id = 77
        Me.ContentArrangeInColumnsBarItem1.Name = "ContentArrangeInColumnsBarItem1"
        '
        'ContentArrangeInRowsBarItem1
        '
        Me.ContentArrangeInRowsBarItem1.Id = 78
        Me.ContentArrangeInRowsBarItem1.Name = "ContentArrangeInRowsBarItem1"
        '
        'ContentArrangementCountBarItem1
        '
        Me.ContentArrangementCountBarItem1.Edit = Me.RepositoryItemSpinEdit1
        Me.ContentArrangementCountBarItem1.Id = 79
        Me.ContentArrangementCountBarItem1.Name = "ContentArrangementCountBarItem1"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.IsFloatValue = False
        Me.RepositoryItemSpinEdit1.Mask.EditMask = "N00"
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'GridHorizontalLinesBarItem1
        '
        Me.GridHorizontalLinesBarItem1.Id = 80
        Me.GridHorizontalLinesBarItem1.Name = "GridHorizontalLinesBarItem1"
        '
        'GridVerticalLinesBarItem1
        '
        Me.GridVerticalLinesBarItem1.Id = 81
        Me.GridVerticalLinesBarItem1.Name = "GridVerticalLinesBarItem1"
        '
        'GridBandedRowsBarItem1
        '
        Me.GridBandedRowsBarItem1.Id = 82
        Me.GridBandedRowsBarItem1.Name = "GridBandedRowsBarItem1"
        '
        'GridMergeCellsBarItem1
        '
        Me.GridMergeCellsBarItem1.Id = 83
        Me.GridMergeCellsBarItem1.Name = "GridMergeCellsBarItem1"
        '
        'GridColumnHeadersBarItem1
        '
        Me.GridColumnHeadersBarItem1.Id = 84
        Me.GridColumnHeadersBarItem1.Name = "GridColumnHeadersBarItem1"
        '
        'GridWordWrapBarItem1
        '
        Me.GridWordWrapBarItem1.Id = 85
        Me.GridWordWrapBarItem1.Name = "GridWordWrapBarItem1"
        '
        'GridAutoFitToContentsColumnWidthModeBarItem1
        '
        Me.GridAutoFitToContentsColumnWidthModeBarItem1.Id = 86
        Me.GridAutoFitToContentsColumnWidthModeBarItem1.Name = "GridAutoFitToContentsColumnWidthModeBarItem1"
        '
        'GridAutoFitToGridColumnWidthModeBarItem1
        '
        Me.GridAutoFitToGridColumnWidthModeBarItem1.Id = 87
        Me.GridAutoFitToGridColumnWidthModeBarItem1.Name = "GridAutoFitToGridColumnWidthModeBarItem1"
        '
        'ManualGridColumnWidthModeBarItem1
        '
        Me.ManualGridColumnWidthModeBarItem1.Id = 88
        Me.ManualGridColumnWidthModeBarItem1.Name = "ManualGridColumnWidthModeBarItem1"
        '
        'ChartRotateBarItem1
        '
        Me.ChartRotateBarItem1.Id = 89
        Me.ChartRotateBarItem1.Name = "ChartRotateBarItem1"
        '
        'ChartXAxisSettingsBarItem1
        '
        Me.ChartXAxisSettingsBarItem1.Id = 90
        Me.ChartXAxisSettingsBarItem1.Name = "ChartXAxisSettingsBarItem1"
        '
        'ChartYAxisSettingsBarItem1
        '
        Me.ChartYAxisSettingsBarItem1.Id = 91
        Me.ChartYAxisSettingsBarItem1.Name = "ChartYAxisSettingsBarItem1"
        '
        'ChartShowLegendBarItem1
        '
        Me.ChartShowLegendBarItem1.Id = 92
        Me.ChartShowLegendBarItem1.Name = "ChartShowLegendBarItem1"
        '
        'GalleryChartLegendPositionItem1
        '
        Me.GalleryChartLegendPositionItem1.Gallery.ColumnCount = 3
        GalleryItemGroup5.Caption = "Inside Horizontal"
        GalleryItemGroup6.Caption = "Inside Vertical"
        GalleryItemGroup7.Caption = "Outside Horizontal"
        GalleryItemGroup8.Caption = "Outside Vertical"
        Me.GalleryChartLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup5, GalleryItemGroup6, GalleryItemGroup7, GalleryItemGroup8})
        Me.GalleryChartLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryChartLegendPositionItem1.Gallery.RowCount = 8
        Me.GalleryChartLegendPositionItem1.Id = 93
        Me.GalleryChartLegendPositionItem1.Name = "GalleryChartLegendPositionItem1"
        '
        'GalleryChartSeriesTypeItem1
        '
        GalleryItemGroup9.Caption = "Bar"
        ChartSeriesTypeGalleryItem1.Hint = "Bar"
        ChartSeriesTypeGalleryItem1.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem23.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem1.SeriesTypeCaption = "Bar"
        ChartSeriesTypeGalleryItem2.Hint = "Stacked Bar"
        ChartSeriesTypeGalleryItem2.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem24.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem2.SeriesTypeCaption = "Stacked Bar"
        ChartSeriesTypeGalleryItem3.Hint = "Full-Stacked Bar"
        ChartSeriesTypeGalleryItem3.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem25.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem3.SeriesTypeCaption = "Full-Stacked Bar"
        GalleryItemGroup9.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem1, ChartSeriesTypeGalleryItem2, ChartSeriesTypeGalleryItem3})
        GalleryItemGroup10.Caption = "Point / Line"
        ChartSeriesTypeGalleryItem4.Hint = "Point"
        ChartSeriesTypeGalleryItem4.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem26.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem4.SeriesTypeCaption = "Point"
        ChartSeriesTypeGalleryItem5.Hint = "Line"
        ChartSeriesTypeGalleryItem5.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem27.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem5.SeriesTypeCaption = "Line"
        ChartSeriesTypeGalleryItem6.Hint = "Stacked Line"
        ChartSeriesTypeGalleryItem6.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem28.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem6.SeriesTypeCaption = "Stacked Line"
        ChartSeriesTypeGalleryItem7.Hint = "Full-Stacked Line"
        ChartSeriesTypeGalleryItem7.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem29.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem7.SeriesTypeCaption = "Full-Stacked Line"
        ChartSeriesTypeGalleryItem8.Hint = "Step Line"
        ChartSeriesTypeGalleryItem8.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem30.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem8.SeriesTypeCaption = "Step Line"
        ChartSeriesTypeGalleryItem9.Hint = "Spline"
        ChartSeriesTypeGalleryItem9.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem31.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem9.SeriesTypeCaption = "Spline"
        GalleryItemGroup10.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem4, ChartSeriesTypeGalleryItem5, ChartSeriesTypeGalleryItem6, ChartSeriesTypeGalleryItem7, ChartSeriesTypeGalleryItem8, ChartSeriesTypeGalleryItem9})
        GalleryItemGroup11.Caption = "Area"
        ChartSeriesTypeGalleryItem10.Hint = "Area"
        ChartSeriesTypeGalleryItem10.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem32.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem10.SeriesTypeCaption = "Area"
        ChartSeriesTypeGalleryItem11.Hint = "Stacked Area"
        ChartSeriesTypeGalleryItem11.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem33.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem11.SeriesTypeCaption = "Stacked Area"
        ChartSeriesTypeGalleryItem12.Hint = "Full-Stacked Area"
        ChartSeriesTypeGalleryItem12.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem34.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem12.SeriesTypeCaption = "Full-Stacked Area"
        ChartSeriesTypeGalleryItem13.Hint = "Step Area"
        ChartSeriesTypeGalleryItem13.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem35.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem13.SeriesTypeCaption = "Step Area"
        ChartSeriesTypeGalleryItem14.Hint = "Spline Area"
        ChartSeriesTypeGalleryItem14.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem36.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem14.SeriesTypeCaption = "Spline Area"
        ChartSeriesTypeGalleryItem15.Hint = "Stacked Spline Area"
        ChartSeriesTypeGalleryItem15.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem37.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem15.SeriesTypeCaption = "Stacked Spline Area"
        ChartSeriesTypeGalleryItem16.Hint = "Full-Stacked Spline Area"
        ChartSeriesTypeGalleryItem16.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem38.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem16.SeriesTypeCaption = "Full-Stacked Spline Area"
        GalleryItemGroup11.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem10, ChartSeriesTypeGalleryItem11, ChartSeriesTypeGalleryItem12, ChartSeriesTypeGalleryItem13, ChartSeriesTypeGalleryItem14, ChartSeriesTypeGalleryItem15, ChartSeriesTypeGalleryItem16})
        GalleryItemGroup12.Caption = "Range"
        ChartSeriesTypeGalleryItem17.Hint = "Range Bar Side-by-Side"
        ChartSeriesTypeGalleryItem17.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem39.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem17.SeriesTypeCaption = "Range Bar Side-by-Side"
        ChartSeriesTypeGalleryItem18.Hint = "Range Area"
        ChartSeriesTypeGalleryItem18.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem40.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem18.SeriesTypeCaption = "Range Area"
        GalleryItemGroup12.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem17, ChartSeriesTypeGalleryItem18})
        GalleryItemGroup13.Caption = "Bubble"
        ChartSeriesTypeGalleryItem19.Hint = "Bubble"
        ChartSeriesTypeGalleryItem19.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem41.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem19.SeriesTypeCaption = "Bubble"
        GalleryItemGroup13.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem19})
        GalleryItemGroup14.Caption = "Financial"
        ChartSeriesTypeGalleryItem20.Hint = "High-Low-Close"
        ChartSeriesTypeGalleryItem20.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem42.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem20.SeriesTypeCaption = "High-Low-Close"
        ChartSeriesTypeGalleryItem21.Hint = "Open-High-Low-Close (Candle Stick)"
        ChartSeriesTypeGalleryItem21.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem43.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem21.SeriesTypeCaption = "Open-High-Low-Close (Candle Stick)"
        ChartSeriesTypeGalleryItem22.Hint = "Open-High-Low-Close (Stock)"
        ChartSeriesTypeGalleryItem22.Image = CType(resources.GetObject("ChartSeriesTypeGalleryItem44.Image"), System.Drawing.Image)
        ChartSeriesTypeGalleryItem22.SeriesTypeCaption = "Open-High-Low-Close (Stock)"
        GalleryItemGroup14.Items.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItem() {ChartSeriesTypeGalleryItem20, ChartSeriesTypeGalleryItem21, ChartSeriesTypeGalleryItem22})
        Me.GalleryChartSeriesTypeItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup9, GalleryItemGroup10, GalleryItemGroup11, GalleryItemGroup12, GalleryItemGroup13, GalleryItemGroup14})
        Me.GalleryChartSeriesTypeItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryChartSeriesTypeItem1.Gallery.RowCount = 8
        Me.GalleryChartSeriesTypeItem1.Id = 94
        Me.GalleryChartSeriesTypeItem1.Name = "GalleryChartSeriesTypeItem1"
        '
        'PieLabelsDataLabelsBarItem1
        '
        Me.PieLabelsDataLabelsBarItem1.Id = 95
        Me.PieLabelsDataLabelsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1)})
        Me.PieLabelsDataLabelsBarItem1.Name = "PieLabelsDataLabelsBarItem1"
        Me.PieLabelsDataLabelsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PieLabelsDataLabelsNoneBarItem1
        '
        Me.PieLabelsDataLabelsNoneBarItem1.Id = 96
        Me.PieLabelsDataLabelsNoneBarItem1.Name = "PieLabelsDataLabelsNoneBarItem1"
        '
        'PieLabelsDataLabelArgumentBarItem1
        '
        Me.PieLabelsDataLabelArgumentBarItem1.Id = 97
        Me.PieLabelsDataLabelArgumentBarItem1.Name = "PieLabelsDataLabelArgumentBarItem1"
        '
        'PieLabelsDataLabelsValueBarItem1
        '
        Me.PieLabelsDataLabelsValueBarItem1.Id = 98
        Me.PieLabelsDataLabelsValueBarItem1.Name = "PieLabelsDataLabelsValueBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndValueBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Id = 99
        Me.PieLabelsDataLabelsArgumentAndValueBarItem1.Name = "PieLabelsDataLabelsArgumentAndValueBarItem1"
        '
        'PieLabelsDataLabelsPercentBarItem1
        '
        Me.PieLabelsDataLabelsPercentBarItem1.Id = 100
        Me.PieLabelsDataLabelsPercentBarItem1.Name = "PieLabelsDataLabelsPercentBarItem1"
        '
        'PieLabelsDataLabelsValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Id = 101
        Me.PieLabelsDataLabelsValueAndPercentBarItem1.Name = "PieLabelsDataLabelsValueAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Id = 102
        Me.PieLabelsDataLabelsArgumentAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentAndPercentBarItem1"
        '
        'PieLabelsDataLabelsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Id = 103
        Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1.Name = "PieLabelsDataLabelsArgumentValueAndPercentBarItem1"
        '
        'PieTooltipsBarItem1
        '
        Me.PieTooltipsBarItem1.Id = 104
        Me.PieTooltipsBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndValueBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsValueAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentAndPercentBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1)})
        Me.PieTooltipsBarItem1.Name = "PieTooltipsBarItem1"
        Me.PieTooltipsBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PieLabelsTooltipsNoneBarItem1
        '
        Me.PieLabelsTooltipsNoneBarItem1.Id = 105
        Me.PieLabelsTooltipsNoneBarItem1.Name = "PieLabelsTooltipsNoneBarItem1"
        '
        'PieLabelsTooltipsArgumentBarItem1
        '
        Me.PieLabelsTooltipsArgumentBarItem1.Id = 106
        Me.PieLabelsTooltipsArgumentBarItem1.Name = "PieLabelsTooltipsArgumentBarItem1"
        '
        'PieLabelsTooltipsValueBarItem1
        '
        Me.PieLabelsTooltipsValueBarItem1.Id = 107
        Me.PieLabelsTooltipsValueBarItem1.Name = "PieLabelsTooltipsValueBarItem1"
        '
        'PieLabelsTooltipsArgumentAndValueBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Id = 108
        Me.PieLabelsTooltipsArgumentAndValueBarItem1.Name = "PieLabelsTooltipsArgumentAndValueBarItem1"
        '
        'PieLabelsTooltipsPercentBarItem1
        '
        Me.PieLabelsTooltipsPercentBarItem1.Id = 109
        Me.PieLabelsTooltipsPercentBarItem1.Name = "PieLabelsTooltipsPercentBarItem1"
        '
        'PieLabelsTooltipsValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Id = 110
        Me.PieLabelsTooltipsValueAndPercentBarItem1.Name = "PieLabelsTooltipsValueAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Id = 111
        Me.PieLabelsTooltipsArgumentAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentAndPercentBarItem1"
        '
        'PieLabelsTooltipsArgumentValueAndPercentBarItem1
        '
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Id = 112
        Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1.Name = "PieLabelsTooltipsArgumentValueAndPercentBarItem1"
        '
        'PieStylePieBarItem1
        '
        Me.PieStylePieBarItem1.Id = 113
        Me.PieStylePieBarItem1.Name = "PieStylePieBarItem1"
        '
        'PieStyleDonutBarItem1
        '
        Me.PieStyleDonutBarItem1.Id = 114
        Me.PieStyleDonutBarItem1.Name = "PieStyleDonutBarItem1"
        '
        'PieShowCaptionsBarItem1
        '
        Me.PieShowCaptionsBarItem1.Id = 115
        Me.PieShowCaptionsBarItem1.Name = "PieShowCaptionsBarItem1"
        '
        'GaugeStyleFullCircularBarItem1
        '
        Me.GaugeStyleFullCircularBarItem1.Id = 116
        Me.GaugeStyleFullCircularBarItem1.Name = "GaugeStyleFullCircularBarItem1"
        '
        'GaugeStyleHalfCircularBarItem1
        '
        Me.GaugeStyleHalfCircularBarItem1.Id = 117
        Me.GaugeStyleHalfCircularBarItem1.Name = "GaugeStyleHalfCircularBarItem1"
        '
        'GaugeStyleLeftQuarterCircularBarItem1
        '
        Me.GaugeStyleLeftQuarterCircularBarItem1.Id = 118
        Me.GaugeStyleLeftQuarterCircularBarItem1.Name = "GaugeStyleLeftQuarterCircularBarItem1"
        '
        'GaugeStyleRightQuarterCircularBarItem1
        '
        Me.GaugeStyleRightQuarterCircularBarItem1.Id = 119
        Me.GaugeStyleRightQuarterCircularBarItem1.Name = "GaugeStyleRightQuarterCircularBarItem1"
        '
        'GaugeStyleThreeForthCircularBarItem1
        '
        Me.GaugeStyleThreeForthCircularBarItem1.Id = 120
        Me.GaugeStyleThreeForthCircularBarItem1.Name = "GaugeStyleThreeForthCircularBarItem1"
        '
        'GaugeStyleLinearHorizontalBarItem1
        '
        Me.GaugeStyleLinearHorizontalBarItem1.Id = 121
        Me.GaugeStyleLinearHorizontalBarItem1.Name = "GaugeStyleLinearHorizontalBarItem1"
        '
        'GaugeStyleLinearVerticalBarItem1
        '
        Me.GaugeStyleLinearVerticalBarItem1.Id = 122
        Me.GaugeStyleLinearVerticalBarItem1.Name = "GaugeStyleLinearVerticalBarItem1"
        '
        'GaugeShowCaptionsBarItem1
        '
        Me.GaugeShowCaptionsBarItem1.Id = 123
        Me.GaugeShowCaptionsBarItem1.Name = "GaugeShowCaptionsBarItem1"
        '
        'ImageLoadBarItem1
        '
        Me.ImageLoadBarItem1.Id = 124
        Me.ImageLoadBarItem1.Name = "ImageLoadBarItem1"
        '
        'ImageImportBarItem1
        '
        Me.ImageImportBarItem1.Id = 125
        Me.ImageImportBarItem1.Name = "ImageImportBarItem1"
        '
        'ImageSizeModeClipBarItem1
        '
        Me.ImageSizeModeClipBarItem1.Id = 126
        Me.ImageSizeModeClipBarItem1.Name = "ImageSizeModeClipBarItem1"
        '
        'ImageSizeModeStretchBarItem1
        '
        Me.ImageSizeModeStretchBarItem1.Id = 127
        Me.ImageSizeModeStretchBarItem1.Name = "ImageSizeModeStretchBarItem1"
        '
        'ImageSizeModeSqueezeBarItem1
        '
        Me.ImageSizeModeSqueezeBarItem1.Id = 128
        Me.ImageSizeModeSqueezeBarItem1.Name = "ImageSizeModeSqueezeBarItem1"
        '
        'ImageSizeModeZoomBarItem1
        '
        Me.ImageSizeModeZoomBarItem1.Id = 129
        Me.ImageSizeModeZoomBarItem1.Name = "ImageSizeModeZoomBarItem1"
        '
        'ImageAlignmentTopLeftBarItem1
        '
        Me.ImageAlignmentTopLeftBarItem1.Id = 130
        Me.ImageAlignmentTopLeftBarItem1.Name = "ImageAlignmentTopLeftBarItem1"
        Me.ImageAlignmentTopLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterLeftBarItem1
        '
        Me.ImageAlignmentCenterLeftBarItem1.Id = 131
        Me.ImageAlignmentCenterLeftBarItem1.Name = "ImageAlignmentCenterLeftBarItem1"
        Me.ImageAlignmentCenterLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomLeftBarItem1
        '
        Me.ImageAlignmentBottomLeftBarItem1.Id = 132
        Me.ImageAlignmentBottomLeftBarItem1.Name = "ImageAlignmentBottomLeftBarItem1"
        Me.ImageAlignmentBottomLeftBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopCenterBarItem1
        '
        Me.ImageAlignmentTopCenterBarItem1.Id = 133
        Me.ImageAlignmentTopCenterBarItem1.Name = "ImageAlignmentTopCenterBarItem1"
        Me.ImageAlignmentTopCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterCenterBarItem1
        '
        Me.ImageAlignmentCenterCenterBarItem1.Id = 134
        Me.ImageAlignmentCenterCenterBarItem1.Name = "ImageAlignmentCenterCenterBarItem1"
        Me.ImageAlignmentCenterCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomCenterBarItem1
        '
        Me.ImageAlignmentBottomCenterBarItem1.Id = 135
        Me.ImageAlignmentBottomCenterBarItem1.Name = "ImageAlignmentBottomCenterBarItem1"
        Me.ImageAlignmentBottomCenterBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentTopRightBarItem1
        '
        Me.ImageAlignmentTopRightBarItem1.Id = 136
        Me.ImageAlignmentTopRightBarItem1.Name = "ImageAlignmentTopRightBarItem1"
        Me.ImageAlignmentTopRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentCenterRightBarItem1
        '
        Me.ImageAlignmentCenterRightBarItem1.Id = 137
        Me.ImageAlignmentCenterRightBarItem1.Name = "ImageAlignmentCenterRightBarItem1"
        Me.ImageAlignmentCenterRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'ImageAlignmentBottomRightBarItem1
        '
        Me.ImageAlignmentBottomRightBarItem1.Id = 138
        Me.ImageAlignmentBottomRightBarItem1.Name = "ImageAlignmentBottomRightBarItem1"
        Me.ImageAlignmentBottomRightBarItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'TextBoxEditTextBarItem1
        '
        Me.TextBoxEditTextBarItem1.Id = 139
        Me.TextBoxEditTextBarItem1.Name = "TextBoxEditTextBarItem1"
        '
        'RangeFilterLineSeriesTypeBarItem1
        '
        Me.RangeFilterLineSeriesTypeBarItem1.Id = 140
        Me.RangeFilterLineSeriesTypeBarItem1.Name = "RangeFilterLineSeriesTypeBarItem1"
        '
        'RangeFilterStackedLineSeriesTypeBarItem1
        '
        Me.RangeFilterStackedLineSeriesTypeBarItem1.Id = 141
        Me.RangeFilterStackedLineSeriesTypeBarItem1.Name = "RangeFilterStackedLineSeriesTypeBarItem1"
        '
        'RangeFilterFullStackedLineSeriesTypeBarItem1
        '
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1.Id = 142
        Me.RangeFilterFullStackedLineSeriesTypeBarItem1.Name = "RangeFilterFullStackedLineSeriesTypeBarItem1"
        '
        'RangeFilterAreaSeriesTypeBarItem1
        '
        Me.RangeFilterAreaSeriesTypeBarItem1.Id = 143
        Me.RangeFilterAreaSeriesTypeBarItem1.Name = "RangeFilterAreaSeriesTypeBarItem1"
        '
        'RangeFilterStackedAreaSeriesTypeBarItem1
        '
        Me.RangeFilterStackedAreaSeriesTypeBarItem1.Id = 144
        Me.RangeFilterStackedAreaSeriesTypeBarItem1.Name = "RangeFilterStackedAreaSeriesTypeBarItem1"
        '
        'RangeFilterFullStackedAreaSeriesTypeBarItem1
        '
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1.Id = 145
        Me.RangeFilterFullStackedAreaSeriesTypeBarItem1.Name = "RangeFilterFullStackedAreaSeriesTypeBarItem1"
        '
        'PivotInitialStateBarItem1
        '
        Me.PivotInitialStateBarItem1.Id = 146
        Me.PivotInitialStateBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PivotAutoExpandColumnBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PivotAutoExpandRowBarItem1)})
        Me.PivotInitialStateBarItem1.Name = "PivotInitialStateBarItem1"
        Me.PivotInitialStateBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'PivotAutoExpandColumnBarItem1
        '
        Me.PivotAutoExpandColumnBarItem1.Id = 147
        Me.PivotAutoExpandColumnBarItem1.Name = "PivotAutoExpandColumnBarItem1"
        '
        'PivotAutoExpandRowBarItem1
        '
        Me.PivotAutoExpandRowBarItem1.Id = 148
        Me.PivotAutoExpandRowBarItem1.Name = "PivotAutoExpandRowBarItem1"
        '
        'ComboBoxStandardTypeBarItem1
        '
        Me.ComboBoxStandardTypeBarItem1.Id = 149
        Me.ComboBoxStandardTypeBarItem1.Name = "ComboBoxStandardTypeBarItem1"
        '
        'ComboBoxCheckedTypeBarItem1
        '
        Me.ComboBoxCheckedTypeBarItem1.Id = 150
        Me.ComboBoxCheckedTypeBarItem1.Name = "ComboBoxCheckedTypeBarItem1"
        '
        'ListBoxCheckedTypeBarItem1
        '
        Me.ListBoxCheckedTypeBarItem1.Id = 151
        Me.ListBoxCheckedTypeBarItem1.Name = "ListBoxCheckedTypeBarItem1"
        '
        'ListBoxRadioTypeBarItem1
        '
        Me.ListBoxRadioTypeBarItem1.Id = 152
        Me.ListBoxRadioTypeBarItem1.Name = "ListBoxRadioTypeBarItem1"
        '
        'TreeViewAutoExpandBarItem1
        '
        Me.TreeViewAutoExpandBarItem1.Id = 153
        Me.TreeViewAutoExpandBarItem1.Name = "TreeViewAutoExpandBarItem1"
        '
        'FilterElementShowAllValueBarItem1
        '
        Me.FilterElementShowAllValueBarItem1.Id = 154
        Me.FilterElementShowAllValueBarItem1.Name = "FilterElementShowAllValueBarItem1"
        '
        'MapLoadBarItem1
        '
        Me.MapLoadBarItem1.Id = 155
        Me.MapLoadBarItem1.Name = "MapLoadBarItem1"
        '
        'MapImportBarItem1
        '
        Me.MapImportBarItem1.Id = 156
        Me.MapImportBarItem1.Name = "MapImportBarItem1"
        '
        'MapDefaultShapefileBarItem1
        '
        Me.MapDefaultShapefileBarItem1.Id = 157
        Me.MapDefaultShapefileBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MapWorldCountriesBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapEuropeBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapAsiaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapNorthAmericaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapSouthAmericaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapAfricaBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapUSABarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MapCanadaBarItem1)})
        Me.MapDefaultShapefileBarItem1.Name = "MapDefaultShapefileBarItem1"
        Me.MapDefaultShapefileBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'MapWorldCountriesBarItem1
        '
        Me.MapWorldCountriesBarItem1.Id = 158
        Me.MapWorldCountriesBarItem1.Name = "MapWorldCountriesBarItem1"
        '
        'MapEuropeBarItem1
        '
        Me.MapEuropeBarItem1.Id = 159
        Me.MapEuropeBarItem1.Name = "MapEuropeBarItem1"
        '
        'MapAsiaBarItem1
        '
        Me.MapAsiaBarItem1.Id = 160
        Me.MapAsiaBarItem1.Name = "MapAsiaBarItem1"
        '
        'MapNorthAmericaBarItem1
        '
        Me.MapNorthAmericaBarItem1.Id = 161
        Me.MapNorthAmericaBarItem1.Name = "MapNorthAmericaBarItem1"
        '
        'MapSouthAmericaBarItem1
        '
        Me.MapSouthAmericaBarItem1.Id = 162
        Me.MapSouthAmericaBarItem1.Name = "MapSouthAmericaBarItem1"
        '
        'MapAfricaBarItem1
        '
        Me.MapAfricaBarItem1.Id = 163
        Me.MapAfricaBarItem1.Name = "MapAfricaBarItem1"
        '
        'MapUSABarItem1
        '
        Me.MapUSABarItem1.Id = 164
        Me.MapUSABarItem1.Name = "MapUSABarItem1"
        '
        'MapCanadaBarItem1
        '
        Me.MapCanadaBarItem1.Id = 165
        Me.MapCanadaBarItem1.Name = "MapCanadaBarItem1"
        '
        'MapLockNavigationBarItem1
        '
        Me.MapLockNavigationBarItem1.Id = 166
        Me.MapLockNavigationBarItem1.Name = "MapLockNavigationBarItem1"
        '
        'MapFullExtentBarItem1
        '
        Me.MapFullExtentBarItem1.Id = 167
        Me.MapFullExtentBarItem1.Name = "MapFullExtentBarItem1"
        '
        'ChoroplethMapShapeLabelsAttributeBarItem1
        '
        Me.ChoroplethMapShapeLabelsAttributeBarItem1.Id = 168
        Me.ChoroplethMapShapeLabelsAttributeBarItem1.Name = "ChoroplethMapShapeLabelsAttributeBarItem1"
        '
        'MapShapeTitleAttributeBarItem1
        '
        Me.MapShapeTitleAttributeBarItem1.Id = 169
        Me.MapShapeTitleAttributeBarItem1.Name = "MapShapeTitleAttributeBarItem1"
        '
        'MapShowLegendBarItem1
        '
        Me.MapShowLegendBarItem1.Id = 170
        Me.MapShowLegendBarItem1.Name = "MapShowLegendBarItem1"
        '
        'GalleryMapLegendPositionItem1
        '
        Me.GalleryMapLegendPositionItem1.Gallery.ColumnCount = 3
        GalleryItemGroup15.Caption = "Vertical"
        GalleryItemGroup16.Caption = "Horizontal"
        Me.GalleryMapLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup15, GalleryItemGroup16})
        Me.GalleryMapLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryMapLegendPositionItem1.Gallery.RowCount = 4
        Me.GalleryMapLegendPositionItem1.Id = 171
        Me.GalleryMapLegendPositionItem1.Name = "GalleryMapLegendPositionItem1"
        '
        'ChangeWeightedLegendTypeBarItem1
        '
        Me.ChangeWeightedLegendTypeBarItem1.Id = 172
        Me.ChangeWeightedLegendTypeBarItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendNoneBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendLinearBarItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.WeightedLegendNestedBarItem1)})
        Me.ChangeWeightedLegendTypeBarItem1.Name = "ChangeWeightedLegendTypeBarItem1"
        Me.ChangeWeightedLegendTypeBarItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'WeightedLegendNoneBarItem1
        '
        Me.WeightedLegendNoneBarItem1.Id = 173
        Me.WeightedLegendNoneBarItem1.Name = "WeightedLegendNoneBarItem1"
        '
        'WeightedLegendLinearBarItem1
        '
        Me.WeightedLegendLinearBarItem1.Id = 174
        Me.WeightedLegendLinearBarItem1.Name = "WeightedLegendLinearBarItem1"
        '
        'WeightedLegendNestedBarItem1
        '
        Me.WeightedLegendNestedBarItem1.Id = 175
        Me.WeightedLegendNestedBarItem1.Name = "WeightedLegendNestedBarItem1"
        '
        'GalleryWeightedLegendPositionItem1
        '
        Me.GalleryWeightedLegendPositionItem1.Gallery.ColumnCount = 3
        GalleryItemGroup17.Caption = "Position"
        Me.GalleryWeightedLegendPositionItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup17})
        Me.GalleryWeightedLegendPositionItem1.Gallery.ImageSize = New System.Drawing.Size(32, 32)
        Me.GalleryWeightedLegendPositionItem1.Gallery.RowCount = 2
        Me.GalleryWeightedLegendPositionItem1.Id = 176
        Me.GalleryWeightedLegendPositionItem1.Name = "GalleryWeightedLegendPositionItem1"
        '
        'PieMapIsWeightedBarItem1
        '
        Me.PieMapIsWeightedBarItem1.Id = 177
        Me.PieMapIsWeightedBarItem1.Name = "PieMapIsWeightedBarItem1"
        '
        'UseGlobalColorsBarItem1
        '
        Me.UseGlobalColorsBarItem1.Id = 178
        Me.UseGlobalColorsBarItem1.Name = "UseGlobalColorsBarItem1"
        '
        'UseLocalColorsBarItem1
        '
        Me.UseLocalColorsBarItem1.Id = 179
        Me.UseLocalColorsBarItem1.Name = "UseLocalColorsBarItem1"
        '
        'EditActualColorsBarItem1
        '
        Me.EditActualColorsBarItem1.Id = 180
        Me.EditActualColorsBarItem1.Name = "EditActualColorsBarItem1"
        '
        'ChartToolsRibbonPageCategory1
        '
        Me.ChartToolsRibbonPageCategory1.Control = Me.DashboardDesigner1
        Me.ChartToolsRibbonPageCategory1.Name = "ChartToolsRibbonPageCategory1"
        Me.ChartToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DashboardItemDesignRibbonPage2})
        Me.ChartToolsRibbonPageCategory1.Visible = False
        '
        'DashboardItemDesignRibbonPage2
        '
        Me.DashboardItemDesignRibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ColoringOptionsRibbonPageGroup1})
        Me.DashboardItemDesignRibbonPage2.Name = "DashboardItemDesignRibbonPage2"
        Me.DashboardItemDesignRibbonPage2.Visible = False
        '
        'ColoringOptionsRibbonPageGroup1
        '
        Me.ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.UseGlobalColorsBarItem1)
        Me.ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.UseLocalColorsBarItem1)
        Me.ColoringOptionsRibbonPageGroup1.ItemLinks.Add(Me.EditActualColorsBarItem1)
        Me.ColoringOptionsRibbonPageGroup1.Name = "ColoringOptionsRibbonPageGroup1"
        '
        'DashboardPopupMenu1
        '
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ShowItemCaptionBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DuplicateItemBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DeleteItemBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ConvertDashboardItemTypeBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.RemoveDataItemsBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.TransposeItemBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.EditItemNamesBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.DeleteGroupBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.EditFilterBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ClearFilterBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapLoadBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapImportBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapDefaultShapefileBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.MapFullExtentBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ImageLoadBarItem1, True)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.ImageImportBarItem1)
        Me.DashboardPopupMenu1.ItemLinks.Add(Me.TextBoxEditTextBarItem1, True)
        Me.DashboardPopupMenu1.Name = "DashboardPopupMenu1"
        Me.DashboardPopupMenu1.Ribbon = Me.RibbonControl1
        '
        'DashboardBarController1
        '
        Me.DashboardBarController1.BarItems.Add(Me.FileNewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FileOpenBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FileSaveAsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UndoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RedoBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.NewDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RenameDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteDataSourceBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ServerModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.AddCalculatedFieldBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardParametersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditDataSourceFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ClearDataSourceFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPivotBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGridBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPiesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGaugesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertCardsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertChoroplethMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGeoPointMapBarSubItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGeoPointMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertBubbleMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertPieMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertRangeFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertFilterElementSubItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertComboBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertListBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertTreeViewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertImageBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertTextBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.InsertGroupBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DuplicateItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertDashboardItemTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPivotBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGridBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChartBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGaugeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToCardBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToChoroplethMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertGeoPointMapBaseBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToGeoPointMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToBubbleMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToPieMapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToRangeFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToComboBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToListBoxBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ConvertToTreeViewBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RemoveDataItemsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TransposeItemBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DeleteGroupBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardTitleBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.SetCurrencyCultureBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardColorSchemeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DashboardSkinsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ClearFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MultipleValuesMasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.DrillDownBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GroupMasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GroupIgnoreMasterFilterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.IgnoreMasterFiltersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.CrossDataSourceFilteringBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartTargetDimensionsArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartTargetDimensionsSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieTargetDimensionsArgumentsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieTargetDimensionsSeriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GeoPointMapClusterizationBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ShowItemCaptionBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditItemNamesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentAutoArrangeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangeInColumnsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangeInRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ContentArrangementCountBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridHorizontalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridVerticalLinesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridBandedRowsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridMergeCellsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridColumnHeadersBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridWordWrapBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridAutoFitToContentsColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GridAutoFitToGridColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ManualGridColumnWidthModeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartRotateBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartXAxisSettingsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartYAxisSettingsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChartShowLegendBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryChartLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryChartSeriesTypeItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsDataLabelsArgumentValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieTooltipsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentAndValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieLabelsTooltipsArgumentValueAndPercentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieStylePieBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieStyleDonutBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieShowCaptionsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleFullCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleHalfCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLeftQuarterCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleRightQuarterCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleThreeForthCircularBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLinearHorizontalBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeStyleLinearVerticalBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GaugeShowCaptionsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageLoadBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageImportBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeClipBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeStretchBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeSqueezeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageSizeModeZoomBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomLeftBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomCenterBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentTopRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentCenterRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ImageAlignmentBottomRightBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TextBoxEditTextBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterStackedLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterFullStackedLineSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterStackedAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.RangeFilterFullStackedAreaSeriesTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotInitialStateBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotAutoExpandColumnBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PivotAutoExpandRowBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ComboBoxStandardTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ComboBoxCheckedTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ListBoxCheckedTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ListBoxRadioTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.TreeViewAutoExpandBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.FilterElementShowAllValueBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapLoadBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapImportBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapDefaultShapefileBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapWorldCountriesBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapEuropeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapAsiaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapNorthAmericaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapSouthAmericaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapAfricaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapUSABarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapCanadaBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapLockNavigationBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapFullExtentBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChoroplethMapShapeLabelsAttributeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapShapeTitleAttributeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.MapShowLegendBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryMapLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.ChangeWeightedLegendTypeBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendNoneBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendLinearBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.WeightedLegendNestedBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.GalleryWeightedLegendPositionItem1)
        Me.DashboardBarController1.BarItems.Add(Me.PieMapIsWeightedBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UseGlobalColorsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.UseLocalColorsBarItem1)
        Me.DashboardBarController1.BarItems.Add(Me.EditActualColorsBarItem1)
        Me.DashboardBarController1.Control = Me.DashboardDesigner1
        '
        'EditDash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 457)
        Me.Controls.Add(Me.DashboardDesigner1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.DashboardBackstageViewControl1)
        Me.Name = "EditDash"
        Me.Text = "EditDash"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardBackstageViewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DashboardBackstageViewControl1.ResumeLayout(False)
        CType(Me.DashboardBarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackstageViewClientControl1.ResumeLayout(False)
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardPopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
