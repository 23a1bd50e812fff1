using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.JobScheduling.Helper;
using MimeRia.Modules.JobScheduling.Interface.Constants;
using MimeRia.Schedule;

namespace MimeRia.Modules.JobScheduling
{
    /// <summary>
    /// The schedule's work item: the navigation view, the calendar view shown on the right
    /// (CalenderView, the name of its class, under TabTitle) and the tree states kept while the
    /// batch view overwrites the checks.
    /// </summary>
    public class JobSchedulingWorkItem : bribeLioWorkItem
    {
        private readonly List<JobSchedulingHelper.ProcessBase> treeProcessCollection = new List<JobSchedulingHelper.ProcessBase>();
        private readonly List<JobSchedulingHelper.ProcessBase> treeProcessGroupCollection = new List<JobSchedulingHelper.ProcessBase>();
        private string calenderView = "MonthView";
        private string tabTitle = "Month";

        public List<JobSchedulingHelper.ProcessBase> TreeProcessCollection
        {
            get { return treeProcessCollection; }
        }

        public List<JobSchedulingHelper.ProcessBase> TreeProcessGroupCollection
        {
            get { return treeProcessGroupCollection; }
        }

        public string CalenderView
        {
            get { return calenderView; }
            set { calenderView = value; }
        }

        public string TabTitle
        {
            get { return tabTitle; }
            set { tabTitle = value; }
        }

        public ScheduleNavigationView SchedNavView
        {
            get { return GetSmartPart<ScheduleNavigationView>(); }
        }

        public T GetSmartPart<T>()
        {
            List<T> parts = SmartParts.FindByType<T>();
            return parts.Count > 0 ? parts[0] : default(T);
        }

        public UltraMdiTabWorkspace TabWorkspace
        {
            get { return (UltraMdiTabWorkspace)Workspaces[WorkspaceNames.RightWorkspace]; }
        }

        /// <summary>
        /// The calendar views read the navigation view's month and calendar, so while the group is
        /// selected before the navigation view is on screen (at start-up) the calendar waits for it.
        /// </summary>
        [CommandHandler("ScheduleClick")]
        public void workSpace_GroupClick(object sender, EventArgs e)
        {
            if (ShellService.ActiveGroupText != "Schedule")
                return;
            if (NavigationShown)
                setTabWorkspace(TabTitle, CalenderView);
            else
            {
                Application.Idle -= WhenNavigationShown;
                Application.Idle += WhenNavigationShown;
            }
        }

        /// <summary>The navigation view sets its active date last when it loads.</summary>
        private bool NavigationShown
        {
            get { return SchedNavView.Presenter.ActiveDate != DateTime.MinValue; }
        }

        private void WhenNavigationShown(object sender, EventArgs e)
        {
            if (!NavigationShown)
                return;
            Application.Idle -= WhenNavigationShown;
            workSpace_GroupClick(sender, e);
        }

        [CommandHandler("MonthView")]
        public void ShowMonth(object sender, EventArgs e) { setTabWorkspace("Month", "MonthView"); }

        [CommandHandler("WeekView")]
        public void ShowWeek(object sender, EventArgs e) { setTabWorkspace("Week", "WeekView"); }

        [CommandHandler("WorkWeekView")]
        public void ShowWorkWeek(object sender, EventArgs e) { setTabWorkspace("Work Week", "WorkWeekView"); }

        [CommandHandler("DayView")]
        public void ShowDay(object sender, EventArgs e) { setTabWorkspace("Day", "DayView"); }

        /// <summary>
        /// Shows the calendar view of that class name as the Schedule tab. The view is made anew each
        /// time, so that on load it lays out the navigation view's active date; the one shown before
        /// is closed once it is in place, and another module's active tab is hidden.
        /// </summary>
        public void setTabWorkspace(string TabTitle, string SmartPartName)
        {
            this.TabTitle = TabTitle;
            CalenderView = SmartPartName;
            List<Control> shown = SmartParts.FindByType<Control>();
            shown.Remove(SchedNavView);
            if (TabWorkspace.ActiveSmartPart != null && !shown.Contains((Control)TabWorkspace.ActiveSmartPart))
                TabWorkspace.Hide(TabWorkspace.ActiveSmartPart);

            UltraMdiTabSmartPartInfo info = new UltraMdiTabSmartPartInfo();
            info.Title = TabTitle;
            info.PreferredGroup = "Schedule";
            object calendar = SmartParts.AddNew(typeof(ScheduleNavigationView).Assembly.GetType("MimeRia.Schedule." + SmartPartName, true), null);
            TabWorkspace.Show(calendar, info);
            foreach (Control view in shown)
            {
                TabWorkspace.Close(view);
                view.Dispose();
            }
        }
    }
}
