// Plain stand-in for the DevExpress.XtraScheduler.UI namespace (DevExpress WinForms suite, not
// served): the scheduler ribbon's pages, groups and items (plain bar items: a click raises their
// ItemClick), the duration editor settings and the resource picker.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>
    /// These ribbon classes add no behaviour here: a click only raises the base item's ItemClick,
    /// while the suite's items run their scheduler command and track its state.
    /// </summary>
    public class SchedulerRibbonPageCategory : RibbonPageCategory { }

    public class ChangeScaleWidthItem : BarEditItem
    {
        public bool UseCommandCaption { get; set; }
    }

    public class SchedulerBarEditItem : BarEditItem { }

    public class ActionsRibbonPageGroup : RibbonPageGroup { }
    public class ActiveViewRibbonPageGroup : RibbonPageGroup { }
    public class AppointmentRibbonPage : RibbonPage { }
    public class AppointmentRibbonPageGroup : RibbonPageGroup { }
    public class ArrangeRibbonPageGroup : RibbonPageGroup { }
    public class CalendarToolsRibbonPageCategory : SchedulerRibbonPageCategory { }
    public class ChangeAppointmentLabelItem : BarButtonItem { }
    public class ChangeAppointmentReminderItem : SchedulerBarEditItem { }
    public class ChangeAppointmentStatusItem : BarButtonItem { }
    public class ChangeSnapToCellsUIItem : BarCheckItem { }
    public class DeleteAppointmentsItem : BarSubItem { }
    public class DeleteOccurrenceItem : BarButtonItem { }
    public class DeleteSeriesItem : BarButtonItem { }
    public class EditAppointmentQueryItem : BarSubItem { }
    public class EditOccurrenceUICommandItem : BarButtonItem { }
    public class EditSeriesUICommandItem : BarButtonItem { }
    public class FileRibbonPage : RibbonPage { }
    public class GotoTodayItem : BarButtonItem { }
    public class GroupByDateItem : BarCheckItem { }
    public class GroupByNoneItem : BarCheckItem { }
    public class GroupByResourceItem : BarCheckItem { }
    public class GroupByRibbonPageGroup : RibbonPageGroup { }
    public class HomeRibbonPage : RibbonPage { }
    public class LayoutRibbonPageGroup : RibbonPageGroup { }
    public class NavigateViewBackwardItem : BarButtonItem { }
    public class NavigateViewForwardItem : BarButtonItem { }
    public class NavigatorRibbonPageGroup : RibbonPageGroup { }
    public class NewAppointmentItem : BarButtonItem { }
    public class NewRecurringAppointmentItem : BarButtonItem { }
    public class OpenScheduleItem : BarButtonItem { }
    public class OptionsRibbonPageGroup : RibbonPageGroup { }
    public class PrintItem : BarButtonItem { }
    public class PrintPageSetupItem : BarButtonItem { }
    public class PrintPreviewItem : BarButtonItem { }
    public class PrintRibbonPageGroup : RibbonPageGroup { }
    public class SaveScheduleItem : BarButtonItem { }
    public class SplitAppointmentItem : BarButtonItem { }
    public class SwitchCellsAutoHeightItem : BarCheckItem { }
    public class SwitchCompressWeekendItem : BarCheckItem { }
    public class SwitchShowWorkTimeOnlyItem : BarCheckItem { }
    public class SwitchTimeScalesCaptionItem : BarCheckItem { }
    public class SwitchTimeScalesItem : BarCheckItem { }
    public class SwitchToDayViewItem : BarCheckItem { }
    public class SwitchToFullWeekViewItem : BarCheckItem { }
    public class SwitchToGanttViewItem : BarCheckItem { }
    public class SwitchToMonthViewItem : BarCheckItem { }
    public class SwitchToTimelineViewItem : BarCheckItem { }
    public class SwitchToWeekViewItem : BarCheckItem { }
    public class SwitchToWorkWeekViewItem : BarCheckItem { }
    public class TimeScaleRibbonPageGroup : RibbonPageGroup { }
    public class ToggleRecurrenceItem : BarCheckItem { }
    public class ViewRibbonPage : RibbonPage { }
    public class ViewZoomInItem : BarButtonItem { }
    public class ViewZoomOutItem : BarButtonItem { }

    /// <summary>
    /// No durations are filled in here, so the drop-down starts empty, while the suite's editor
    /// lists preset durations.
    /// </summary>
    public class RepositoryItemDuration : RepositoryItemComboBox
    {
        public new DefaultBoolean AllowNullInput { get; set; } = DefaultBoolean.Default;
        public string DisabledStateText { get; set; }
        public bool ShowEmptyItem { get; set; }
    }

    /// <summary>Holds the bar items of the scheduler ribbon and the scheduler they act on.</summary>
    public class SchedulerBarController : Component, ISupportInitialize
    {
        public BarItems BarItems { get; } = new BarItems();
        public SchedulerControl Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>
    /// Setting SchedulerControl fills nothing here, while the suite's control lists the scheduler's
    /// resources to check.
    /// </summary>
    public class ResourcesCheckedListBoxControl : CheckedListBox, ISupportInitialize
    {
        public SchedulerControl SchedulerControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A drop-down of the scheduler's resources: a ComboBox with the checked list it drops.</summary>
    public class ResourcesPopupCheckedListBoxControl : ComboBox
    {
        private readonly RepositoryItemButtonEdit properties = new RepositoryItemButtonEdit();
        public ResourcesPopupCheckedListBoxControl() { properties.Attach(this); }
        public RepositoryItemButtonEdit Properties => properties;
        /// <summary>
        /// Dropping this ComboBox shows its own Items, not this checked list, which is never placed
        /// on screen, while the suite drops the checked list.
        /// </summary>
        public ResourcesCheckedListBoxControl ResourcesCheckedListBoxControl { get; } = new ResourcesCheckedListBoxControl();
        public SchedulerControl SchedulerControl { get; set; }
        public object MenuManager { get; set; }
        public object EditValue
        {
            get { return Text; }
            set { Text = Convert.ToString(value); }
        }
    }
}
