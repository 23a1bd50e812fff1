/*
 * Shows a week of the job schedule using the navigation view's calendar data. On load it gives
 * both the on-screen week control and its print document the navigation view's calendar info and
 * look, then selects the week holding the active date. Clicking the more-activity indicator
 * switches to the day view through the job scheduling work item. The PrintCalendar command prints
 * only while the work item reports "WeekView" as current. The presenter must be injected before
 * OnLoad runs, since OnLoad uses it with no null check.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Infragistics.Win.UltraWinSchedule;
using MimeRia.Modules.JobScheduling.Helper;
using Microsoft.Practices.ObjectBuilder;
using System.Drawing.Printing;

namespace MimeRia.Schedule
{
    /// <summary>
    /// Marked as a smart part so the composite UI framework can place it in a workspace and inject
    /// its dependencies.
    /// </summary>
    [SmartPart]
    public class WeekView : UserControl, IWorkWeekView
    {
        private Infragistics.Win.Misc.UltraLabel Header;
        private WorkWeekViewPresenter _presenter;
        private IContainer components;
        /// <summary>
        /// Also acts as the print document's week template, so its owner and display settings shape
        /// the printout.
        /// </summary>
        private Infragistics.Win.UltraWinSchedule.UltraWeekView ultraWeekView1;
        /// <summary>
        /// The designer gives it the Daily print style; printDay switches it to Weekly before each
        /// print.
        /// </summary>
        private Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument WeekViewPrintDocument;


        public WeekView()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The framework injects a new presenter, and the setter wires it back to this view before
        /// OnLoad uses it.
        /// </summary>
        [CreateNew]
        public WorkWeekViewPresenter Presenter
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
            // The work item must already hold the navigation view, since its calendar objects are
            // used below without a null check.
            ScheduleNavigationView schedNavigationView = _presenter.JobSchedulingWorkItem.SchedNavView;
            // Shares the navigation view's calendar info and look, so the week view and the
            // printout show the same appointments and styling.
            ultraWeekView1.CalendarInfo = schedNavigationView.ScheduleCalendarInfo;
            ultraWeekView1.CalendarLook = schedNavigationView.ScheduleCalendarLook;

            WeekViewPrintDocument.CalendarInfo = schedNavigationView.ScheduleCalendarInfo;
            WeekViewPrintDocument.CalendarLook = schedNavigationView.ScheduleCalendarLook; 


            // Replaces any selection with the full week holding the navigation presenter's
            // ActiveDate, which is what makes this control show that week.
            ultraWeekView1.CalendarInfo.SelectedDateRanges.Clear();
            Week week = ultraWeekView1.CalendarInfo.GetWeek(schedNavigationView.Presenter.ActiveDate);
            ultraWeekView1.CalendarInfo.SelectedDateRanges.Add(week.FirstDate, week.LastDate);
        }


        private void ultraWeekView1_MoreActivityIndicatorClicked(object sender, Infragistics.Win.UltraWinSchedule.MoreActivityIndicatorClickedEventArgs e)
        {
            ScheduleNavigationView schedNavView = _presenter.JobSchedulingWorkItem.GetSmartPart<ScheduleNavigationView>();
            // Sets the active day on the navigation view's month calendar before switching tabs,
            // so the day view opens on the clicked day.
            schedNavView.scheduleMultiMonthView.CalendarInfo.ActiveDay = e.Day;
            // CalenderView changes before the tab switch, so a later PrintCalendar command no
            // longer prints this week.
            _presenter.JobSchedulingWorkItem.CalenderView = "DayView";
            _presenter.JobSchedulingWorkItem.setTabWorkspace("Day", "DayView");
        }

        /// <summary>
        /// Runs for every PrintCalendar command, so the check below keeps the week from printing
        /// while another view is active.
        /// </summary>
        [CommandHandler("PrintCalendar")]
        public void printDay(object sender, EventArgs e)
        {
            if (_presenter.JobSchedulingWorkItem.CalenderView == "WeekView")
            {
                // Set on every print because the designer default is Daily.
                WeekViewPrintDocument.PrintStyle = SchedulePrintStyle.Weekly;
                // The smaller font applies only while printing and is put back to 8 pt afterwards,
                // even when the dialog is cancelled.
                WeekViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 7.0f;
                PrintDialog PDialog = new System.Windows.Forms.PrintDialog();
                PDialog.Document = WeekViewPrintDocument;
                if (PDialog.ShowDialog() == DialogResult.OK)
                {
                    PDialog.Document.Print();
                }

                WeekViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 8.0f;

            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Disposes the presenter only when disposing explicitly, not when called from a
                // finalizer.
                if (_presenter != null) _presenter.Dispose();

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }       

        #region Designer generated code

        /// <summary>
        /// Wires the MoreActivityIndicatorClicked handler and links the print document to
        /// ultraWeekView1 as its template, so both need this to run before OnLoad.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.Header = new Infragistics.Win.Misc.UltraLabel();
            this.ultraWeekView1 = new Infragistics.Win.UltraWinSchedule.UltraWeekView();
            this.WeekViewPrintDocument = new Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ultraWeekView1)).BeginInit();
            this.SuspendLayout();
            // 
            // Header
            // 
            appearance9.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance9.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.DiagonalForward;
            appearance9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(45)))), ((int)(((byte)(150)))));
            appearance9.ForeColor = System.Drawing.Color.White;
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.Header.Appearance = appearance9;
            this.Header.Dock = System.Windows.Forms.DockStyle.Top;
            this.Header.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.Header.Location = new System.Drawing.Point(0, 0);
            this.Header.Name = "Header";
            this.Header.Padding = new System.Drawing.Size(10, 0);
            this.Header.Size = new System.Drawing.Size(683, 22);
            this.Header.TabIndex = 2;
            this.Header.Text = "Week";
            // 
            // ultraWeekView1
            // 
            this.ultraWeekView1.AutoAppointmentDialog = false;
            this.ultraWeekView1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraWeekView1.Location = new System.Drawing.Point(0, 22);
            this.ultraWeekView1.MaximumOwnersInView = 2;
            this.ultraWeekView1.Name = "ultraWeekView1";
            this.ultraWeekView1.OwnerDisplayStyle = Infragistics.Win.UltraWinSchedule.OwnerDisplayStyle.Separate;
            this.ultraWeekView1.OwnerNavigationStyle = Infragistics.Win.UltraWinSchedule.OwnerNavigationStyle.ListBox;
            this.ultraWeekView1.ScrollbarVisible = false;
            this.ultraWeekView1.ShowOwnerHeader = Infragistics.Win.DefaultableBoolean.True;
            this.ultraWeekView1.Size = new System.Drawing.Size(683, 570);
            this.ultraWeekView1.TabIndex = 3;
            this.ultraWeekView1.TimeDisplayStyle = Infragistics.Win.UltraWinSchedule.TimeDisplayStyleEnum.Office2003;
            this.ultraWeekView1.TipStyleActivity = Infragistics.Win.UltraWinSchedule.TipStyleActivity.None;
            this.ultraWeekView1.MoreActivityIndicatorClicked += new Infragistics.Win.UltraWinSchedule.MoreActivityIndicatorClickedEventHandler(this.ultraWeekView1_MoreActivityIndicatorClicked);
            // 
            // WeekViewPrintDocument
            // 
            this.WeekViewPrintDocument.CompressWeekends = Infragistics.Win.DefaultableBoolean.True;
            this.WeekViewPrintDocument.DocumentName = "Work Week";
            this.WeekViewPrintDocument.MemoBreakMode = Infragistics.Win.UltraWinSchedule.MemoBreakMode.OwnerBreak;
            this.WeekViewPrintDocument.PrintStyle = Infragistics.Win.UltraWinSchedule.SchedulePrintStyle.Daily;
            this.WeekViewPrintDocument.TemplateWeekView = this.ultraWeekView1;
            // 
            // WeekView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraWeekView1);
            this.Controls.Add(this.Header);
            this.Name = "WeekView";
            this.Size = new System.Drawing.Size(683, 592);
            ((System.ComponentModel.ISupportInitialize)(this.ultraWeekView1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion


    }
}
