/*
 * Shows a work-week day view of the job schedule, with a gradient header above it, and prints it
 * on the "PrintCalendar" command. The view and the print document take their calendar data and
 * look from the navigation view's objects on load, then select the weekdays of the week that holds
 * the navigation view's active date. A creation filter narrows appointment elements, and a tooltip
 * handler shows each appointment's subject. The presenter is injected through the Presenter setter
 * and must be in place before OnLoad runs, since OnLoad reaches every shared object through it.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.Commands;

using Infragistics.Win;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinSchedule.DayView;


using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.JobScheduling;
using DayOfWeek = System.DayOfWeek;
using UIElement = Infragistics.Win.UIElement;



namespace MimeRia.Schedule
{
    [SmartPart]
    public partial class WorkWeekView : UserControl, IWorkWeekView, IUIElementCreationFilter 
    {

		#region ******** Constructors ********

        /// <summary>
        /// Constructor
		/// </summary>
		public WorkWeekView()
		{
			InitializeComponent();
		}

		#endregion

		#region ******** Presenter ********

        private WorkWeekViewPresenter _presenter;

        /// <summary>
        /// CreateNew has ObjectBuilder build a new presenter for this view, and the setter links
        /// the presenter back to the view so each can reach the other.
        /// </summary>
        [CreateNew]
        public WorkWeekViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                this._presenter.View = (IWorkWeekView)this;
            }
        }

		#endregion

        #region -------- Event Handlers --------


            /// <summary>
            /// The presenter is readied first, and the navigation view comes from its work item.
            /// WorkWeek and the print document are then given the same CalendarInfo and
            /// CalendarLook instances as that view, so they share one set of appointments,
            /// selections and appearance.
            /// </summary>
            protected override void OnLoad(EventArgs e)
            {
                this._presenter.OnViewReady();

                ScheduleNavigationView _schedNavView = this._presenter.JobSchedulingWorkItem.SchedNavView;
                this.WorkWeek.CalendarInfo = _schedNavView.ScheduleCalendarInfo;
                this.WorkWeek.CalendarLook = _schedNavView.ScheduleCalendarLook;
                this.WorkWeekPrintDocument.CalendarInfo = _schedNavView.ScheduleCalendarInfo;
                this.WorkWeekPrintDocument.CalendarLook = _schedNavView.ScheduleCalendarLook;

                this.WorkWeek.HideTimeSlotDescriptorArea = true;

                // The selection is based on the week that holds the navigation view's active date,
                // not on today's date.
                Week week = this.WorkWeek.CalendarInfo.GetWeek(_schedNavView.Presenter.ActiveDate);
                CheckFirstDate(week);
            }

            private void AddSelectedRange(DateTime startDate, int lastCount)
            {
                this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(startDate, lastCount);
            }

            /// <summary>
            /// Selects the Monday–Friday dates that fall within the seven days starting at
            /// week.FirstDate. Each case clears the old ranges first, then adds one range or two.
            /// For example, a week starting on Wednesday adds Wednesday with count 2 and the Monday
            /// five days later with count 1. Saturday and Sunday starts shift to the following
            /// Monday.
            /// </summary>
            private void CheckFirstDate(Week week)
            {
                DateTime start;
                int lastCount;

                switch (week.FirstDate.DayOfWeek)
                {
                    case System.DayOfWeek.Saturday:
                        start = week.FirstDate.AddDays(2);
                        lastCount = 4;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        break;
                    case DayOfWeek.Sunday:
                        start = week.FirstDate.AddDays(1);
                        lastCount = 4;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        break;
                    case DayOfWeek.Monday:
                        start = week.FirstDate;
                        lastCount = 4;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        break;
                    case DayOfWeek.Tuesday:
                        start = week.FirstDate;
                        lastCount = 3;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start.AddDays(6));
                        break;
                    case DayOfWeek.Wednesday:
                        start = week.FirstDate;
                        lastCount = 2;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start.AddDays(5), 1);
                        break;
                    case DayOfWeek.Thursday:
                        start = week.FirstDate;
                        lastCount = 1;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start.AddDays(4), 2);
                        break;
                    case DayOfWeek.Friday:
                        start = week.FirstDate;
                        lastCount = 0;
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Clear();
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start, lastCount);
                        this.WorkWeek.CalendarInfo.SelectedDateRanges.Add(start.AddDays(3), 3);
                        break;


                    // All seven DayOfWeek values have cases above, so only an out-of-range value
                    // lands here, and the selection is then left as it was.
                    default: break;
                }
            }

            private void CalendarInfo_BeforeSelectedDateRangeChange(object sender, BeforeSelectedDateRangeChangeEventArgs e) {
            }

            
            void IUIElementCreationFilter.AfterCreateChildElements(UIElement parent)
            {
                TimeSlotUIElement el = null;
                Rectangle rect;
                TextUIElement label = null;
                if (parent != el)
                    return;
                el = (TimeSlotUIElement)parent;
                label = new TextUIElement(parent, "Test");
                rect = parent.RectInsideBorders;
                label.Rect = rect;
                label.TextHAlign = HAlign.Center;
                parent.ChildElements.Add(label);
            }

            /// <summary>
            /// Appointment elements are made 28 pixels narrower than their parent element.
            /// Returning false still lets the default child elements be created inside the resized
            /// rectangle.
            /// </summary>
            bool IUIElementCreationFilter.BeforeCreateChildElements(UIElement parent)
            {
                if (parent is AppointmentUIElement || parent is AppointmentSelectedUIElement)
                {
                    parent.Rect = new Rectangle(parent.Rect.X, parent.Rect.Y, parent.Parent.Rect.Width - 28, parent.Rect.Height);
                }
                return false;
            }
            /// <summary>
            /// The tooltip shows only the appointment's subject.
            /// </summary>
            private void ultraDayView1_BeforeAppointmentToolTipDisplayed(object sender, BeforeAppointmentToolTipDisplayedEventArgs e)
            {
                e.ToolTipText = e.Appointment.Subject;
            }

            [CommandHandler("PrintCalendar")]
            public void printDay(object sender, EventArgs e)
            {
                // The handler does nothing unless the work item's CalenderView string is exactly
                // "WorkWeekView".
                if (this._presenter.JobSchedulingWorkItem.CalenderView == "WorkWeekView")
                {
                    WorkWeekPrintDocument.PrintStyle = SchedulePrintStyle.DayView;
                    // CalendarLook is the same object WorkWeek uses, so this drops the on-screen
                    // appointment font to 7 points until the reset below. The reset always sets 8,
                    // whatever the size was before.
                    WorkWeekPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 7;
                    PrintDialog _printDialog = new PrintDialog();
                    _printDialog.Document = WorkWeekPrintDocument;
                    // Printing happens only when the dialog returns OK; a cancel still reaches the
                    // font reset.
                    if (_printDialog.ShowDialog() == DialogResult.OK)
                        _printDialog.Document.Print();
                    WorkWeekPrintDocument.CalendarLook.AppointmentAppearance.FontData.SizeInPoints = 8;
                }
            }
         #endregion


		/// <summary>
		///  Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				// The presenter is disposed together with the designer components.
				if (this._presenter != null)
				{
					this._presenter.Dispose();
				}
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            this.Header = new Infragistics.Win.Misc.UltraLabel();
            this.WorkWeek = new Infragistics.Win.UltraWinSchedule.UltraDayView();
            this.WorkWeekPrintDocument = new Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.WorkWeek)).BeginInit();
            this.SuspendLayout();
            // 
            // Header
            // 
            appearance5.BackColor = System.Drawing.SystemColors.InactiveCaption;
            appearance5.BackColor2 = System.Drawing.SystemColors.Highlight;
            appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(45)))), ((int)(((byte)(150)))));
            appearance5.ForeColor = System.Drawing.Color.White;
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.Header.Appearance = appearance5;
            this.Header.Dock = System.Windows.Forms.DockStyle.Top;
            this.Header.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.Header.Location = new System.Drawing.Point(0, 0);
            this.Header.Name = "Header";
            this.Header.Padding = new System.Drawing.Size(10, 0);
            this.Header.Size = new System.Drawing.Size(783, 22);
            this.Header.TabIndex = 4;
            this.Header.Text = "Work Week";
            // 
            // WorkWeek
            // 
            this.WorkWeek.AutoAppointmentDialog = false;
            this.WorkWeek.Dock = System.Windows.Forms.DockStyle.Fill;
            this.WorkWeek.GroupingStyle = Infragistics.Win.UltraWinSchedule.DayViewGroupingStyle.ResourceCalendarGroup;
            this.WorkWeek.Location = new System.Drawing.Point(0, 22);
            this.WorkWeek.Name = "WorkWeek";
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(200)))));
            this.WorkWeek.NonWorkingHourTimeSlotAppearance = appearance13;
            this.WorkWeek.PreferredInViewColumnCount = 10;
            this.WorkWeek.Size = new System.Drawing.Size(783, 470);
            this.WorkWeek.TabIndex = 5;
            this.WorkWeek.Text = "ultraDayView1";
            appearance12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(200)))));
            this.WorkWeek.WorkingHourTimeSlotAppearance = appearance12;
            this.WorkWeek.BeforeAppointmentToolTipDisplayed += new Infragistics.Win.UltraWinSchedule.BeforeAppointmentToolTipDisplayedEventHandler(this.ultraDayView1_BeforeAppointmentToolTipDisplayed);
            this.WorkWeek.CalendarInfo.ActiveDay.DayOfWeek.WorkDayStartTime = DateTime.Today.AddHours(0);
            // 
            // WorkWeekPrintDocument
            // 
            this.WorkWeekPrintDocument.CompressWeekends = Infragistics.Win.DefaultableBoolean.True;
            this.WorkWeekPrintDocument.ExcludeNonWorkingDays = true;
            this.WorkWeekPrintDocument.TemplateDayView = this.WorkWeek;
            // 
            // WorkWeekView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.WorkWeek);
            this.Controls.Add(this.Header);
            this.Name = "WorkWeekView";
            this.Size = new System.Drawing.Size(783, 492);
            ((System.ComponentModel.ISupportInitialize)(this.WorkWeek)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion


        #region ******** Controls ********


        private UltraLabel Header;
        private IContainer components;
        /// <summary>
        /// Serves as TemplateDayView for WorkWeekPrintDocument, so prints follow its layout.
        /// </summary>
        private UltraDayView WorkWeek;
        private UltraSchedulePrintDocument WorkWeekPrintDocument;


		#endregion ******** Controls ********

	}
}
