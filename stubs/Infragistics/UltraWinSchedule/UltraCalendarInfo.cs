// Stand-in for Infragistics.Win.UltraWinSchedule calendar data: UltraCalendarInfo with owners, appointments, days, weeks and months.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinSchedule
{
    public enum FirstDayOfWeek { Default, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday }
    public enum ViewStyle { Standard, Office2003, Office2007 }

    public class Year { internal Year(int y) { YearNumber = y; } public int YearNumber { get; } }
    public class Month
    {
        internal Month(int month, int year) { MonthNumber = month; Year = new Year(year); }
        public int MonthNumber { get; }
        public Year Year { get; }
        public int DaysInMonth => DateTime.DaysInMonth(Year.YearNumber, MonthNumber);
    }
    public class Week { internal Week(DateTime first) { FirstDate = first; } public DateTime FirstDate { get; } public DateTime LastDate => FirstDate.AddDays(6); }
    public class Day
    {
        readonly UltraCalendarInfo info;
        internal Day(UltraCalendarInfo i, DateTime d) { info = i; Date = d.Date; }
        public DateTime Date { get; }
        public int DayNumber => Date.Day;
        public DayOfWeek DayOfWeek => info.DaysOfWeek[Date.DayOfWeek];
    }
    public class DayOfWeek
    {
        public DayOfWeek(System.DayOfWeek day) { DayOfTheWeek = day; }
        internal System.DayOfWeek DayOfTheWeek { get; }
        public DateTime WorkDayStartTime { get; set; } = DateTime.Today.AddHours(8);
        public DateTime WorkDayEndTime { get; set; } = DateTime.Today.AddHours(17);
    }
    public class DaysOfWeekCollection
    {
        readonly Dictionary<System.DayOfWeek, DayOfWeek> days = new Dictionary<System.DayOfWeek, DayOfWeek>();
        public void Add(DayOfWeek d) => days[d.DayOfTheWeek] = d;
        public DayOfWeek this[System.DayOfWeek d] { get { if (!days.TryGetValue(d, out var r)) days[d] = r = new DayOfWeek(d); return r; } }
    }

    public class Owner
    {
        internal UltraCalendarInfo Info;
        bool visible = true;
        internal Owner(UltraCalendarInfo info, string key, string name) { Info = info; Key = key; Name = name; }
        public string Key { get; }
        public string Name { get; set; }
        public bool Visible { get => visible; set { visible = value; Info?.OnChanged(); } }
        public AppointmentsSubsetCollection GetAppointmentsInRange(DateTime start, DateTime end)
        {
            var r = new AppointmentsSubsetCollection();
            r.AddRange(Info.Appointments.Where(a => a.OwnerOrUnassigned == this && a.StartDateTime <= end && a.EndDateTime >= start).OrderBy(a => a.StartDateTime));
            return r;
        }
    }
    // Index 0 is the unassigned owner, which Clear keeps.
    public class OwnersCollection : IEnumerable
    {
        readonly UltraCalendarInfo info; readonly List<Owner> list = new List<Owner>();
        internal OwnersCollection(UltraCalendarInfo i) { info = i; list.Add(new Owner(i, "", "(Unassigned)")); }
        public int Count => list.Count;
        public Owner this[int index] => list[index];
        public Owner this[string key] => list.Find(o => o.Key == key);
        public Owner Add(string key, string name) { var o = new Owner(info, key, name); list.Add(o); info.OnChanged(); return o; }
        public void Clear() { list.RemoveRange(1, list.Count - 1); info.OnChanged(); }
        internal Owner Unassigned => list[0];
        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    public class Appointment
    {
        public Appointment(DateTime startDateTime, DateTime endDateTime) { StartDateTime = startDateTime; EndDateTime = endDateTime; }
        internal UltraCalendarInfo Info;
        public DateTime StartDateTime { get; set; }
        public DateTime EndDateTime { get; set; }
        public string Subject { get; set; } = "";
        public string Description { get; set; } = "";
        public bool Locked { get; set; }
        public object DataKey { get; set; }
        public Owner Owner { get; set; }
        public Appearance Appearance { get; } = new Appearance();
        internal Owner OwnerOrUnassigned => Owner ?? Info?.Owners.Unassigned;
    }
    public class AppointmentsCollection : IEnumerable<Appointment>
    {
        readonly UltraCalendarInfo info; readonly List<Appointment> list = new List<Appointment>();
        internal AppointmentsCollection(UltraCalendarInfo i) { info = i; }
        public Appointment Add(Appointment a) { a.Info = info; list.Add(a); info.OnChanged(); return a; }
        public void Clear() { list.Clear(); info.OnChanged(); }
        public IEnumerator<Appointment> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }
    public class AppointmentsSubsetCollection : List<Appointment> { }

    public class DateRange { internal DateRange(DateTime s, DateTime e) { StartDate = s.Date; EndDate = e.Date; } internal DateTime StartDate, EndDate; }
    public class SelectedDateRanges
    {
        readonly UltraCalendarInfo info; readonly List<DateRange> list = new List<DateRange>();
        internal SelectedDateRanges(UltraCalendarInfo i) { info = i; }
        public void Clear() { list.Clear(); info.OnChanged(); }
        public DateRange Add(DateTime date) => Add(date, date);
        // The count is the number of days after the start.
        public DateRange Add(DateTime start, int daysAfter) => Add(start, start.AddDays(daysAfter));
        public DateRange Add(DateTime start, DateTime end) { var r = new DateRange(start < end ? start : end, start < end ? end : start); list.Add(r); info.OnChanged(); return r; }
        internal List<DateTime> Dates() { var d = new SortedSet<DateTime>(); foreach (var r in list) for (var x = r.StartDate; x <= r.EndDate; x = x.AddDays(1)) d.Add(x); return d.ToList(); }
    }

    public class CalendarInfoDataBindings { public Control BindingContextControl { get; set; } public string DateTimeFormatString { get; set; } }

    public class BeforeActiveDayChangedEventArgs : CancelEventArgs { public BeforeActiveDayChangedEventArgs(Day day) { Day = day; } public Day Day { get; } }
    public delegate void BeforeActiveDayChangedEventHandler(object sender, BeforeActiveDayChangedEventArgs e);
    public class BeforeSelectedDateRangeChangeEventArgs : CancelEventArgs { }

    public class UltraCalendarInfo : Component
    {
        Day active;
        public UltraCalendarInfo() { Owners = new OwnersCollection(this); Appointments = new AppointmentsCollection(this); SelectedDateRanges = new SelectedDateRanges(this); }
        public UltraCalendarInfo(IContainer container) : this() { container?.Add(this); }
        internal event EventHandler Changed;
        internal void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);

        public OwnersCollection Owners { get; }
        public AppointmentsCollection Appointments { get; }
        public SelectedDateRanges SelectedDateRanges { get; }
        public DaysOfWeekCollection DaysOfWeek { get; } = new DaysOfWeekCollection();
        /// <summary>
        /// Both binding-settings objects only hold these two values and bind nothing, whereas the
        /// real UltraCalendarInfo can fill its appointments and owners from a bound data source.
        /// </summary>
        public CalendarInfoDataBindings DataBindingsForAppointments { get; } = new CalendarInfoDataBindings();
        public CalendarInfoDataBindings DataBindingsForOwners { get; } = new CalendarInfoDataBindings();
        public bool AppointmentActionsEnabled { get; set; } = true;
        public CalendarWeekRule WeekRule { get; set; } = CultureInfo.CurrentCulture.DateTimeFormat.CalendarWeekRule;
        public FirstDayOfWeek FirstDayOfWeek { get; set; }
        public event BeforeActiveDayChangedEventHandler BeforeActiveDayChanged;

        public Day ActiveDay
        {
            get => active ?? (active = new Day(this, DateTime.Today));
            set
            {
                if (value == null || value.Date == ActiveDay.Date) return;
                var e = new BeforeActiveDayChangedEventArgs(new Day(this, value.Date));
                BeforeActiveDayChanged?.Invoke(this, e);
                if (e.Cancel) return;
                active = e.Day; OnChanged();
            }
        }
        internal Day GetDay(DateTime d) => new Day(this, d);
        internal System.DayOfWeek FirstDay => FirstDayOfWeek == FirstDayOfWeek.Default ? CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek : (System.DayOfWeek)((int)FirstDayOfWeek - 1);
        int WeekOf(DateTime d) => CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(d, WeekRule, FirstDay);

        public DateTime GetDateForFirstDayOfWeek(DateTime date) => date.Date.AddDays(-(((int)date.DayOfWeek - (int)FirstDay + 7) % 7));
        public DateTime GetDateForFirstDayOfWeek(int week, int year)
        {
            var d = GetDateForFirstDayOfWeek(new DateTime(year, 1, 1));
            if (WeekOf(d.AddDays(6)) != 1 || d.AddDays(6).Year != year) d = d.AddDays(7);
            return d.AddDays(7 * (week - 1));
        }
        public int GetWeekNumberForFirstDayOfMonth(int month, int year) => WeekOf(new DateTime(year, month, 1));
        public int GetWeekNumberForLastDayOfMonth(int month, int year) => WeekOf(new DateTime(year, month, DateTime.DaysInMonth(year, month)));
        public Week GetWeek(DateTime date) => new Week(GetDateForFirstDayOfWeek(date));
        public Month GetMonth(int month, int year) => new Month(month, year);
    }

    public class UltraCalendarLook : Component
    {
        public UltraCalendarLook() { }
        public UltraCalendarLook(IContainer container) { container?.Add(this); }
        /// <summary>
        /// ViewStyle and AppointmentAppearance are only stored in this stub, whereas the real
        /// UltraCalendarLook applies them to the look of the schedule controls that use it.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public Appearance AppointmentAppearance { get; set; } = new Appearance();
    }
}
