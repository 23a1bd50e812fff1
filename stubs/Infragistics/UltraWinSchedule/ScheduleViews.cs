// Stand-in for the Infragistics.Win.UltraWinSchedule views (day, week, month, multi-month, calendar combo) and their print document, drawn as plain day grids.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinSchedule.MonthViewMulti
{
    public class VisibleMonth { internal VisibleMonth(Month m) { Month = m; } public Month Month { get; } }
    public class VisibleMonths : List<VisibleMonth> { }
}

namespace Infragistics.Win.UltraWinSchedule.DayView
{
    public class TimeSlotUIElement : UIElement { public TimeSlotUIElement(UIElement parent) : base(parent) { } }
}

namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
{
    public class DateButton { public string Caption { get; set; } }
}

namespace Infragistics.Win.UltraWinSchedule
{
    using Infragistics.Win.UltraWinSchedule.MonthViewMulti;

    public enum OwnerDisplayStyle { Merged, Separate, Multiple }
    public enum OwnerNavigationStyle { Scrollbar, ListBox, Multiple }
    public enum TimeDisplayStyleEnum { None, Standard, Office2003 }
    public enum TipStyleActivity { Standard, None, HideAll }
    public enum ActivityDisplayStyleEnum { Standard, Condensed }
    public enum DayViewGroupingStyle { DateTimeGroup, ResourceCalendarGroup }
    public enum SchedulePrintStyle { Daily, Weekly, Monthly, DayView }
    public enum WeeklyLayoutStyle { Auto, Auto_Detailed }
    public enum MemoBreakMode { Default, OwnerBreak }

    public class AppointmentUIElement : UIElement { public AppointmentUIElement(UIElement parent, Appointment a) : base(parent, a) { } }
    public class AppointmentSelectedUIElement : UIElement { public AppointmentSelectedUIElement(UIElement parent) : base(parent) { } }

    public class MoreActivityIndicatorClickedEventArgs : EventArgs { public MoreActivityIndicatorClickedEventArgs(Day day) { Day = day; } public Day Day { get; } }
    public delegate void MoreActivityIndicatorClickedEventHandler(object sender, MoreActivityIndicatorClickedEventArgs e);
    public class BeforeAppointmentToolTipDisplayedEventArgs : EventArgs
    {
        public BeforeAppointmentToolTipDisplayedEventArgs(Appointment a) { Appointment = a; ToolTipText = a.Subject; }
        public Appointment Appointment { get; }
        public string ToolTipText { get; set; }
    }
    public delegate void BeforeAppointmentToolTipDisplayedEventHandler(object sender, BeforeAppointmentToolTipDisplayedEventArgs e);
    public class BeforeMonthScrollEventArgs : EventArgs { public BeforeMonthScrollEventArgs(Month m) { NewFirstMonth = m; } public Month NewFirstMonth { get; } }
    public delegate void BeforeMonthScrollEventHandler(object sender, BeforeMonthScrollEventArgs e);

    // A grid of day cells (rows per owner where the view separates owners) listing the appointments of visible owners.
    public abstract class ScheduleViewBase : Control, ISupportInitialize
    {
        UltraCalendarInfo info; readonly ToolTip tip = new ToolTip();
        readonly List<KeyValuePair<Rectangle, DateTime>> cells = new List<KeyValuePair<Rectangle, DateTime>>();
        readonly List<KeyValuePair<Rectangle, Appointment>> items = new List<KeyValuePair<Rectangle, Appointment>>();
        Appointment tipFor;
        protected ScheduleViewBase() { DoubleBuffered = true; ResizeRedraw = true; BackColor = Color.White; }

        public UltraCalendarInfo CalendarInfo
        {
            get { if (info == null) CalendarInfo = new UltraCalendarInfo(); return info; }
            set { if (info != null) info.Changed -= Redraw; info = value; if (info != null) info.Changed += Redraw; Invalidate(); }
        }
        void Redraw(object s, EventArgs e) => Invalidate();
        public UltraCalendarLook CalendarLook { get; set; }
        public Appearance Appearance { get; set; }
        public bool AutoAppointmentDialog { get; set; }
        public int MaximumOwnersInView { get; set; }
        /// <summary>
        /// OwnerDisplayStyle, MaximumOwnersInView and the other settings here are only stored:
        /// every visible owner always gets its own band of rows, even with Merged, where the
        /// library would show owners together.
        /// </summary>
        public OwnerDisplayStyle OwnerDisplayStyle { get; set; }
        public OwnerNavigationStyle OwnerNavigationStyle { get; set; }
        public bool ScrollbarVisible { get; set; }
        public DefaultableBoolean ShowOwnerHeader { get; set; }
        public TimeDisplayStyleEnum TimeDisplayStyle { get; set; }
        public TipStyleActivity TipStyleActivity { get; set; }
        public event MoreActivityIndicatorClickedEventHandler MoreActivityIndicatorClicked;
        public event BeforeAppointmentToolTipDisplayedEventHandler BeforeAppointmentToolTipDisplayed;

