// Plain stand-in for the DevExpress.XtraScheduler namespace (DevExpress WinForms suite, not
// served): the scheduler control and its storage hold what the code sets; views and time rulers
// are kept as given.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraScheduler
{
    public enum UsedAppointmentType { None, Recurring, NonRecurring, All, Custom }

    public class TimeRuler
    {
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class TimeRulerCollection : Collection<TimeRuler>
    {
    }

    public class SchedulerViewBase
    {
        public bool Enabled { get; set; } = true;
    }

    public class DayViewBase : SchedulerViewBase
    {
        public TimeRulerCollection TimeRulers { get; } = new TimeRulerCollection();
    }

    public class DayView : DayViewBase { }
    public class WorkWeekView : DayViewBase { }
    public class FullWeekView : DayViewBase { }
    public class WeekView : SchedulerViewBase { }
    public class MonthView : SchedulerViewBase { }
    public class TimelineView : SchedulerViewBase { }
    public class GanttView : SchedulerViewBase { }

    public class SchedulerViewRepository
    {
        public DayView DayView { get; } = new DayView();
        public WorkWeekView WorkWeekView { get; } = new WorkWeekView();
        public FullWeekView FullWeekView { get; } = new FullWeekView();
        public WeekView WeekView { get; } = new WeekView();
        public MonthView MonthView { get; } = new MonthView();
        public TimelineView TimelineView { get; } = new TimelineView();
        public GanttView GanttView { get; } = new GanttView();
    }

    public class SchedulerOptionsCustomization
    {
        public UsedAppointmentType AllowAppointmentCreate { get; set; } = UsedAppointmentType.All;
        public UsedAppointmentType AllowAppointmentDelete { get; set; } = UsedAppointmentType.All;
        public UsedAppointmentType AllowAppointmentEdit { get; set; } = UsedAppointmentType.All;
    }

    public class SchedulerStorage : Component, ISupportInitialize
    {
        public SchedulerStorage() { }
        public SchedulerStorage(IContainer container) { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>
        /// FilterAppointment and FilterResource are never raised in this stub, unlike the
        /// DevExpress storage, which raises them for each appointment and resource so that a
        /// handler can hide one by setting Cancel.
        /// </summary>
        public event PersistentObjectCancelEventHandler FilterAppointment;
        public event PersistentObjectCancelEventHandler FilterResource;
        public event EventHandler ResourceCollectionLoaded;
    }

    public class PersistentObjectCancelEventArgs : CancelEventArgs
    {
        public PersistentObjectCancelEventArgs(object obj) { Object = obj; }
        public object Object { get; }
    }
    public delegate void PersistentObjectCancelEventHandler(object sender, PersistentObjectCancelEventArgs e);

    public class PopupMenuShowingEventArgs : EventArgs
    {
        public object Menu { get; set; }
    }
    public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);

    public class CustomDrawObjectEventArgs : EventArgs
    {
        public object ObjectInfo { get; set; }
        public bool Handled { get; set; }
    }

    /// <summary>The scheduler: a Control holding its storage, views and start date.</summary>
    public class SchedulerControl : Control, ISupportInitialize
    {
        public SchedulerStorage DataStorage { get; set; }
        public object MenuManager { get; set; }
        public SchedulerOptionsCustomization OptionsCustomization { get; } = new SchedulerOptionsCustomization();
        public SchedulerViewRepository Views { get; } = new SchedulerViewRepository();
        public DateTime Start { get; set; } = DateTime.Today;
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>
        /// SelectionChanged and PopupMenuShowing are never raised in this stub, unlike DevExpress,
        /// whose scheduler raises them when the selection changes and before a context menu opens.
        /// </summary>
        public event EventHandler SelectionChanged;
        public event PopupMenuShowingEventHandler PopupMenuShowing;
    }
}
