using System;
using System.Windows.Forms;

using System.Drawing.Printing;


using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
namespace MimeRia.Schedule
{
    [SmartPart]
    public partial class MonthView : UserControl, IMonthView
    {
        private MonthViewPresenter _presenter;
        /// <summary>
        /// ObjectBuilder creates a new presenter and injects it here before the view is used; the
        /// setter also links the presenter back to this view.
        /// </summary>
        [CreateNew]
        public MonthViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }


        public MonthView()
        {
            InitializeComponent();
        }
        
        /// <summary>
        /// OnLoad Event Handler
        ///     Shares the navigation view's calendar with this view and the print document
        ///     and selects the weeks of the active month.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();

            ScheduleNavigationView schedView = _presenter.JobSchedulingWorkItem.SchedNavView;
            ultraMonthViewSingle1.CalendarInfo = schedView.ScheduleCalendarInfo;
            ultraMonthViewSingle1.CalendarLook = schedView.ScheduleCalendarLook;


            // The print document uses the same calendar info and look, so it prints the data shown
            // on screen.
            MonthViewPrintDocument.CalendarInfo = schedView.ScheduleCalendarInfo;
            MonthViewPrintDocument.CalendarLook = schedView.ScheduleCalendarLook;

            // This calendar info is the navigation view's own object, so its selection is cleared
            // too.
            ultraMonthViewSingle1.CalendarInfo.SelectedDateRanges.Clear();
            DateTime firstDayOfSelectedMonth = new DateTime(schedView.SelectedMonth.Month.Year.YearNumber, schedView.SelectedMonth.Month.MonthNumber, 4);
            DateTime dtmFirstDateOfMonth;

            // Get first date of month
            dtmFirstDateOfMonth = new DateTime(schedView.Presenter.ActiveDate.Year, schedView.Presenter.ActiveDate.Month, 1);

            int intFirstWeekOfMonth = schedView.ScheduleCalendarInfo.GetWeekNumberForFirstDayOfMonth(dtmFirstDateOfMonth.Month, dtmFirstDateOfMonth.Year);
            int intLastWeekOfMonth = schedView.ScheduleCalendarInfo.GetWeekNumberForLastDayOfMonth(dtmFirstDateOfMonth.Month, dtmFirstDateOfMonth.Year);

            int intYear = dtmFirstDateOfMonth.Year;
            // In January a first week that is not week 1 is resolved against the previous year; the last
            // week always uses the month's own year.
            if (dtmFirstDateOfMonth.Month == 1 && intFirstWeekOfMonth != 1)
                intYear = dtmFirstDateOfMonth.Year - 1;

            // Get the Monday (date) of the first and last week of the month
            DateTime dtmStartDateOfWeek = schedView.ScheduleCalendarInfo.GetDateForFirstDayOfWeek(intFirstWeekOfMonth, intYear);
            DateTime dtmEndDateOfWeek   = schedView.ScheduleCalendarInfo.GetDateForFirstDayOfWeek(intLastWeekOfMonth, dtmFirstDateOfMonth.Year);
            
            // Get the end date of the last week of the month (sunday)
            dtmEndDateOfWeek = dtmEndDateOfWeek.AddDays(6);

            schedView.ScheduleCalendarInfo.SelectedDateRanges.Add(dtmStartDateOfWeek, dtmEndDateOfWeek);

            ultraMonthViewSingle1.Refresh();

            ultraMonthViewSingle1.ScrollDayIntoView(dtmFirstDateOfMonth, true);
        }


        /// <summary>
        /// When the user clicks on the more appointment indicator (+ display), load the specified day in the SCheduleNavigationView control
        /// </summary>
        private void ultraMonthViewSingle1_MoreActivityIndicatorClicked(
                object sender, Infragistics.Win.UltraWinSchedule.MoreActivityIndicatorClickedEventArgs e)
        {
            ScheduleNavigationView schedView = _presenter.JobSchedulingWorkItem.GetSmartPart<ScheduleNavigationView>();

            schedView.scheduleMultiMonthView.CalendarInfo.ActiveDay = e.Day;

            // Once this is no longer "MonthView", printDay here ignores PrintCalendar.
            _presenter.JobSchedulingWorkItem.CalenderView = "DayView";
            _presenter.JobSchedulingWorkItem.setTabWorkspace("Day", "DayView");
        }


        #region Commands

        [CommandHandler("PrintCalendar")]
        public void printDay(object sender, EventArgs e)
        {
            if (_presenter.JobSchedulingWorkItem.CalenderView == "MonthView")
            {
                this.MonthViewPrintDocument.PrintStyle = Infragistics.Win.UltraWinSchedule.SchedulePrintStyle.Monthly;
                // The look is shared with the on-screen views, so they also show 7 points until
                // the reset below.
                this.MonthViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 7;

                PrintDialog printDialog1 = new PrintDialog();
                printDialog1.Document = MonthViewPrintDocument;

                if (printDialog1.ShowDialog() == DialogResult.OK)
                {
                    printDialog1.Document.Print();
                }

                // Set to 8 points whether the dialog was confirmed or cancelled.
                this.MonthViewPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 8;
            }
        }
        #endregion
    }
}
