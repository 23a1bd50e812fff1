/*
 * Runs a side panel that pairs a multi-month calendar with a checkbox tree of process groups, and
 * fills the shared UltraCalendarInfo with 30-minute appointment blocks for either jobs or batches.
 * On load the presenter is readied, the view-switch toolbar tools are built, the tree and one
 * calendar owner per process are created from the presenter's ProcessGroupCollection, and the
 * default check states are copied into the work item before the first RefreshCalendar.
 * RefreshCalendar is the hub: calenderViewType picks the tree and owner settings and whether jobs
 * or batches are fetched for the weeks around the first visible month. Tree checks, the view
 * buttons, calendar clicks and month scrolls all lead back to RefreshCalendar or to the populate
 * methods. Between handlers, state is carried by calenderViewType, monthMultiCurrentState,
 * visibleMonths and the presenter's ActiveDate.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinSchedule.MonthViewMulti;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.JobScheduling.Properties;
using MimeRia.Modules.JobScheduling.Helper;
using Owner = Infragistics.Win.UltraWinSchedule.Owner;


namespace MimeRia.Schedule
{
    /// <summary>
    /// The SmartPart attribute lets the Composite UI Application Block host this control in a
    /// workspace.
    /// </summary>
    [SmartPart]
    public class ScheduleNavigationView : UserControl, IScheduleNavigationView
    {
        /// <summary>
        /// These three tools are created in InitComponents during OnLoad, not in
        /// InitializeComponent, so they stay null until the control has loaded.
        /// </summary>
        private ButtonTool btnJobView;
        private ButtonTool btnBatchView;
        private PopupMenuTool popupMenuTool1;
        /// <summary>
        /// Cached reference to the month view's VisibleMonths. It is assigned during the first
        /// load, by the batch button and on every calendar click, and SelectedMonth reads it.
        /// </summary>
        private VisibleMonths visibleMonths;
        /// <summary>
        /// The last active day seen. It is taken from the calendar after the first refresh and
        /// updated on every BeforeActiveDayChanged.
        /// </summary>
        private Infragistics.Win.UltraWinSchedule.Day activeday;
        /// <summary>
        /// Assigned only through the Presenter setter, which also links the presenter back to this
        /// view.
        /// </summary>
        private ScheduleNavigationViewPresenter _presenter;

        /// <summary>
        /// Holds "Job", "BatchLoad" or "Batch". It chooses the populate path in RefreshCalendar and
        /// on clicks, and ProcessTree_BeforeCheck blocks tree checks only while it is "Batch".
        /// </summary>
        private string calenderViewType = "Job";

        /// <summary>
        /// Exposes the click state, which is "ActiveDay" normally and "VisibleMonths" after a month
        /// scroll.
        /// </summary>
        public string MonthMultiCurrentState
        {
            get { return monthMultiCurrentState; }
            set { monthMultiCurrentState = value; }
        }

        /// <summary>
        /// ObjectBuilder creates a new presenter for this attribute and assigns it here. This must
        /// happen before OnLoad, which calls _presenter.OnViewReady straight away.
        /// </summary>
        [CreateNew]
        public ScheduleNavigationViewPresenter Presenter
        {
            get { return _presenter; }
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }
        public string CalenderViewType
        {
            get { return calenderViewType; }
            set { calenderViewType = value; }
        }
        /// <summary>
        /// The first month of the cached visible set. Frame dates for jobs and batches, and the
        /// click-after-scroll date, are all built from it.
        /// </summary>
        public VisibleMonth SelectedMonth
        {
            get { return visibleMonths[0]; }
        }

        public Infragistics.Win.UltraWinSchedule.Day ActiveDay
        {
            get { return activeday; }
            set { activeday = value; }
        }

        /// <summary>
        /// Starts as "ActiveDay", so clicks before any scroll take the calendar's active day.
        /// </summary>
        private string monthMultiCurrentState = "ActiveDay";
        /// <summary>
        /// Only controls and event wiring are set up here. Everything that needs the presenter
        /// waits until OnLoad.
        /// </summary>
        public ScheduleNavigationView()
        {
            InitializeComponent();
            InitializeEvents();
        }

        /// <summary>
        /// The presenter is readied first, because the tree, owners, configuration and job data
        /// that follow all come from it. The context menu is built last.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            InitComponents();
            InitialSettingsForJobScheduleModule();
            BuildContextMenu();
        }

        /// <summary>
        /// Bound to the "Refresh" command. Inside this class it is also called directly, with null
        /// or this as the sender.
        /// </summary>
        [CommandHandler("Refresh")]
        public void RefreshCalendar(object sender, EventArgs e)
        {
            // Both check handlers are detached while the view is rebuilt, because the setup code
            // changes check states itself. If AfterCheck stayed attached, each of those changes
            // would call ProcessGroupSelected or ProcessSelected, which call RefreshCalendar
            // again. Both handlers are attached again at the end, even when the active shell group
            // is not "Schedule".
            ProcessTree.BeforeCheck -= ProcessTree_BeforeCheck;
            ProcessTree.AfterCheck -= ProcessTree_AfterCheck;
            // The calendar is rebuilt only while the shell's active group is "Schedule". Otherwise
            // only the handlers are detached and attached again.
            if (_presenter.bribeLioWorkItem.ShellService.ActiveGroupText.Equals("Schedule"))
            {
                // The first day of the week is applied before populating, because
                // GetDateForFirstDayOfWeek in the frame calculations depends on it.
                SetFirstDayOfWeek();

                // "BatchLoad" is set by the batch button, and InitialSettingsForBatchView then
                // changes it to "Batch". "Batch" has no case of its own, so it falls to the
                // default case and later refreshes stay in batch view.
                switch (calenderViewType)
                {
                    case "BatchLoad":
                        InitialSettingsForBatchView();
                        PopulateCalenderWithBatches();
                        break;
                    case "Job":
                        InitialSettingsForJobView();
                        PopulateCalenderWithJobs();
                        break;
                    default:
                        InitialSettingsForBatchView();
                        PopulateCalenderWithBatches();
                        break;
                }
            }
            ProcessTree.BeforeCheck += ProcessTree_BeforeCheck;
            ProcessTree.AfterCheck += ProcessTree_AfterCheck;
        }

        /// <summary>
        /// The tree's context menu is built by the shell service under the key "ScheduleTree".
        /// </summary>
        private void BuildContextMenu()
        {
            ProcessTree.ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("ScheduleTree");
        }

        //Sets first day of week as per the settings
        private void SetFirstDayOfWeek()
        {
            // The items are matched by their enum name against the configured text. If nothing
            // matches, the calendar keeps its current first day of week.
            ArrayList weekDay = new ArrayList()
                                    {
                                        FirstDayOfWeek.Monday,
                                        FirstDayOfWeek.Tuesday,
                                        FirstDayOfWeek.Wednesday,
                                        FirstDayOfWeek.Thursday,
                                        FirstDayOfWeek.Friday,
                                        FirstDayOfWeek.Saturday,
                                        FirstDayOfWeek.Sunday
                                    };

            foreach (var value in weekDay)
            {
                // The configured value is read again on each pass and compared with the enum name
                // using exact, case-sensitive string equality. For example, "Monday" matches but
                // "monday" does not.
                if (value.ToString() == _presenter.CutConfigService.GetConfigValue(Configs.FirstDayOfWeek.Name).NewValue)
                {
                    // ArrayList holds the values as object, so the matched item is cast back to
                    // FirstDayOfWeek.
                    ScheduleCalendarInfo.FirstDayOfWeek = (FirstDayOfWeek)value;
                    break;
                }
            }
        }

        private void InitialSettingsForJobScheduleModule()
        {
            // The tree is built before the owners are created and before the default selections
            // are copied, because both of those read the IsChecked flags and tree nodes that this
            // step sets.
            PopulateProcessTree();
            // One owner is created per process here, keyed by ProcessID text, so later code can
            // find an owner from a tree node key.
            setInitialStateOfProcessesInCalendar();

            ProcessGroupDefaultSelection();
            ProcessDefaultSelection();
            // This must run before RefreshCalendar, because SelectedMonth reads visibleMonths[0].
            visibleMonths = scheduleMultiMonthView.VisibleMonths;
            RefreshCalendar(null, null);
            // The active day is read after the refresh, so it reflects the calendar as populated.
            activeday = ScheduleCalendarInfo.ActiveDay;
            // The presenter's ActiveDate starts as the calendar's active date. Clicks, scrolls and
            // active-day changes update it later.
            _presenter.ActiveDate = ScheduleCalendarInfo.ActiveDay.Date;
        }

        private void InitialSettingsForJobView()
        {
            // All owners are made visible first. PersistProcessesSelection then hides the owners
            // of unchecked processes, so the order of these two steps matters.
            ShowProcessesOnCalendar(true);

            // Group states are restored before process states. The process pass then sets each
            // child's state and shows or hides its owner.
            PersistProcessGroupsSelection();
            PersistProcessesSelection();
            // Once the view is "Job", later refreshes take the Job case.
            calenderViewType = "Job";
        }

        private void InitialSettingsForBatchView()
        {
            // Batch view clears every check and then checks only the Cutting group. All other
            // groups are disabled, and ProcessTree_BeforeCheck cancels user checks while the view
            // type is "Batch".
            DeselectProcessTree(CheckState.Unchecked);
            CheckCuttingProcessInTree();
            ShowProcessesOnCalendar(false);
            // Owner "4" is the owner that batch appointments are attached to. It is shown again
            // after all owners were hidden.
            ScheduleCalendarInfo.Owners["4"].Visible = true;
            calenderViewType = "Batch";
            // The tab workspace is reset using the work item's title and its current calendar
            // view.
            _presenter.JobSchedulingWorkItem.setTabWorkspace(_presenter.JobSchedulingWorkItem.TabTitle, _presenter.JobSchedulingWorkItem.CalenderView);
        }

        /// <summary>
        /// BeforeCheck is wired in InitializeComponent and AfterCheck here, so both tree handlers
        /// are attached once construction ends.
        /// </summary>
        private void InitializeEvents()
        {
            BtnCollapseAll.Click += BtnCollapseAll_Click;
            BtnExpandAll.Click += BtnExpandAll_Click;
            ProcessTree.AfterCheck += ProcessTree_AfterCheck;
            // Disposal triggers the save of the process filter through
            // ScheduleNavigationView_Disposed.
            this.Disposed += ScheduleNavigationView_Disposed;
            // Removing the handler before adding it keeps it from being attached twice.
            scheduleMultiMonthView.Click -= scheduleMultiMonthView_Click;
            scheduleMultiMonthView.Click += scheduleMultiMonthView_Click;
            ScheduleCalendarInfo.BeforeActiveDayChanged += ScheduleCalendarInfo_BeforeActiveDayChanged;
        }

        /// <summary>
        /// Asks the presenter to save the process filter when the control is disposed.
        /// </summary>
        void ScheduleNavigationView_Disposed(object sender, EventArgs e)
        {
            _presenter.SaveProcessFilterOnClosing();
        }

        protected void ScheduleCalendarInfo_BeforeActiveDayChanged(object sender, BeforeActiveDayChangedEventArgs e)
        {
            // The active day and date are recorded even when the change is cancelled in
            // WorkWeekView, so the presenter still sees the day the user clicked.
            activeday = e.Day;
            _presenter.ActiveDate = e.Day.Date;
            // Cancelling in WorkWeekView leaves the calendar's own active day unchanged.
            if (_presenter.JobSchedulingWorkItem.CalenderView == "WorkWeekView")
            {
                e.Cancel = true;
            }
        }
        private void BtnExpandAll_Click(object sender, EventArgs e)
        {
            ProcessTree.ExpandAll();
        }

        private void BtnCollapseAll_Click(object sender, EventArgs e)
        {
            ProcessTree.CollapseAll();
        }

        private void btnBatchView_ToolClick(object sender, ToolClickEventArgs e)
        {
            var button = e.Tool as ButtonTool;
            // The drop-down shows the caption of the chosen tool, for example "View: Batches".
            DropDownFilter.Text = button.SharedProps.Caption;
            // The visible months are cached again here, so SelectedMonth matches what is on screen
            // before the batch fetch.
            visibleMonths = scheduleMultiMonthView.VisibleMonths;
            calenderViewType = "BatchLoad";
            // Appointments are cleared before switching views, so blocks from one view are never
            // left under the other.
            ScheduleCalendarInfo.Appointments.Clear();
            // The presenter's month counter is reset to 0 on every view switch.
            _presenter.CurrentMonthNumber = 0;
            RefreshCalendar(null, null);
        }

        private void btnJobView_ToolClick(object sender, ToolClickEventArgs e)
        {
            var button = e.Tool as ButtonTool;
            // Unlike the batch button, this handler does not refresh visibleMonths, so the cached
            // months from the last click or load are used.
            DropDownFilter.Text = button.SharedProps.Caption;
            calenderViewType = "Job";
            ScheduleCalendarInfo.Appointments.Clear();
            _presenter.CurrentMonthNumber = 0;
            RefreshCalendar(null, null);
        }


        /// <summary>
        /// Only the exact value "Batch" cancels a check. In "Job" and "BatchLoad", checks go
        /// through.
        /// </summary>
        private void ProcessTree_BeforeCheck(object sender, BeforeCheckEventArgs e)
        {
            if (calenderViewType == "Batch")
            {
                e.Cancel = true;
            }
        }

        protected void scheduleMultiMonthView_Click(object sender, EventArgs e)
        {
            // "VisibleMonths" is set only by BeforeMonthScroll. A click after a scroll builds the
            // active date from the newly shown month and the current day number.
            if (monthMultiCurrentState =="VisibleMonths")
            {
                // The year and month come from the newly shown first month, and the presenter's
                // FindDayNumber works out the day from the calendar's current day number.
                _presenter.ActiveDate =
                    new DateTime(SelectedMonth.Month.Year.YearNumber, SelectedMonth.Month.MonthNumber,
                                 _presenter.FindDayNumber(SelectedMonth.Month,
                                                      ScheduleCalendarInfo.ActiveDay.DayNumber));
            }
            if (monthMultiCurrentState == "ActiveDay")
            {
                // In WorkWeekView the date is not taken from the calendar here, because
                // BeforeActiveDayChanged has already recorded it and cancelled the change.
                if (!(_presenter.JobSchedulingWorkItem.CalenderView == "WorkWeekView"))
                    _presenter.ActiveDate = ScheduleCalendarInfo.ActiveDay.Date;
            }
            // The sender is cast to UltraMonthViewMulti, so this handler expects to be wired only
            // to a month view.
            visibleMonths = ((UltraMonthViewMulti)sender).VisibleMonths;
            _presenter.JobSchedulingWorkItem.setTabWorkspace(_presenter.JobSchedulingWorkItem.TabTitle, _presenter.JobSchedulingWorkItem.CalenderView);

            // The calendar is repopulated only when the active date falls outside the range the
            // presenter treats as loaded. Clicks within that range reuse the appointments already
            // shown.
            if (!_presenter.IsDateInRange(_presenter.ActiveDate))
            {
                // Both "Batch" and the short-lived "BatchLoad" value lead to the batch path.
                if ((CalenderViewType == "Batch") || (CalenderViewType == "BatchLoad"))
                {
                    PopulateCalenderWithBatches();
                }
                if (CalenderViewType == "Job")
                {
                    PopulateCalenderWithJobs();
                }
            }
            // The state is reset, so only the first click after a scroll uses the visible month.
            monthMultiCurrentState = "ActiveDay";
        }
        /// <summary>
        /// The state flag is set so the next click reads the visible month. The active date is
        /// moved into the new month and clamped: for example, active day 30 scrolled to February
        /// 2024 gives 29 February 2024.
        /// </summary>
        private void scheduleMultiMonthView_BeforeMonthScroll(object sender, BeforeMonthScrollEventArgs e)
        {
            monthMultiCurrentState = "VisibleMonths";
            _presenter.ActiveDate = GetValidActiveDate(e.NewFirstMonth.Year.YearNumber, e.NewFirstMonth.MonthNumber,
                                                       ScheduleCalendarInfo.ActiveDay.DayNumber);
        }
        /// <summary>
        /// This clamps the day to the length of the target month. For example, day 31 requested for
        /// February 2023 gives 28 February 2023.
        /// </summary>
        protected DateTime GetValidActiveDate(int RequestedYear, int RequestedMonth, int RequestedDay)
        {
            // A day less than or equal to the month's length is used as it is. A RequestedDay
            // below 1 is not clamped, so the DateTime constructor throws for it.
            DateTime ValidActiveDate;
            // DateTime.DaysInMonth throws ArgumentOutOfRangeException when the month is outside 1
            // to 12.
            int DaysInMonth = DateTime.DaysInMonth(RequestedYear, RequestedMonth);
            //  If requested day is greater than days in month then we should use the last day of the month as the ActiveDay
            if (RequestedDay > DaysInMonth)
            {
                ValidActiveDate = new DateTime(RequestedYear, RequestedMonth, DaysInMonth);
            }
            else
            {
                ValidActiveDate = new DateTime(RequestedYear, RequestedMonth, RequestedDay);
            }
            return ValidActiveDate;
        }
        private void setInitialStateOfProcessesInCalendar()
        {
            ProcessGroupCollection processgroupcollection = _presenter.ProcessGroupCollection;
            // Owners are built only when fewer than two exist, meaning no process owners yet. This
            // stops later loads from adding duplicate keys. Each owner key is the ProcessID text,
            // which is the same key the tree's process nodes use.
            if (ScheduleCalendarInfo.Owners.Count < 2)
            {
                ScheduleCalendarInfo.Owners.Clear();
                // Owners[0] is still read after Clear, and it is hidden so that appointments are
                // shown only under process owners.
                ScheduleCalendarInfo.Owners[0].Visible = false;
                foreach (ProcessGroup processgroup in processgroupcollection)
                {
                    ProcessCollection processes = processgroup.ProcessCollection;
                    foreach (Infrastructure.Interface.BusinessEntities.Process process in processes)
                    {
                        Owner owner = ScheduleCalendarInfo.Owners.Add(process.ProcessID.ToString(), process.ProcessName);
                        // An owner starts visible only when its process was saved as checked.
                        owner.Visible = process.IsChecked;
                    }
                }
            }
        }
        /// <summary>
        /// All owners are set to the same visibility, including owner "4", which batch view shows
        /// again afterwards.
        /// </summary>
        private void ShowProcessesOnCalendar(bool visible)
        {
            foreach (Owner owner in ScheduleCalendarInfo.Owners)
            {
                owner.Visible = visible;
            }
            // The owner at index 0 stays hidden whatever value is passed in.
            ScheduleCalendarInfo.Owners[0].Visible = false;
        }

        /// <summary>
        /// Nodes with children are groups. A group that has no processes has no child nodes, so it
        /// is sent to ProcessSelected with its "ID:name" key.
        /// </summary>
        protected void ProcessTree_AfterCheck(object sender, NodeEventArgs e)
        {
            // The presenter is told to update its tree state only in Job view.
            _presenter.UpdateTreeState = calenderViewType == "Job";
            // The node whose check changed is taken from the event arguments.
            UltraTreeNode TreeNode = e.TreeNode;
            if (TreeNode.HasNodes)
            {
                ProcessGroupSelected(TreeNode);
            }
            else
            {
                ProcessSelected(TreeNode);
            }
        }

        /// <summary>
        /// The presenter applies the group click by key. If it then reports fewer than one checked
        /// process and the view is not "BatchLoad", the same click is applied again before anything
        /// is redrawn. Otherwise the calendar is refreshed.
        /// </summary>
        private void ProcessGroupSelected(UltraTreeNode ParentNode)
        {
            _presenter.ClickOnProcessGroup(ParentNode.Key);
            if (_presenter.ProcessChecked() < 1 && calenderViewType != "BatchLoad")
            {
                ProcessGroupSelected(ParentNode);
            }
            else
            {
                RefreshCalendar(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// Works like ProcessGroupSelected, but for a single process key, which is the ProcessID
        /// text.
        /// </summary>
        private void ProcessSelected(UltraTreeNode ProcessNode)
        {
            _presenter.ClickOnProcess(ProcessNode.Key);
            if (_presenter.ProcessChecked() < 1 && calenderViewType != "BatchLoad")
            {
                ProcessSelected(ProcessNode);
            }
            else
            {
                RefreshCalendar(this, EventArgs.Empty);
            }
        }

        private void PopulateProcessTree()
        {
            // Both check handlers are detached, because setting CheckedState on the new nodes
            // would otherwise start the click and refresh path for every node.
            ProcessTree.BeforeCheck -= ProcessTree_BeforeCheck;
            ProcessTree.AfterCheck -= ProcessTree_AfterCheck;

            ProcessGroupCollection ProcessGroupCollection = _presenter.ProcessGroupCollection;
            // The tree is cleared before rebuilding, so reloading does not add duplicate group
            // keys.
            ProcessTree.Nodes.Clear();

            foreach (ProcessGroup pge in ProcessGroupCollection)
            {
                UltraTreeNode ParentNode = new UltraTreeNode();
                ParentNode.Text = pge.ProcessGroupName;
                // Group keys combine the ID and the name with ":", so they cannot clash with
                // process node keys, which are plain ProcessID text.
                ParentNode.Key = pge.ProcessGroupID.ToString() + ":" + pge.ProcessGroupName;
                ProcessTree.Nodes.Add(ParentNode);
                // The parent is looked up again by its new key, which returns the node just added.
                // Its check state is then derived from its children.
                ParentNode.CheckedState = CreateTree(ProcessTree.Nodes[ParentNode.Key], pge);
                // A group counts as checked only when its state is fully Checked. An Indeterminate
                // group is stored as IsChecked false.
                if (ParentNode.CheckedState == CheckState.Checked)
                {
                    pge.IsChecked = true;
                }
                else
                {
                    pge.IsChecked = false;
                }
            }
            ProcessTree.BeforeCheck += ProcessTree_BeforeCheck;
            ProcessTree.AfterCheck += ProcessTree_AfterCheck;
        }

        /// <summary>
        /// This returns Checked when all processes are checked, Indeterminate when only some are,
        /// and Unchecked when none are. A group with no processes counts as Checked, because 0
        /// equals 0.
        /// </summary>
        private CheckState CreateTree(UltraTreeNode ParentNode, ProcessGroup pge)
        {
            // The state starts as Unchecked and becomes Indeterminate as soon as one child is
            // checked.
            CheckState cs = CheckState.Unchecked;
            ProcessCollection processes = pge.ProcessCollection;

            int checkedcount = 0;
            foreach (Infrastructure.Interface.BusinessEntities.Process process in processes)
            {
                UltraTreeNode ChildNode = new UltraTreeNode();
                ChildNode.Key = process.ProcessID.ToString();
                ChildNode.Text = process.ProcessName;
                if (process.IsChecked)
                {
                    cs = CheckState.Indeterminate;
                    ChildNode.CheckedState = CheckState.Checked;
                    checkedcount++;
                }
                else
                {
                    ChildNode.CheckedState = CheckState.Unchecked;
                }
                ParentNode.Nodes.Add(ChildNode);
            }

            // For example, with 3 processes and 2 checked, checkedcount is 2, not 3, so the group
            // stays Indeterminate. With all 3 checked it becomes Checked.
            if (checkedcount == processes.Count)
            {
                cs = CheckState.Checked;
            }
            return cs;
        }

        /// <summary>
        /// This copies the tree's states into the work item, so they can be restored after batch
        /// view has overwritten the checks. Entries are matched later by node text, so with
        /// duplicate names only the first entry is used.
        /// </summary>
        private void ProcessGroupDefaultSelection()
        {
            // The list is cleared first, so each load replaces the saved group states instead of
            // adding to them.
            _presenter.JobSchedulingWorkItem.TreeProcessGroupCollection.Clear();
            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                _presenter.JobSchedulingWorkItem.TreeProcessGroupCollection.Add(new JobSchedulingHelper.ProcessBase(ParentNode.Text, ParentNode.CheckedState));
            }
        }

        /// <summary>
        /// Process states from every group are flattened into one list in tree order, with each
        /// entry keyed by node text.
        /// </summary>
        private void ProcessDefaultSelection()
        {
            // The list is cleared first, so each load replaces the saved process states instead of
            // adding to them.
            _presenter.JobSchedulingWorkItem.TreeProcessCollection.Clear();

            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                foreach (UltraTreeNode ProcessNode in ParentNode.Nodes)
                {
                    _presenter.JobSchedulingWorkItem.TreeProcessCollection.Add(new JobSchedulingHelper.ProcessBase(ProcessNode.Text, ProcessNode.CheckedState));
                }
            }
        }

        private void CheckCuttingProcessInTree()
        {
            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                // The group is matched by its display text. If no group is named "Cutting", every
                // group is disabled and nothing is checked.
                if (ParentNode.Text == "Cutting")
                {
                    ParentNode.CheckedState = CheckState.Checked;
                    // This assumes the Cutting group has at least two processes. The first is
                    // unchecked and disabled, and the second is checked.
                    ParentNode.Nodes[0].CheckedState = CheckState.Unchecked;
                    ParentNode.Nodes[0].Enabled = false;
                    ParentNode.Nodes[1].CheckedState = CheckState.Checked;
                }
                else
                {
                    ParentNode.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Every group and process node gets the state passed in. In this class it is called only
        /// with Unchecked.
        /// </summary>
        private void DeselectProcessTree(CheckState state)
        {
            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                ParentNode.CheckedState = state;
                foreach (UltraTreeNode ProcessNode in ParentNode.Nodes)
                {
                    ProcessNode.CheckedState = state;
                }
            }
        }

        private void PersistProcessesSelection()
        {
            List<JobSchedulingHelper.ProcessBase> TreeProcessCollection =
                _presenter.JobSchedulingWorkItem.TreeProcessCollection;

            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                // Leaving batch view enables all nodes again and restores each process's saved
                // state. The node key doubles as the owner key, which is how unchecked processes
                // get their calendar owner hidden.
                ParentNode.Enabled = true;
                foreach (UltraTreeNode ProcessNode in ParentNode.Nodes)
                {
                    // Every process node text needs a saved entry, because the result is used
                    // directly and FindProcess returns null when no entry matches.
                    JobSchedulingHelper.ProcessBase Process = FindProcess(ProcessNode.Text, TreeProcessCollection);
                    ProcessNode.CheckedState = Process.State;
                    ProcessNode.Enabled = true;
                    if (Process.State == CheckState.Unchecked)
                    {
                        // The node key doubles as the owner key. Checked processes stay visible
                        // from the earlier ShowProcessesOnCalendar(true).
                        ScheduleCalendarInfo.Owners[ProcessNode.Key].Visible = false;
                    }
                }
            }
        }

        /// <summary>
        /// Group check states are restored by matching node text against the saved group list.
        /// </summary>
        private void PersistProcessGroupsSelection()
        {
            List<JobSchedulingHelper.ProcessBase> TreeProcessGroupCollection =
                _presenter.JobSchedulingWorkItem.TreeProcessGroupCollection;

            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                // Every group node text needs a saved entry, because the returned entry is used
                // without a null check.
                JobSchedulingHelper.ProcessBase Process = FindProcess(ParentNode.Text, TreeProcessGroupCollection);
                ParentNode.CheckedState = Process.State;
            }
        }

        /// <summary>
        /// Returns the first entry whose Name equals the text, or null when there is none.
        /// </summary>
        public JobSchedulingHelper.ProcessBase FindProcess(string text, List<JobSchedulingHelper.ProcessBase> TreeCollection)
        {
            foreach (JobSchedulingHelper.ProcessBase p in TreeCollection)
            {
                if (p.Name == text)
                    return p;
            }
            return null;
        }

        /// <summary>
        /// Bound to the "ScheduleTreeSelectAll" command. Only group nodes are set. Each change
        /// raises the check events, so each group goes through ProcessGroupSelected and a refresh
        /// unless batch view cancels it.
        /// </summary>
        [CommandHandler("ScheduleTreeSelectAll")]
        public void SelectAll_Click(object sender, EventArgs e)
        {
            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                ParentNode.CheckedState = CheckState.Checked;
            }
        }

        /// <summary>
        /// Bound to the "ScheduleTreeDeSelectAll" command. Each group that changes raises the same
        /// check events as a user click.
        /// </summary>
        [CommandHandler("ScheduleTreeDeSelectAll")]
        public void DeselectAll_Click(object sender, EventArgs e)
        {
            foreach (UltraTreeNode ParentNode in ProcessTree.Nodes)
            {
                // The Cutting group is left checked when all groups are deselected.
                if (ParentNode.Text != "Cutting")
                {
                    ParentNode.CheckedState = CheckState.Unchecked;
                    if (ParentNode.CheckedState == CheckState.Checked)
                    {
                        ParentNode.CheckedState = CheckState.Unchecked;
                    }
                }
            }
        }

        /// <summary>
        /// A wait cursor is shown while jobs are fetched and turned into appointments.
        /// </summary>
        public void PopulateCalenderWithJobs()
        {
            Cursor = Cursors.WaitCursor;

            PopulateScheduleCalendarInfoWithSelectedMonthsJobProcesses();
            Cursor = Cursors.Default;
        }

        /// <summary>
        /// The frame starts on the first day of the week that contains the 1st of the month. For
        /// example, with Monday as the first day, March 2024 starts its frame on Monday 26
        /// February.
        /// </summary>
        protected DateTime GetCalendarFrameStartDate(DateTime DayInMonth)
        {
            DateTime StartDate = new DateTime(DayInMonth.Year, DayInMonth.Month, 1);

            // The calendar returns the date that starts the week containing the 1st, based on the
            // first day of week set earlier.
            DateTime FrameStartDate = scheduleMultiMonthView.CalendarInfo.GetDateForFirstDayOfWeek(StartDate);
            return FrameStartDate;

        }

        /// <summary>
        /// This adds the month's length plus 7 days to the 1st, goes back to the start of that
        /// week, and subtracts one day. For March 2024 with Monday first: 1 March + 38 days is
        /// Monday 8 April, so the frame ends on Sunday 7 April.
        /// </summary>
        protected DateTime GetCalendarFrameEndDate(DateTime DayInMonth)
        {
            DateTime FirstOfMonth = new DateTime(DayInMonth.Year, DayInMonth.Month, 1);
            // Adding the month's length to the 1st gives the 1st of the next month, and 7 more
            // days move into the week after it. The frame therefore always ends on the last day of
            // the week that contains the next month's 1st. For example, February 2023 with Monday
            // first ends on Sunday 5 March.
            DateTime EndDate = FirstOfMonth.AddDays(DateTime.DaysInMonth(FirstOfMonth.Year, FirstOfMonth.Month) + 7);

            DateTime FrameEndDate = scheduleMultiMonthView.CalendarInfo.GetDateForFirstDayOfWeek(EndDate).AddDays(-1);
            return FrameEndDate;
        }

        protected JobCollection GetCalendarJobCollectionForSelectedMonth()
        {
            // Only the year and month of the first visible month matter. The day is fixed to 1.
            DateTime TheDateInMonth = new DateTime(SelectedMonth.Month.Year.YearNumber, SelectedMonth.Month.MonthNumber, 1);
            DateTime FrameStartDate = GetCalendarFrameStartDate(TheDateInMonth);
            DateTime FrameEndDate = GetCalendarFrameEndDate(TheDateInMonth);
            // The presenter fetches the jobs that fall within the whole frame, not only the
            // selected month.
            JobCollection jobs = _presenter.GetJobCollection(FrameStartDate, FrameEndDate);
            return jobs;

        }

        protected void PopulateScheduleCalendarInfoWithDesignatedJobProcesses(JobCollection DesignatedJobWithProcesses)
        {
            // Appointments are cleared first, so the per-day stacking in FindStartDateforTheJob
            // starts at midnight for each owner.
            ScheduleCalendarInfo.Appointments.Clear();
            foreach (Job job in DesignatedJobWithProcesses)
            {
                foreach (JobProcess jobprocess in job.JobProcessCollection)
                {
                    // This yields one entry for each working day in the process's date span. The
                    // time of day is dropped later by FindStartDateforTheJob.
                    List<DateTime> Dates = GetProcessDateCollection(jobprocess.StartDate, jobprocess.EndDate);

                    foreach (DateTime date in Dates)
                    {

                        // Each block lasts 30 minutes. A new block starts where the owner's last
                        // appointment on that day ends, so blocks for the same process stack
                        // through the day in the order they are added.
                        DateTime startDateTime = FindStartDateforTheJob(jobprocess, date);
                        DateTime endDateTime = startDateTime.AddMinutes(30);
                        Appointment appointment = CreateAppointment(startDateTime, endDateTime, job,
                                          jobprocess.Process.ProcessID.ToString());
                        // The background image shows whether this process is completed, ready or
                        // not ready within its job.
                        appointment.Appearance.ImageBackground = FormatProcessBlock(job, jobprocess);
                        ScheduleCalendarInfo.Appointments.Add(appointment);
                    }
                }
            }

        }
        protected void PopulateScheduleCalendarInfoWithSelectedMonthsJobProcesses()
        {
            // The jobs for the frame around the first visible month are fetched and then drawn in
            // one pass.
            JobCollection jobs = GetCalendarJobCollectionForSelectedMonth();
            PopulateScheduleCalendarInfoWithDesignatedJobProcesses(jobs);
        }

        /// <summary>
        /// Non-working days are skipped forward, so every date added is a working day according to
        /// WorkflowService.
        /// </summary>
        protected List<DateTime> GetProcessDateCollection(DateTime ProcessStartDateTime, DateTime ProcessEndDateTime)
        {
            // Example: for a start on Friday 5 January 2024 and an end on Monday 8 January, where
            // the 6th and 7th are not working days, the list holds the 5th and the 8th. The
            // start's time of day is kept on each entry.
            List<DateTime> DateCollection = new List<DateTime>();
            DateTime date = ProcessStartDateTime;
            // Only dates are compared, so times are ignored. An end date earlier than the start
            // date gives an empty list.
            while (date.Date <= ProcessEndDateTime.Date)
            {
                //Process considering only work days, without holidays
                while (!(_presenter.WorkflowService.IsWorkingDay(date)))
                {
                    date = date.AddDays(1);
                }

                // This check is needed because the skip loop above can move past the end date.
                if (date.Date <= ProcessEndDateTime.Date)
                {
                    DateCollection.Add(date);
                }
                date = date.AddDays(1);
            }
            return DateCollection;
        }
        private DateTime getStartDateRange()
        {
            DateTime startrange;
            int month;
            int year;
            // In "ActiveDay" state the month comes from the presenter's ActiveDate. After a scroll
            // it comes from the first visible month.
            if (monthMultiCurrentState == "ActiveDay")
            {
                month = _presenter.ActiveDate.Month;
                year = _presenter.ActiveDate.Year;
            }
            else
            {
                month = SelectedMonth.Month.MonthNumber;
                year = SelectedMonth.Month.Year.YearNumber;
            }
            Month month1 = ScheduleCalendarInfo.GetMonth(month, year);
            // For January the range starts on 1 December of the previous year. For any other month
            // it starts on the 1st of that month.
            if (month1.MonthNumber == 1)
            {
                startrange = new DateTime(month1.Year.YearNumber - 1, 12, 1);
            }
            else
            {
                startrange = new DateTime(month1.Year.YearNumber, month1.MonthNumber, 1);
            }
            return startrange;
        }

        /// <summary>
        /// Only the owner's appointments between 00:00 and 23:59 of that date are looked at.
        /// </summary>
        private DateTime FindStartDateforTheJob(JobProcess jobprocess, DateTime date)
        {
            DateTime adate = date.Date;
            DateTime startDate = adate.AddHours(0);
            AppointmentsSubsetCollection appointObj =
                ScheduleCalendarInfo.Owners[jobprocess.Process.ProcessID.ToString()].GetAppointmentsInRange(startDate,
                                                                                                 startDate.AddHours(23).
                                                                                                     AddMinutes(59));

            if (appointObj.Count > 0)
            {
                // The end of the last appointment in the subset becomes the next start. For
                // example, if the subset holds 00:00 to 00:30 and 00:30 to 01:00 in that order,
                // the next block starts at 01:00.
                return appointObj[appointObj.Count - 1].EndDateTime;
            }

            return startDate;
        }
        /// <summary>
        /// The subject is the site and the job name joined by ":". The owner is looked up by the
        /// process key that was passed in.
        /// </summary>
        private Appointment CreateAppointment(DateTime startDateTime, DateTime endDateTime, Job job, string ownerKey)
        {
            Appointment appointment = new Appointment(startDateTime, endDateTime);

            appointment.Subject = job.Site + ":" + job.JobName;
            // Appointments are locked, and DataKey holds the job ID so a block can be traced back
            // to its job.
            appointment.Locked = true;
            appointment.DataKey = job.JobID.ToString();
            appointment.Owner = ScheduleCalendarInfo.Owners[ownerKey];
            appointment.Description = " ";

            return appointment;
        }

        /// <summary>
        /// A completed process shows as completed. The first process in the job's order that is not
        /// completed shows as ready. Every other process shows as not ready.
        /// </summary>
        private Image FormatProcessBlock(Infrastructure.Interface.BusinessEntities.Job job, JobProcess jobprocess)
        {
            // The job's processes that are not completed are collected in the job's own order, so
            // the first entry is the next one to run.
            JobProcessCollection processList = new JobProcessCollection();

            foreach (JobProcess jp in job.JobProcessCollection)
            {
                if (jp.ProcessStatus.ProcessStatusName != "Completed")
                    processList.Add(jp);
            }
            if (jobprocess.ProcessStatus.ProcessStatusName == "Completed")
            {
                return Resource1.StatusCompleted;
            }
            if (processList.Count > 0)
            {
                // Processes are matched by JobProcessID, not by reference.
                if (processList[0].JobProcessID == jobprocess.JobProcessID)
                {
                    return Resource1.StatusReady;
                }
            }
            return Resource1.StatusNotReady;
        }

        #region Batch

        /// <summary>
        /// A wait cursor is shown while batches are fetched and turned into appointments.
        /// </summary>
        public void PopulateCalenderWithBatches()
        {
            Cursor = Cursors.WaitCursor;
            PopulateScheduleCalendarInfoWithSelectedMonthsBatches();
            Cursor = Cursors.Default;
        }
        protected void PopulateScheduleCalendarInfoWithSelectedMonthsBatches()
        {
            BatchCollection batches = GetCalendarBatchCollectionForSelectedMonth();
            PopulateScheduleCalendarInfoWithDesignatedBatches(batches);
        }
        protected void PopulateScheduleCalendarInfoWithDesignatedBatches(BatchCollection DesignatedBatches)
        {
            // Batch blocks stack in 30-minute steps under owner "4", using the same
            // end-of-last-appointment rule as jobs.
            ScheduleCalendarInfo.Appointments.Clear();
            foreach (Batch batch in DesignatedBatches)
            {
                DateTime startDateTime = FindStartDateforTheBatch(batch);
                DateTime endDateTime = startDateTime.AddMinutes(30);
                Appointment appointment = CreateBatchAppointment(startDateTime, endDateTime, batch,
                                       ScheduleCalendarInfo.Owners["4"].Key);
                appointment.Appearance.ImageBackground = Resource1.GreenBck;
                ScheduleCalendarInfo.Appointments.Add(appointment);
            }
        }
        protected BatchCollection GetCalendarBatchCollectionForSelectedMonth()
        {
            DateTime TheDateInMonth = new DateTime(SelectedMonth.Month.Year.YearNumber, SelectedMonth.Month.MonthNumber, 1);
            DateTime FrameStartDate = GetCalendarFrameStartDate(TheDateInMonth);
            DateTime FrameEndDate = GetCalendarFrameEndDate(TheDateInMonth);
            // The presenter fetches batches over the same week-aligned frame that jobs use.
            BatchCollection batches = _presenter.GetBatchCollection(FrameStartDate, FrameEndDate);
            return batches;
        }
        private DateTime FindStartDateforTheBatch(Batch batch)
        {
            // Only the date part of the batch's schedule date is used, so every batch on a day
            // stacks from midnight.
            DateTime adate = batch.BatchScheduleDate.Date;
            DateTime startDate = adate.AddHours(0);
            AppointmentsSubsetCollection appointObj =
                ScheduleCalendarInfo.Owners["4"].GetAppointmentsInRange(startDate,
                                                                                                 startDate.AddHours(23).
                                                                                                     AddMinutes(59));

            if (appointObj.Count > 0)
            {
                return appointObj[appointObj.Count - 1].EndDateTime;
            }

            return startDate;
        }

        /// <summary>
        /// Example: a batch "B1" with jobs "JobA" and "JobB" gets a subject of three lines, each
        /// followed by a line break, including the last.
        /// </summary>
        private Appointment CreateBatchAppointment(DateTime startDateTime, DateTime endDateTime, Batch batch, string ownerKey)
        {
            Appointment appointment = new Appointment(startDateTime, endDateTime);

            appointment.Owner = ScheduleCalendarInfo.Owners[ownerKey];
            appointment.Locked = true;
            appointment.DataKey = batch.BatchID.ToString();
            // The subject is the batch name followed by each job name, one per line.
            StringBuilder temp = new StringBuilder();
            temp.AppendLine(batch.BatchName);
            foreach (Job jobInBatch in batch.JobsInBatch)
            {
                temp.AppendLine(jobInBatch.JobName);
            }
            appointment.Subject = temp.ToString();

            return appointment;
        }

        #endregion


        private void InitComponents()
        {
            this.btnJobView = new ButtonTool("buttonTool1");
            this.btnBatchView = new ButtonTool("buttonTool2");
            this.popupMenuTool1 = new PopupMenuTool("popupMenuTool1");

            // The captions shown in the drop-down are "View: Jobs" and "View: Batches".
            this.btnJobView.SharedProps.Caption = "View: Jobs";
            this.btnJobView.SharedProps.Tag = "Jobs";
            this.btnBatchView.SharedProps.Caption = "View: Batches";
            this.btnBatchView.SharedProps.Tag = "Batches";
            this.popupMenuTool1.InstanceProps.Caption = "popupMenuTool1";
            this.popupMenuTool1.SharedProps.Caption = "popupMenuTool1";

            // The two buttons are added to both the popup and the toolbars manager. DropDownFilter
            // finds the popup through the key "popupMenuTool1", so that key must stay unchanged.
            this.popupMenuTool1.Tools.AddRange(new ToolBase[] { btnJobView, btnBatchView });
            this.ultraToolbarsManager1.Tools.AddRange(new ToolBase[] { btnJobView, btnBatchView, popupMenuTool1 });
            
            this.btnJobView.ToolClick += new ToolClickEventHandler(this.btnJobView_ToolClick);
            this.btnBatchView.ToolClick += new ToolClickEventHandler(this.btnBatchView_ToolClick);
        }

        /// <summary>
        /// When disposing is true, the presenter and the component container are disposed before
        /// the base class runs its own disposal.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// This container owns the toolbars manager, the calendar info, the calendar look and both
        /// tooltips, so disposing it frees them.
        /// </summary>
        private IContainer components;
        public UltraMonthViewMulti scheduleMultiMonthView;
        /// <summary>
        /// One calendar info object is shared with the month view. It holds every owner and
        /// appointment that this class adds or clears.
        /// </summary>
        public UltraCalendarInfo ScheduleCalendarInfo;
        public UltraCalendarLook ScheduleCalendarLook;
        private Panel panel1;
        private Infragistics.Win.Misc.UltraButton ultraButton1;
        private Panel panel2;
        private Panel panel3;
        private Infragistics.Win.Misc.UltraLabel lblProcesses;
        private Button BtnExpandAll;
        private Button BtnCollapseAll;
        private UltraTree ProcessTree;
        private Panel panel4;
        /// <summary>
        /// Its text follows the caption of the last view tool clicked, and it opens the popup
        /// registered under "popupMenuTool1".
        /// </summary>
        private Infragistics.Win.Misc.UltraDropDownButton DropDownFilter;
        private UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Left;
        private UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Right;
        private UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Top;
        private UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Bottom;
        private Splitter splitter1;
        private ToolTip toolTipExpandAll;
        private ToolTip tollTipCollapseAll;
        private UltraToolbarsManager ultraToolbarsManager1;

        #region Windows Form Designer generated code
        /// <summary>
        /// Builds the layout and links the month view to ScheduleCalendarInfo and
        /// ScheduleCalendarLook. Monday to Friday are given work hours of 00:00 to 09:00, and
        /// BeforeMonthScroll and BeforeCheck are wired here.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinSchedule.DayOfWeek dayOfWeek1 = new Infragistics.Win.UltraWinSchedule.DayOfWeek(System.DayOfWeek.Monday);
            Infragistics.Win.UltraWinSchedule.DayOfWeek dayOfWeek2 = new Infragistics.Win.UltraWinSchedule.DayOfWeek(System.DayOfWeek.Tuesday);
            Infragistics.Win.UltraWinSchedule.DayOfWeek dayOfWeek3 = new Infragistics.Win.UltraWinSchedule.DayOfWeek(System.DayOfWeek.Wednesday);
            Infragistics.Win.UltraWinSchedule.DayOfWeek dayOfWeek4 = new Infragistics.Win.UltraWinSchedule.DayOfWeek(System.DayOfWeek.Thursday);
            Infragistics.Win.UltraWinSchedule.DayOfWeek dayOfWeek5 = new Infragistics.Win.UltraWinSchedule.DayOfWeek(System.DayOfWeek.Friday);
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ScheduleNavigationView));
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTree.Override override1 = new Infragistics.Win.UltraWinTree.Override();
            this.ultraToolbarsManager1 = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this.scheduleMultiMonthView = new Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti();
            this.ScheduleCalendarInfo = new Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(this.components);
            this.ScheduleCalendarLook = new Infragistics.Win.UltraWinSchedule.UltraCalendarLook(this.components);
            this.panel1 = new System.Windows.Forms.Panel();
            this.ultraButton1 = new Infragistics.Win.Misc.UltraButton();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panel3 = new System.Windows.Forms.Panel();
            this.BtnExpandAll = new System.Windows.Forms.Button();
            this.BtnCollapseAll = new System.Windows.Forms.Button();
            this.lblProcesses = new Infragistics.Win.Misc.UltraLabel();
            this.DropDownFilter = new Infragistics.Win.Misc.UltraDropDownButton();
            this._DropDownFilter_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this.panel4 = new System.Windows.Forms.Panel();
            this.ProcessTree = new Infragistics.Win.UltraWinTree.UltraTree();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.toolTipExpandAll = new System.Windows.Forms.ToolTip(this.components);
            this.tollTipCollapseAll = new System.Windows.Forms.ToolTip(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.scheduleMultiMonthView)).BeginInit();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.DropDownFilter.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ProcessTree)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraToolbarsManager1
            // 
            this.ultraToolbarsManager1.DesignerFlags = 1;
            this.ultraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007;
            // 
            // scheduleMultiMonthView
            // 
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance8.BorderColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.scheduleMultiMonthView.Appearance = appearance8;
            this.scheduleMultiMonthView.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.scheduleMultiMonthView.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.scheduleMultiMonthView.CalendarInfo = this.ScheduleCalendarInfo;
            this.scheduleMultiMonthView.CalendarLook = this.ScheduleCalendarLook;
            this.scheduleMultiMonthView.Dock = System.Windows.Forms.DockStyle.Top;
            this.scheduleMultiMonthView.Location = new System.Drawing.Point(55, 2);
            this.scheduleMultiMonthView.Name = "scheduleMultiMonthView";
            this.scheduleMultiMonthView.Size = new System.Drawing.Size(144, 126);
            this.scheduleMultiMonthView.TabIndex = 0;
            this.scheduleMultiMonthView.BeforeMonthScroll += new Infragistics.Win.UltraWinSchedule.BeforeMonthScrollEventHandler(this.scheduleMultiMonthView_BeforeMonthScroll);
            // 
            // ScheduleCalendarInfo
            // 
            this.ScheduleCalendarInfo.AppointmentActionsEnabled = false;
            this.ScheduleCalendarInfo.DataBindingsForAppointments.BindingContextControl = this;
            this.ScheduleCalendarInfo.DataBindingsForAppointments.DateTimeFormatString = "mm/dd/yyyy";
            this.ScheduleCalendarInfo.DataBindingsForOwners.BindingContextControl = this;
            dayOfWeek1.WorkDayEndTime = new System.DateTime(2001, 12, 31, 9, 0, 0, 0);
            dayOfWeek1.WorkDayStartTime = new System.DateTime(2001, 12, 31, 0, 0, 0, 0);
            dayOfWeek2.WorkDayEndTime = new System.DateTime(2001, 12, 31, 9, 0, 0, 0);
            dayOfWeek2.WorkDayStartTime = new System.DateTime(2001, 12, 31, 0, 0, 0, 0);
            dayOfWeek3.WorkDayEndTime = new System.DateTime(2001, 12, 31, 9, 0, 0, 0);
            dayOfWeek3.WorkDayStartTime = new System.DateTime(2001, 12, 31, 0, 0, 0, 0);
            dayOfWeek4.WorkDayEndTime = new System.DateTime(2001, 12, 31, 9, 0, 0, 0);
            dayOfWeek4.WorkDayStartTime = new System.DateTime(2001, 12, 31, 0, 0, 0, 0);
            dayOfWeek5.WorkDayEndTime = new System.DateTime(2001, 12, 31, 9, 0, 0, 0);
            dayOfWeek5.WorkDayStartTime = new System.DateTime(2001, 12, 31, 0, 0, 0, 0);
            this.ScheduleCalendarInfo.DaysOfWeek.Add(dayOfWeek1);
            this.ScheduleCalendarInfo.DaysOfWeek.Add(dayOfWeek2);
            this.ScheduleCalendarInfo.DaysOfWeek.Add(dayOfWeek3);
            this.ScheduleCalendarInfo.DaysOfWeek.Add(dayOfWeek4);
            this.ScheduleCalendarInfo.DaysOfWeek.Add(dayOfWeek5);
            this.ScheduleCalendarInfo.WeekRule = System.Globalization.CalendarWeekRule.FirstFullWeek;
            // 
            // ScheduleCalendarLook
            // 
            appearance9.BorderAlpha = Infragistics.Win.Alpha.Opaque;
            appearance9.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance9.BorderColor2 = System.Drawing.Color.White;
            appearance9.FontData.SizeInPoints = 8F;
            appearance9.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Top";
            this.ScheduleCalendarLook.AppointmentAppearance = appearance9;
            this.ScheduleCalendarLook.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2007;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.scheduleMultiMonthView);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(10, 10);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(55, 2, 60, 0);
            this.panel1.Size = new System.Drawing.Size(250, 143);
            this.panel1.TabIndex = 1;
            // 
            // ultraButton1
            // 
            this.ultraButton1.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraButton1.Enabled = false;
            this.ultraButton1.Location = new System.Drawing.Point(10, 153);
            this.ultraButton1.Name = "ultraButton1";
            this.ultraButton1.Size = new System.Drawing.Size(250, 2);
            this.ultraButton1.TabIndex = 3;
            this.ultraButton1.Text = "ultraButton1";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.panel3);
            this.panel2.Controls.Add(this.lblProcesses);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(10, 155);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(250, 39);
            this.panel2.TabIndex = 4;
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.BtnExpandAll);
            this.panel3.Controls.Add(this.BtnCollapseAll);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel3.Location = new System.Drawing.Point(90, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(160, 39);
            this.panel3.TabIndex = 1;
            // 
            // BtnExpandAll
            // 
            this.BtnExpandAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnExpandAll.Image")));
            this.BtnExpandAll.Location = new System.Drawing.Point(107, 9);
            this.BtnExpandAll.Name = "BtnExpandAll";
            this.BtnExpandAll.Size = new System.Drawing.Size(24, 23);
            this.BtnExpandAll.TabIndex = 18;
            this.BtnExpandAll.UseVisualStyleBackColor = true;
            this.BtnExpandAll.MouseHover += new System.EventHandler(this.BtnExpandAll_MouseHover);
            // 
            // BtnCollapseAll
            // 
            this.BtnCollapseAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnCollapseAll.Image")));
            this.BtnCollapseAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.BtnCollapseAll.Location = new System.Drawing.Point(133, 9);
            this.BtnCollapseAll.Name = "BtnCollapseAll";
            this.BtnCollapseAll.Size = new System.Drawing.Size(24, 23);
            this.BtnCollapseAll.TabIndex = 17;
            this.BtnCollapseAll.UseVisualStyleBackColor = true;
            this.BtnCollapseAll.MouseHover += new System.EventHandler(this.BtnCollapseAll_MouseHover);
            // 
            // lblProcesses
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.lblProcesses.Appearance = appearance10;
            this.lblProcesses.Dock = System.Windows.Forms.DockStyle.Left;
            this.lblProcesses.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold);
            this.lblProcesses.Location = new System.Drawing.Point(0, 0);
            this.lblProcesses.Name = "lblProcesses";
            this.lblProcesses.Size = new System.Drawing.Size(100, 39);
            this.lblProcesses.TabIndex = 0;
            this.lblProcesses.Text = "Processes";
            // 
            // DropDownFilter
            // 
            appearance11.BackColor = System.Drawing.SystemColors.InactiveCaptionText;
            appearance11.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance11.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            appearance11.BorderColor2 = System.Drawing.SystemColors.InactiveCaption;
            appearance11.TextHAlignAsString = "Left";
            this.DropDownFilter.Appearance = appearance11;
            this.DropDownFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Left);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Right);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Top);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Bottom);
            this.DropDownFilter.Dock = System.Windows.Forms.DockStyle.Top;
            this.DropDownFilter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DropDownFilter.Location = new System.Drawing.Point(2, 10);
            this.DropDownFilter.Name = "DropDownFilter";
            this.DropDownFilter.PopupItemKey = "popupMenuTool1";
            this.DropDownFilter.PopupItemProvider = this.ultraToolbarsManager1;
            appearance12.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.DropDownFilter.PressedAppearance = appearance12;
            this.DropDownFilter.ShowFocusRect = false;
            this.DropDownFilter.ShowOutline = false;
            this.DropDownFilter.Size = new System.Drawing.Size(246, 30);
            this.DropDownFilter.Style = Infragistics.Win.Misc.SplitButtonDisplayStyle.Alternate;
            this.DropDownFilter.TabIndex = 10;
            this.DropDownFilter.Text = "View: Jobs";
            this.DropDownFilter.TextRenderingMode = Infragistics.Win.TextRenderingMode.ClearTypeGridFit;
            this.DropDownFilter.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.DropDownFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Left
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
            this._DropDownFilter_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Left.Location = new System.Drawing.Point(0, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Left.Name = "_DropDownFilter_Toolbars_Dock_Area_Left";
            this._DropDownFilter_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 30);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Right
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
            this._DropDownFilter_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(246, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Right.Name = "_DropDownFilter_Toolbars_Dock_Area_Right";
            this._DropDownFilter_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 30);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Top
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            this._DropDownFilter_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Top.Location = new System.Drawing.Point(0, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Top.Name = "_DropDownFilter_Toolbars_Dock_Area_Top";
            this._DropDownFilter_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(246, 0);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Bottom
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 30);
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Name = "_DropDownFilter_Toolbars_Dock_Area_Bottom";
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(246, 0);
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.DropDownFilter);
            this.panel4.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel4.Location = new System.Drawing.Point(10, 466);
            this.panel4.MinimumSize = new System.Drawing.Size(250, 60);
            this.panel4.Name = "panel4";
            this.panel4.Padding = new System.Windows.Forms.Padding(2, 10, 2, 0);
            this.panel4.Size = new System.Drawing.Size(250, 66);
            this.panel4.TabIndex = 6;
            // 
            // ProcessTree
            // 
            this.ProcessTree.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ProcessTree.HideSelection = false;
            this.ProcessTree.ImageTransparentColor = System.Drawing.Color.Transparent;
            this.ProcessTree.Location = new System.Drawing.Point(10, 194);
            this.ProcessTree.Name = "ProcessTree";
            this.ProcessTree.NodeConnectorColor = System.Drawing.SystemColors.ControlDark;
            override1.NodeStyle = Infragistics.Win.UltraWinTree.NodeStyle.CheckBox;
            override1.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.CheckOnExpand;
            this.ProcessTree.Override = override1;
            this.ProcessTree.Size = new System.Drawing.Size(250, 272);
            this.ProcessTree.TabIndex = 7;
            this.ProcessTree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Office2007;
            this.ProcessTree.BeforeCheck += new Infragistics.Win.UltraWinTree.BeforeCheckEventHandler(this.ProcessTree_BeforeCheck);
            // 
            // splitter1
            // 
            this.splitter1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.splitter1.Location = new System.Drawing.Point(10, 463);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(250, 3);
            this.splitter1.TabIndex = 8;
            this.splitter1.TabStop = false;
            // 
            // ScheduleNavigationView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.Controls.Add(this.splitter1);
            this.Controls.Add(this.ProcessTree);
            this.Controls.Add(this.panel4);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.ultraButton1);
            this.Controls.Add(this.panel1);
            this.Name = "ScheduleNavigationView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 0);
            this.Size = new System.Drawing.Size(270, 532);
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.scheduleMultiMonthView)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.DropDownFilter.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ProcessTree)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Shows the "Expand Tree" tooltip next to the button being hovered over.
        /// </summary>
        void BtnExpandAll_MouseHover(object sender, System.EventArgs e)
        {
            toolTipExpandAll.Show("Expand Tree", (Button)sender);
        }

        /// <summary>
        /// Shows the "Collapse Tree" tooltip next to the button being hovered over.
        /// </summary>
        void BtnCollapseAll_MouseHover(object sender, System.EventArgs e)
        {
            tollTipCollapseAll.Show("Collapse Tree", (Button)sender);
        }
        #endregion
    }
}