        protected abstract List<DateTime> VisibleDates();
        protected virtual int Columns => Math.Max(1, VisibleDates().Count);
        protected virtual bool ByOwner => true;
        protected DateTime FocusDate { get { var d = CalendarInfo.SelectedDateRanges.Dates(); return d.Count > 0 ? d[0] : CalendarInfo.ActiveDay.Date; } }

        internal void Draw(Graphics g, Rectangle r, Font baseFont)
        {
            cells.Clear(); items.Clear();
            var dates = VisibleDates(); int cols = Columns;
            var owners = ByOwner ? CalendarInfo.Owners.Cast<Owner>().Where(o => o.Visible).ToList() : new List<Owner>();
            if (owners.Count == 0) owners.Add(null);
            int left = ByOwner && owners[0] != null ? 100 : 0, head = 18;
            int bands = (dates.Count + cols - 1) / cols, rows = Math.Max(1, bands * owners.Count);
            float cw = (r.Width - left) / (float)cols, ch = (r.Height - head) / (float)rows;
            var look = CalendarLook?.AppointmentAppearance;
            var font = look != null ? look.FontData.Make(baseFont) : baseFont;
            using (var pen = new Pen(Color.Silver))
            {
                for (int c = 0; c < cols && c < dates.Count; c++)
                    g.DrawString(ByOwner ? dates[c].ToString("ddd d MMM") : dates[c].ToString("dddd"), baseFont, Brushes.Black, r.X + left + c * cw + 2, r.Y + 2);
                for (int row = 0; row < rows; row++)
                {
                    var owner = owners[row % owners.Count];
                    float y = r.Y + head + row * ch;
                    if (left > 0) g.DrawString(owner.Name, baseFont, Brushes.Black, new RectangleF(r.X + 2, y + 2, left - 4, ch - 4));
                    for (int c = 0; c < cols; c++)
                    {
                        int i = row / owners.Count * cols + c; if (i >= dates.Count) break;
                        var cell = Rectangle.Round(new RectangleF(r.X + left + c * cw, y, cw, ch));
                        g.DrawRectangle(pen, cell); cells.Add(new KeyValuePair<Rectangle, DateTime>(cell, dates[i]));
                        float ty = cell.Y + 2;
                        if (!ByOwner) { g.DrawString(dates[i].Day.ToString(), baseFont, Brushes.Gray, cell.X + 2, ty); ty += baseFont.Height; }
                        foreach (var a in CalendarInfo.Appointments.Where(a => a.StartDateTime.Date <= dates[i] && a.EndDateTime.Date >= dates[i]).OrderBy(a => a.StartDateTime))
                        {
                            var o = a.OwnerOrUnassigned;
                            if (o != null && !o.Visible || owner != null && o != owner) continue;
                            if (ty + font.Height > cell.Bottom) break;
                            var line = new Rectangle(cell.X + 2, (int)ty, cell.Width - 4, font.Height);
                            if (!a.Appearance.BackColor.IsEmpty) using (var b = new SolidBrush(a.Appearance.BackColor)) g.FillRectangle(b, line);
                            int tx = line.X;
                            if (a.Appearance.ImageBackground != null) { g.DrawImage(a.Appearance.ImageBackground, tx, line.Y, font.Height, font.Height); tx += font.Height + 2; }
                            g.DrawString(owner == null && o != null && o.Key != "" ? o.Name + ": " + a.Subject : a.Subject, font, Brushes.Black, new RectangleF(tx, line.Y, line.Right - tx, line.Height));
                            items.Add(new KeyValuePair<Rectangle, Appointment>(line, a)); ty += font.Height + 1;
                        }
                    }
                }
            }
            if (font != baseFont) font.Dispose();
        }
        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); Draw(e.Graphics, new Rectangle(0, 0, Width - 1, Height - 1), Font); }
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            // A click anywhere in a day cell raises MoreActivityIndicatorClicked in this stub,
            // while the library raises it only when the more-activity indicator itself is clicked.
            foreach (var c in cells) if (c.Key.Contains(e.Location)) { MoreActivityIndicatorClicked?.Invoke(this, new MoreActivityIndicatorClickedEventArgs(CalendarInfo.GetDay(c.Value))); break; }
        }
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            var a = items.FirstOrDefault(i => i.Key.Contains(e.Location)).Value;
            if (a == tipFor) return;
            tipFor = a; tip.Hide(this);
            if (a == null || TipStyleActivity == TipStyleActivity.HideAll) return;
            var args = new BeforeAppointmentToolTipDisplayedEventArgs(a);
            BeforeAppointmentToolTipDisplayed?.Invoke(this, args);
            tip.Show(args.ToolTipText, this, e.X + 12, e.Y + 12);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraDayView : ScheduleViewBase
    {
        /// <summary>
        /// The day view here lists appointments in plain day cells with no time slots.
        /// GroupingStyle, the time-slot appearances and PreferredInViewColumnCount are stored but
        /// not used, unlike the library's day view, which lays appointments out against the hours
        /// of the day.
        /// </summary>
        protected override List<DateTime> VisibleDates() { var d = CalendarInfo.SelectedDateRanges.Dates(); if (d.Count == 0) d.Add(CalendarInfo.ActiveDay.Date); return d; }
        public DayViewGroupingStyle GroupingStyle { get; set; }
        public bool HideTimeSlotDescriptorArea { get; set; }
        public int PreferredInViewColumnCount { get; set; }
        public Appearance WorkingHourTimeSlotAppearance { get; set; }
        public Appearance NonWorkingHourTimeSlotAppearance { get; set; }
    }

    public class UltraWeekView : ScheduleViewBase
    {
        protected override List<DateTime> VisibleDates() { var f = CalendarInfo.GetDateForFirstDayOfWeek(FocusDate); return Enumerable.Range(0, 7).Select(i => f.AddDays(i)).ToList(); }
    }

    public class UltraMonthViewSingle : ScheduleViewBase
    {
        DateTime? shown;
        protected override bool ByOwner => false;
        protected override int Columns => 7;
        protected override List<DateTime> VisibleDates()
        {
            var m = shown ?? FocusDate; var first = new DateTime(m.Year, m.Month, 1);
            var s = CalendarInfo.GetDateForFirstDayOfWeek(first); var end = first.AddMonths(1);
            var r = new List<DateTime>(); for (var d = s; d < end || r.Count % 7 != 0; d = d.AddDays(1)) r.Add(d);
            return r;
        }
        /// <summary>
        /// activate is ignored in this stub: the month is only shown, and the day does not become
        /// active as it would in the library when activate is true.
        /// </summary>
        public void ScrollDayIntoView(DateTime date, bool activate) { shown = date.Date; Invalidate(); }
        public ActivityDisplayStyleEnum ActivityDisplayStyle { get; set; }
        public bool DayOfWeekHeadersVisible { get; set; }
        public DefaultableBoolean ShowClickToAddIndicator { get; set; }
    }

    // The small navigation calendar: one month of day cells under a title with scroll arrows, drawn to fit its size.
    // An arrow scrolls a month; clicking a day makes it the calendar info's active day (a day of the month before or
    // after scrolls there first) and raises Click. BeforeMonthScroll comes before VisibleMonths, one live collection, shows the new month.
    public class UltraMonthViewMulti : Control, ISupportInitialize
    {
        static readonly StringFormat Center = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
        UltraCalendarInfo info; bool raising; Rectangle prev, next;
        readonly List<KeyValuePair<Rectangle, DateTime>> cells = new List<KeyValuePair<Rectangle, DateTime>>();
        /// <summary>
        /// This calendar always shows a single month, whatever its size, while the library's
        /// multi-month view fits as many months as its size allows.
        /// </summary>
        public UltraMonthViewMulti() { DoubleBuffered = true; ResizeRedraw = true; BackColor = Color.White; VisibleMonths.Add(new VisibleMonth(new Month(DateTime.Today.Month, DateTime.Today.Year))); }
        public UltraCalendarInfo CalendarInfo
        {
            get { if (info == null) CalendarInfo = new UltraCalendarInfo(); return info; }
            set { if (info != null) info.Changed -= Redraw; info = value; if (info != null) info.Changed += Redraw; Invalidate(); }
        }
        void Redraw(object s, EventArgs e) => Invalidate();
        public UltraCalendarLook CalendarLook { get; set; }
        public Appearance Appearance { get; set; }
        /// <summary>
        /// Only Solid draws a border in this stub; the other border styles draw none.
        /// </summary>
        public UIElementBorderStyle BorderStyle { get; set; }
        public event BeforeMonthScrollEventHandler BeforeMonthScroll;
        public VisibleMonths VisibleMonths { get; } = new VisibleMonths();
        DateTime First { get { var m = VisibleMonths[0].Month; return new DateTime(m.Year.YearNumber, m.MonthNumber, 1); } }

        void ScrollTo(DateTime first)
        {
            var m = new Month(first.Month, first.Year);
            BeforeMonthScroll?.Invoke(this, new BeforeMonthScrollEventArgs(m));
            VisibleMonths[0] = new VisibleMonth(m); Invalidate();
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics; int w = ClientSize.Width, head = Font.Height + 4;
            float cw = w / 7f, ch = (ClientSize.Height - 2 * head) / 6f;
            prev = new Rectangle(0, 0, head, head); next = new Rectangle(w - head, 0, head, head);
            g.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, w, head);
            g.DrawString("\u25C4", Font, SystemBrushes.ActiveCaptionText, prev, Center);
            g.DrawString("\u25BA", Font, SystemBrushes.ActiveCaptionText, next, Center);
            g.DrawString(First.ToString("MMMM yyyy"), Font, SystemBrushes.ActiveCaptionText, new Rectangle(0, 0, w, head), Center);
            DateTime start = CalendarInfo.GetDateForFirstDayOfWeek(First), active = CalendarInfo.ActiveDay.Date;
            cells.Clear();
            for (int i = 0; i < 42; i++)
            {
                DateTime d = start.AddDays(i);
                if (i < 7) g.DrawString(d.ToString("ddd").Substring(0, 2), Font, Brushes.Gray, new RectangleF(i * cw, head, cw, head), Center);
                var cell = Rectangle.Round(new RectangleF(i % 7 * cw, 2 * head + i / 7 * ch, cw, ch));
                if (d == active) g.FillRectangle(SystemBrushes.Highlight, cell);
                if (d == DateTime.Today) g.DrawRectangle(Pens.Red, cell.X, cell.Y, cell.Width - 1, cell.Height - 1);
                g.DrawString(d.Day.ToString(), Font, d == active ? SystemBrushes.HighlightText : d.Month == First.Month ? Brushes.Black : Brushes.Gray, cell, Center);
                cells.Add(new KeyValuePair<Rectangle, DateTime>(cell, d));
            }
            if (BorderStyle == UIElementBorderStyle.Solid) g.DrawRectangle(Pens.Gray, 0, 0, w - 1, ClientSize.Height - 1);
        }
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (prev.Contains(e.Location)) { ScrollTo(First.AddMonths(-1)); return; }
            if (next.Contains(e.Location)) { ScrollTo(First.AddMonths(1)); return; }
            foreach (var c in cells.Where(c => c.Key.Contains(e.Location)))
            {
                if (c.Value.Month != First.Month) ScrollTo(new DateTime(c.Value.Year, c.Value.Month, 1));
                CalendarInfo.ActiveDay = CalendarInfo.GetDay(c.Value);
                raising = true; try { base.OnClick(EventArgs.Empty); } finally { raising = false; }
            }
        }
        protected override void OnClick(EventArgs e) { if (raising) base.OnClick(e); }
        public void BeginInit() { }
        public void EndInit() { }
    }

    // The date drop-down over a DateTimePicker: its arrow or F4 drops a navigation calendar (Mono's shows no days) whose day in MinDate..MaxDate becomes Value; KeyDown handlers come before its own keys and stop them by Handled.
    public class UltraCalendarCombo : DateTimePicker, ISupportInitialize
    {
        ToolStripDropDown drop;
        public UltraCalendarCombo() { Format = DateTimePickerFormat.Short; }
        /// <summary>
        /// Assigning anything other than a DateTime, such as null, leaves the date unchanged here,
        /// unlike the library's combo, which can hold no date.
        /// </summary>
        public new object Value { get => base.Value; set { if (value is DateTime d) base.Value = d; } }
        public UltraCalendarInfo CalendarInfo { get; set; }
        public UltraCalendarLook CalendarLook { get; set; }
        /// <summary>
        /// Date buttons are only stored in this stub and are never drawn or clicked.
        /// </summary>
        public List<CalendarCombo.DateButton> DateButtons { get; } = new List<CalendarCombo.DateButton>();
        public int NonAutoSizeHeight { get; set; }
        public event EventHandler AfterCloseUp;
        public new event KeyEventHandler KeyDown;
        protected override void OnCloseUp(EventArgs e) { base.OnCloseUp(e); AfterCloseUp?.Invoke(this, e); }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            KeyDown?.Invoke(this, e);
            if (e.Handled) return;
            // A key that would take the date past MinDate or MaxDate leaves it as it was (Mono's picker throws).
            if (e.KeyCode == Keys.F4) DropCalendar(); else try { base.OnKeyDown(e); } catch (ArgumentOutOfRangeException) { }
        }
        protected override void OnKeyPress(KeyPressEventArgs e) { try { base.OnKeyPress(e); } catch (ArgumentOutOfRangeException) { } }
        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left && e.X >= ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2) DropCalendar(); else base.OnMouseDown(e);
        }

        void DropCalendar()
        {
            if (drop != null) return;
            var month = new UltraMonthViewMulti { Size = new Size(Math.Max(Width, 180), 160), BorderStyle = UIElementBorderStyle.Solid };
            month.CalendarInfo.ActiveDay = month.CalendarInfo.GetDay(base.Value);
            month.VisibleMonths[0] = new VisibleMonth(new Month(base.Value.Month, base.Value.Year));
            var shown = drop = new ToolStripDropDown { Padding = Padding.Empty };
            month.Click += (s, e) =>
            {
                var d = month.CalendarInfo.ActiveDay.Date.Add(base.Value.TimeOfDay);
                if (d >= MinDate && d <= MaxDate) { base.Value = d; shown.Close(); } else month.CalendarInfo.ActiveDay = month.CalendarInfo.GetDay(base.Value);
            };
            drop.Items.Add(new ToolStripControlHost(month) { AutoSize = false, Size = month.Size });
            // CloseUp comes after the click that closed it, so that a question asked then doesn't run inside the calendar's mouse-down.
            // The closed drop-down lets go of the keyboard and is disposed with its calendar.
            drop.Closed += (s, e) =>
            {
                drop = null;
                DropDownHelper.Release(shown);
                BeginInvoke(new Action(() => { Focus(); OnCloseUp(EventArgs.Empty); }));
            };
            OnDropDown(EventArgs.Empty);
            drop.Show(this, 0, Height);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    // Prints the template view (or, without one, the month of the active day) on one page.
    public class UltraSchedulePrintDocument : PrintDocument
    {
        public UltraSchedulePrintDocument() { }
        public UltraSchedulePrintDocument(IContainer container) { container?.Add(this); }
        public UltraCalendarInfo CalendarInfo { get; set; }
        public UltraCalendarLook CalendarLook { get; set; } = new UltraCalendarLook();
        public SchedulePrintStyle PrintStyle { get; set; }
        public DefaultableBoolean CompressWeekends { get; set; }
        public bool ExcludeNonWorkingDays { get; set; }
        public WeeklyLayoutStyle WeeklyLayoutStyle { get; set; }
        public MemoBreakMode MemoBreakMode { get; set; }
        public UltraDayView TemplateDayView { get; set; }
        public UltraWeekView TemplateWeekView { get; set; }
        public UltraMonthViewSingle TemplateMonthViewSingle { get; set; }
        /// <summary>
        /// PrintStyle, CompressWeekends, ExcludeNonWorkingDays, WeeklyLayoutStyle and MemoBreakMode
        /// are not read here: the first template set is drawn as it stands, while the library lays
        /// out the printed pages by these settings.
        /// </summary>
        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            ScheduleViewBase v = (ScheduleViewBase)TemplateDayView ?? (ScheduleViewBase)TemplateWeekView ?? TemplateMonthViewSingle;
            if (v == null) v = new UltraMonthViewSingle();
            var keepInfo = v.CalendarInfo; var keepLook = v.CalendarLook;
            if (CalendarInfo != null) v.CalendarInfo = CalendarInfo;
            v.CalendarLook = CalendarLook;
            using (var f = new Font(FontFamily.GenericSansSerif, 8)) v.Draw(e.Graphics, e.MarginBounds, f);
            v.CalendarInfo = keepInfo; v.CalendarLook = keepLook;
            e.HasMorePages = false;
        }
    }
}
