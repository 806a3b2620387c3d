// Stand-in for Infragistics.Win.UltraWinSchedule (Infragistics4.Win.UltraWinSchedule.v19.2): the
// calendar combo is a WinForms DateTimePicker (its drop-down calendar raises BeforeDropDown and
// AfterCloseUp); UltraCalendarInfo is the component holding the calendar settings it is given.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinSchedule
{
    public enum FirstDayOfWeek { Default, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday }

    [Flags]
    public enum CalendarInfoCategories { None = 0, Appointment = 1, Owner = 2, ResourceCalendar = 4, View = 8 }

    public class BindingsSettings
    {
        public Control BindingContextControl { get; set; }
    }

    public class UltraCalendarInfo : Component
    {
        public UltraCalendarInfo() { }
        public UltraCalendarInfo(IContainer container) : this() { container?.Add(this); }

        public BindingsSettings DataBindingsForAppointments { get; } = new BindingsSettings();
        public BindingsSettings DataBindingsForOwners { get; } = new BindingsSettings();
        public FirstDayOfWeek FirstDayOfWeek { get; set; }
        public CalendarInfoCategories SaveSettingsCategories { get; set; }
    }

    public class UltraCalendarCombo : DateTimePicker, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }

        public UltraCalendarCombo()
        {
            Format = DateTimePickerFormat.Short;
            base.DropDown += (s, e) => BeforeDropDown?.Invoke(this, new CancelEventArgs());
            base.CloseUp += (s, e) => AfterCloseUp?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Raised as the calendar drops down (the picker cannot cancel it).</summary>
        public event CancelEventHandler BeforeDropDown;
        public event EventHandler AfterCloseUp;

        public UltraCalendarInfo CalendarInfo { get; set; }
        public Collection<CalendarCombo.DateButton> DateButtons { get; } = new Collection<CalendarCombo.DateButton>();
        public int NonAutoSizeHeight { get; set; }
    }
}

namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
{
    /// <summary>A quick-pick button of the drop-down calendar (the designer adds them without settings).</summary>
    public class DateButton { }
}
