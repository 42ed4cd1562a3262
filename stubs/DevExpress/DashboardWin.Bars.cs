// Plain stand-in for the DevExpress.DashboardWin.Bars namespace (DevExpress WinForms suite, not
// served): the dashboard designer's ribbon items (plain bar items: a click raises their
// ItemClick), pages, galleries and backstage view, held as the Designer sets them.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.DashboardWin.Bars
{
    public class DashboardRibbonPageCategory : RibbonPageCategory { }

    public class ChartSeriesTypeGalleryItem : GalleryItem
    {
        public string SeriesTypeCaption { get; set; }
    }

    public class DashboardBackstageButton : BackstageViewButtonItem
    {
        public object ServiceProvider { get; set; }
    }

    public class DashboardBackstageRecentTab : BackstageViewTabItem
    {
        public RecentDashboardsControl RecentDashboardsControl { get; set; }
    }

    public class DashboardBackstageViewControl : BackstageViewControl
    {
        public DashboardBackstageRecentTab DashboardRecentTab { get; set; }
    }

    public class RecentDashboardsControl : Panel
    {
        public object ServiceProvider { get; set; }
    }

    /// <summary>Holds the dashboard ribbon's bar items and the designer they act on.</summary>
    public class DashboardBarController : Component, ISupportInitialize
    {
        public BarItems BarItems { get; } = new BarItems();
        /// <summary>
        /// The controller here only holds the designer and wires no commands, so none of the bar
        /// items below acts on the dashboard when clicked. In DevExpress the controller binds each
        /// item to the designer, and a click runs that item's command, such as undo, save or insert
        /// chart.
        /// </summary>
        public DashboardDesigner Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class AddCalculatedFieldBarItem : BarButtonItem { }
    public class ChangeWeightedLegendTypeBarItem : BarSubItem { }
    public class ChartRotateBarItem : BarButtonItem { }
    public class ChartShowLegendBarItem : BarButtonItem { }
    public class ChartTargetDimensionsArgumentsBarItem : BarButtonItem { }
    public class ChartTargetDimensionsSeriesBarItem : BarButtonItem { }
    public class ChartToolsRibbonPageCategory : DashboardRibbonPageCategory { }
    public class ChartXAxisSettingsBarItem : BarButtonItem { }
    public class ChartYAxisSettingsBarItem : BarButtonItem { }
    public class ChoroplethMapShapeLabelsAttributeBarItem : BarButtonItem { }
    public class ClearDataSourceFilterBarItem : BarButtonItem { }
    public class ClearFilterBarItem : BarButtonItem { }
    public class ColoringOptionsRibbonPageGroup : RibbonPageGroup { }
    public class ComboBoxCheckedTypeBarItem : BarButtonItem { }
    public class ComboBoxStandardTypeBarItem : BarButtonItem { }
    public class ContentArrangeInColumnsBarItem : BarButtonItem { }
    public class ContentArrangeInRowsBarItem : BarButtonItem { }
    public class ContentArrangementCountBarItem : BarEditItem { }
    public class ContentAutoArrangeBarItem : BarButtonItem { }
    public class ConvertDashboardItemTypeBarItem : BarSubItem { }
    public class ConvertGeoPointMapBaseBarItem : BarSubItem { }
    public class ConvertToBubbleMapBarItem : BarButtonItem { }
    public class ConvertToCardBarItem : BarButtonItem { }
    public class ConvertToChartBarItem : BarButtonItem { }
    public class ConvertToChoroplethMapBarItem : BarButtonItem { }
    public class ConvertToComboBoxBarItem : BarButtonItem { }
    public class ConvertToGaugeBarItem : BarButtonItem { }
    public class ConvertToGeoPointMapBarItem : BarButtonItem { }
    public class ConvertToGridBarItem : BarButtonItem { }
    public class ConvertToListBoxBarItem : BarButtonItem { }
    public class ConvertToPieBarItem : BarButtonItem { }
    public class ConvertToPieMapBarItem : BarButtonItem { }
    public class ConvertToPivotBarItem : BarButtonItem { }
    public class ConvertToRangeFilterBarItem : BarButtonItem { }
    public class ConvertToTreeViewBarItem : BarButtonItem { }
    public class CrossDataSourceFilteringBarItem : BarButtonItem { }
    public class DashboardBackstageNewButton : DashboardBackstageButton { }
    public class DashboardBackstageOpenButton : DashboardBackstageButton { }
    public class DashboardBackstageSaveAsButton : DashboardBackstageButton { }
    public class DashboardBackstageSaveButton : DashboardBackstageButton { }
    public class DashboardColorSchemeBarItem : BarButtonItem { }
    public class DashboardItemDesignRibbonPage : RibbonPage { }
    public class DashboardParametersBarItem : BarButtonItem { }
    public class DashboardSkinsBarItem : RibbonGalleryBarItem { }
    public class DashboardTitleBarItem : BarButtonItem { }
    public class DeleteDataSourceBarItem : BarButtonItem { }
    public class DeleteGroupBarItem : BarButtonItem { }
    public class DeleteItemBarItem : BarButtonItem { }
    public class DrillDownBarItem : BarButtonItem { }
    public class DuplicateItemBarItem : BarButtonItem { }
    public class EditActualColorsBarItem : BarButtonItem { }
    public class EditDataSourceBarItem : BarButtonItem { }
    public class EditDataSourceFilterBarItem : BarButtonItem { }
    public class EditFilterBarItem : BarButtonItem { }
    public class EditItemNamesBarItem : BarButtonItem { }
    public class FileNewBarItem : BarButtonItem { }
    public class FileOpenBarItem : BarButtonItem { }
    public class FileSaveAsBarItem : BarButtonItem { }
    public class FileSaveBarItem : BarButtonItem { }
    public class HistoryBarItem : BarButtonItem { }
    public class FilterElementShowAllValueBarItem : BarButtonItem { }
    public class GalleryChartLegendPositionItem : RibbonGalleryBarItem { }
    public class GalleryChartSeriesTypeItem : RibbonGalleryBarItem { }
    public class GalleryMapLegendPositionItem : RibbonGalleryBarItem { }
    public class GalleryWeightedLegendPositionItem : RibbonGalleryBarItem { }
    public class GaugeShowCaptionsBarItem : BarButtonItem { }
    public class GaugeStyleFullCircularBarItem : BarButtonItem { }
    public class GaugeStyleHalfCircularBarItem : BarButtonItem { }
    public class GaugeStyleLeftQuarterCircularBarItem : BarButtonItem { }
    public class GaugeStyleLinearHorizontalBarItem : BarButtonItem { }
    public class GaugeStyleLinearVerticalBarItem : BarButtonItem { }
    public class GaugeStyleRightQuarterCircularBarItem : BarButtonItem { }
    public class GaugeStyleThreeForthCircularBarItem : BarButtonItem { }
    public class GeoPointMapClusterizationBarItem : BarButtonItem { }
    public class GridAutoFitToContentsColumnWidthModeBarItem : BarButtonItem { }
    public class GridAutoFitToGridColumnWidthModeBarItem : BarButtonItem { }
    public class GridBandedRowsBarItem : BarButtonItem { }
    public class GridColumnHeadersBarItem : BarButtonItem { }
    public class GridHorizontalLinesBarItem : BarButtonItem { }
    public class GridMergeCellsBarItem : BarButtonItem { }
    public class GridVerticalLinesBarItem : BarButtonItem { }
    public class GridWordWrapBarItem : BarButtonItem { }
    public class GroupIgnoreMasterFilterBarItem : BarButtonItem { }
    public class GroupMasterFilterBarItem : BarButtonItem { }
    public class IgnoreMasterFiltersBarItem : BarButtonItem { }
    public class ImageAlignmentBottomCenterBarItem : BarButtonItem { }
    public class ImageAlignmentBottomLeftBarItem : BarButtonItem { }
    public class ImageAlignmentBottomRightBarItem : BarButtonItem { }
    public class ImageAlignmentCenterCenterBarItem : BarButtonItem { }
    public class ImageAlignmentCenterLeftBarItem : BarButtonItem { }
    public class ImageAlignmentCenterRightBarItem : BarButtonItem { }
    public class ImageAlignmentTopCenterBarItem : BarButtonItem { }
    public class ImageAlignmentTopLeftBarItem : BarButtonItem { }
    public class ImageAlignmentTopRightBarItem : BarButtonItem { }
    public class ImageImportBarItem : BarButtonItem { }
    public class ImageLoadBarItem : BarButtonItem { }
    public class ImageSizeModeClipBarItem : BarButtonItem { }
    public class ImageSizeModeSqueezeBarItem : BarButtonItem { }
    public class ImageSizeModeStretchBarItem : BarButtonItem { }
    public class ImageSizeModeZoomBarItem : BarButtonItem { }
    public class InsertBubbleMapBarItem : BarButtonItem { }
    public class InsertCardsBarItem : BarButtonItem { }
    public class InsertChartBarItem : BarButtonItem { }
    public class InsertChoroplethMapBarItem : BarButtonItem { }
    public class InsertComboBoxBarItem : BarButtonItem { }
    public class InsertFilterElementSubItem : BarSubItem { }
    public class InsertGaugesBarItem : BarButtonItem { }
    public class InsertGeoPointMapBarItem : BarButtonItem { }
    public class InsertGeoPointMapBarSubItem : BarSubItem { }
    public class InsertGridBarItem : BarButtonItem { }
    public class InsertGroupBarItem : BarButtonItem { }
    public class InsertImageBarItem : BarButtonItem { }
    public class InsertListBoxBarItem : BarButtonItem { }
    public class InsertPieMapBarItem : BarButtonItem { }
    public class InsertPiesBarItem : BarButtonItem { }
    public class InsertPivotBarItem : BarButtonItem { }
    public class InsertRangeFilterBarItem : BarButtonItem { }
    public class InsertTextBoxBarItem : BarButtonItem { }
    public class InsertTreeViewBarItem : BarButtonItem { }
    public class ListBoxCheckedTypeBarItem : BarButtonItem { }
    public class ListBoxRadioTypeBarItem : BarButtonItem { }
    public class ManualGridColumnWidthModeBarItem : BarButtonItem { }
    public class MapAfricaBarItem : BarButtonItem { }
    public class MapAsiaBarItem : BarButtonItem { }
    public class MapCanadaBarItem : BarButtonItem { }
    public class MapDefaultShapefileBarItem : BarSubItem { }
    public class MapEuropeBarItem : BarButtonItem { }
    public class MapFullExtentBarItem : BarButtonItem { }
    public class MapImportBarItem : BarButtonItem { }
    public class MapLoadBarItem : BarButtonItem { }
    public class MapLockNavigationBarItem : BarButtonItem { }
    public class MapNorthAmericaBarItem : BarButtonItem { }
    public class MapShapeTitleAttributeBarItem : BarButtonItem { }
    public class MapShowLegendBarItem : BarButtonItem { }
    public class MapSouthAmericaBarItem : BarButtonItem { }
    public class MapUSABarItem : BarButtonItem { }
    public class MapWorldCountriesBarItem : BarButtonItem { }
    public class MasterFilterBarItem : BarButtonItem { }
    public class MultipleValuesMasterFilterBarItem : BarButtonItem { }
    public class NewDataSourceBarItem : BarButtonItem { }
    public class PieLabelsDataLabelArgumentBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsArgumentAndPercentBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsArgumentAndValueBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsArgumentValueAndPercentBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsBarItem : BarSubItem { }
    public class PieLabelsDataLabelsNoneBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsPercentBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsValueAndPercentBarItem : BarButtonItem { }
    public class PieLabelsDataLabelsValueBarItem : BarButtonItem { }
    public class PieLabelsTooltipsArgumentAndPercentBarItem : BarButtonItem { }
    public class PieLabelsTooltipsArgumentAndValueBarItem : BarButtonItem { }
    public class PieLabelsTooltipsArgumentBarItem : BarButtonItem { }
    public class PieLabelsTooltipsArgumentValueAndPercentBarItem : BarButtonItem { }
    public class PieLabelsTooltipsNoneBarItem : BarButtonItem { }
    public class PieLabelsTooltipsPercentBarItem : BarButtonItem { }
    public class PieLabelsTooltipsValueAndPercentBarItem : BarButtonItem { }
    public class PieLabelsTooltipsValueBarItem : BarButtonItem { }
    public class PieMapIsWeightedBarItem : BarButtonItem { }
    public class PieShowCaptionsBarItem : BarButtonItem { }
    public class PieStyleDonutBarItem : BarButtonItem { }
    public class PieStylePieBarItem : BarButtonItem { }
    public class PieTargetDimensionsArgumentsBarItem : BarButtonItem { }
    public class PieTargetDimensionsSeriesBarItem : BarButtonItem { }
    public class PieTooltipsBarItem : BarSubItem { }
    public class PivotAutoExpandColumnBarItem : BarButtonItem { }
    public class PivotAutoExpandRowBarItem : BarButtonItem { }
    public class PivotInitialStateBarItem : BarSubItem { }
    public class RangeFilterAreaSeriesTypeBarItem : BarButtonItem { }
    public class RangeFilterFullStackedAreaSeriesTypeBarItem : BarButtonItem { }
    public class RangeFilterFullStackedLineSeriesTypeBarItem : BarButtonItem { }
    public class RangeFilterLineSeriesTypeBarItem : BarButtonItem { }
    public class RangeFilterStackedAreaSeriesTypeBarItem : BarButtonItem { }
    public class RangeFilterStackedLineSeriesTypeBarItem : BarButtonItem { }
    public class RedoBarItem : BarButtonItem { }
    public class RemoveDataItemsBarItem : BarButtonItem { }
    public class RenameDataSourceBarItem : BarButtonItem { }
    public class ServerModeBarItem : BarButtonItem { }
    public class SetCurrencyCultureBarItem : BarButtonItem { }
    public class ShowItemCaptionBarItem : BarButtonItem { }
    public class TextBoxEditTextBarItem : BarButtonItem { }
    public class TransposeItemBarItem : BarButtonItem { }
    public class TreeViewAutoExpandBarItem : BarButtonItem { }
    public class UndoBarItem : BarButtonItem { }
    public class UseGlobalColorsBarItem : BarButtonItem { }
    public class UseLocalColorsBarItem : BarButtonItem { }
    public class WeightedLegendLinearBarItem : BarButtonItem { }
    public class WeightedLegendNestedBarItem : BarButtonItem { }
    public class WeightedLegendNoneBarItem : BarButtonItem { }
}
