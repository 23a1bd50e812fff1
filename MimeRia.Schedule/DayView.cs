/*
 * Shows one day of the schedule in an UltraDayView grouped by resource calendar, and prints it.
 * The injected presenter supplies the schedule work item; OnLoad takes that item's navigation view
 * and shares its calendar info and look with both the day view and its print document, then
 * selects the navigation view's active date. The PrintCalendar command prints only while the work
 * item's CalenderView is "DayView".
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinSchedule;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Schedule
{
    /// <summary>The navigation view's active day, with the appointments of each shown process.</summary>
    [SmartPart]
    public class DayView : UserControl, IDayView
    {
        private DayViewPresenter _presenter;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel Header;
        private UltraDayView ultraDayView1;
        private UltraSchedulePrintDocument DayViewPrintDocument;

        public DayView()
        {
            InitializeComponent();
        }

        [CreateNew]
        public DayViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            ScheduleNavigationView schedNavView = _presenter.JobSchedulingWorkItem.SchedNavView;
            // These are the navigation view's own objects, so changes here, including the
            // selection set below, show there too.
            ultraDayView1.CalendarInfo = schedNavView.ScheduleCalendarInfo;
            ultraDayView1.CalendarLook = schedNavView.ScheduleCalendarLook;
            DayViewPrintDocument.CalendarInfo = schedNavView.ScheduleCalendarInfo;
            DayViewPrintDocument.CalendarLook = schedNavView.ScheduleCalendarLook;

            // Clearing first leaves the active date as the only selected day.
            ultraDayView1.CalendarInfo.SelectedDateRanges.Clear();
            ultraDayView1.CalendarInfo.SelectedDateRanges.Add(schedNavView.Presenter.ActiveDate);
        }

        private void ultraDayView1_BeforeAppointmentToolTipDisplayed(object sender, BeforeAppointmentToolTipDisplayedEventArgs e)
        {
            e.ToolTipText = e.Appointment.Subject;
        }

        [CommandHandler("PrintCalendar")]
        public void printDay(object sender, EventArgs e)
        {
            // The command can reach this handler while another calendar view is shown; the check
            // keeps printing to the day view.
            if (_presenter.JobSchedulingWorkItem.CalenderView == "DayView")
            {
                DayViewPrintDocument.PrintStyle = SchedulePrintStyle.DayView;
                // The shared look is set to 7 points only for printing and back to 8 afterwards,
                // whether the dialog is accepted or cancelled.
                DayViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 7;
                PrintDialog printDialog = new PrintDialog();
                printDialog.Document = DayViewPrintDocument;
                if (printDialog.ShowDialog() == DialogResult.OK)
                    printDialog.Document.Print();
                DayViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 8;
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                    _presenter.Dispose();
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            this.Header = new Infragistics.Win.Misc.UltraLabel();
            this.ultraDayView1 = new UltraDayView();
            this.DayViewPrintDocument = new UltraSchedulePrintDocument(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDayView1)).BeginInit();
            this.SuspendLayout();
            appearance1.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance1.ForeColor = System.Drawing.Color.White;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.Header.Appearance = appearance1;
            this.Header.Dock = DockStyle.Top;
            this.Header.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.Header.Name = "Header";
            this.Header.Padding = new System.Drawing.Size(10, 0);
            this.Header.Size = new System.Drawing.Size(683, 22);
            this.Header.Text = "Day";
            this.ultraDayView1.AutoAppointmentDialog = false;
            this.ultraDayView1.Dock = DockStyle.Fill;
            this.ultraDayView1.GroupingStyle = DayViewGroupingStyle.ResourceCalendarGroup;
            this.ultraDayView1.Name = "ultraDayView1";
            this.ultraDayView1.BeforeAppointmentToolTipDisplayed += new BeforeAppointmentToolTipDisplayedEventHandler(this.ultraDayView1_BeforeAppointmentToolTipDisplayed);
            this.DayViewPrintDocument.DocumentName = "Day";
            this.DayViewPrintDocument.TemplateDayView = this.ultraDayView1;
            this.Controls.Add(this.ultraDayView1);
            this.Controls.Add(this.Header);
            this.Name = "DayView";
            this.Size = new System.Drawing.Size(683, 592);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDayView1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
