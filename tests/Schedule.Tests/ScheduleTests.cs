/*
 * Integration tests for the Schedule module against the database fixture. The constructor builds a
 * shell-like root with ScheduledJobs.ShellRoot, saves two scheduled jobs once per process, loads
 * the module, shows the shell and picks the shipment day in the navigation calendar. The tests
 * then drive the UI as a user would, through commands run on the root, mouse presses and menu
 * clicks sent by reflection, with Pump draining the message queue after each step. The job and
 * ship-date fields are static, so every test instance reads the same two jobs, while each instance
 * gets its own shell and a fresh settings folder.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.JobScheduling;
using MimeRia.Modules.SharedServices.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Schedule;
using Xunit;
using Orm = MimeRia.Infrastructure.JalriTo;

namespace Schedule.Tests
{
    /// <summary>The Schedule module loaded under a shell-like root, over jobs that the Jobs module's way of saving made.</summary>
    [Collection("db")]
    public class ScheduleTests : IDisposable
    {
        /// <summary>
        /// Static, so the first test saves the jobs and later instances, which xUnit creates one
        /// per test, share them.
        /// </summary>
        static Job floorJob, cutJob;
        /// <summary>
        /// The floor job's shipment Monday; the other dates in the tests are counted from it.
        /// </summary>
        static DateTime ship;
        readonly Form shell = new Form { Width = 1100, Height = 700 };
        readonly WorkItem root = new WorkItem();
        readonly IWorkflowService workflow;
        readonly JobSchedulingWorkItem work;
        readonly ScheduleNavigationView nav;
        /// <summary>
        /// The MDI tab workspace where the calendar views open; its ActiveSmartPart is the view
        /// shown last.
        /// </summary>
        readonly UltraMdiTabWorkspace tabs = new UltraMdiTabWorkspace();
        /// <summary>
        /// The explorer bar workspace returned by ShellRoot, used to switch groups before the exit.
        /// </summary>
        readonly UltraExplorerBarWorkspace left;

        public ScheduleTests()
        {
            // The process filters are kept with the user's settings under LocalApplicationData: a fresh folder for each test.
            string home = Path.Combine(Path.GetTempPath(), "mimeria-schedule-tests");
            // Deleting the folder first keeps one test's saved filters from reaching the next.
            if (Directory.Exists(home)) Directory.Delete(home, true);
            // Mono takes LocalApplicationData from XDG_DATA_HOME, so setting it redirects the
            // settings into the fresh folder.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
            Orm.Util.SetUserId("1", "schedule-test");
            left = ScheduledJobs.ShellRoot(root, shell, tabs);
            workflow = root.Services.Get<IWorkflowService>();
            // The jobs exist before the module loads, so its first load of the schedule can
            // include them.
            MakeScheduledJobs();

            // Modules load before the main window shows, as in ShellApplication.Run.
            ((ModuleInit)root.Items.AddNew(typeof(MimeRia.Schedule.Module), null)).Load();
            // Shown and pumped before the work item is read, so the module's views have been
            // created and laid out.
            shell.Show();
            Pump();
            work = root.Services.Get<bribeLioWorkItem>().WorkItems.Get<JobSchedulingWorkItem>("JobSchedulingWorkItem");
            nav = work.SchedNavView;
            // Every test starts with the shipment day active.
            ClickDay(ship);
        }

        public void Dispose()
        {
            shell.Dispose();
        }

        static void Pump()
        {
            // Several DoEvents passes let messages posted while handling earlier ones also run.
            for (int i = 0; i < 5; i++) Application.DoEvents();
        }

        /// <summary>The user picks a day in the navigation calendar, first scrolling to its month with the arrows.</summary>
        void ClickDay(DateTime day)
        {
            UltraMonthViewMulti calendar = nav.scheduleMultiMonthView;
            calendar.Refresh();
            // Until the first visible month is the target, presses 3 px inside the right edge when
            // the day lies after the first of the shown month and 3 px inside the left edge
            // otherwise, at the top; from March to May that is two presses on the right.
            for (Month shown; (shown = calendar.VisibleMonths[0].Month).MonthNumber != day.Month || shown.Year.YearNumber != day.Year; calendar.Refresh())
                Press(calendar, new Point(day > new DateTime(shown.Year.YearNumber, shown.MonthNumber, 1) ? calendar.Width - 3 : 3, 3));
            // The calendar's private cells pair each drawn day rectangle with its date, and Single
            // requires the day to be drawn exactly once.
            var cells = (List<KeyValuePair<Rectangle, DateTime>>)typeof(UltraMonthViewMulti).GetField("cells", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(calendar);
            Rectangle cell = cells.Single(c => c.Value == day).Key;
            // Pressing the centre of the cell picks the day as a click would.
            Press(calendar, new Point(cell.X + cell.Width / 2, cell.Y + cell.Height / 2));
        }

        static void Press(Control control, Point at)
        {
            // A single left-button press through Control's protected OnMouseDown, followed by a
            // pump.
            typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { new MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0) });
            Pump();
        }

        void Run(string command)
        {
            // Commands are looked up by name in the root's Commands collection.
            root.Commands[command].Execute();
            Pump();
        }

        /// <summary>
        /// Two open jobs of a new project as the Jobs module saves them: Floor/Estimated Job Pack shipping on a Monday a
        /// week or more ahead (Design back from it), and Floor/Cut Only shipping the Wednesday after (Cutting).
        /// </summary>
        void MakeScheduledJobs()
        {
            // Made once per process; later constructors keep the first test's jobs and ship date.
            if (floorJob != null) return;
            // Seven days ahead, then forward to the next Monday, so ship is 7 to 13 days out: from
            // a Tuesday it lands 13 days later, from a Monday exactly 7.
            ship = DateTime.Today.AddDays(7);
            while (ship.DayOfWeek != System.DayOfWeek.Monday) ship = ship.AddDays(1);
            floorJob = SaveJob("North", "Floor A", ship, "Estimated Job Pack");
            cutJob = SaveJob("South", "Cut B", ship.AddDays(2), "Cut Only");
        }

        Job SaveJob(string siteName, string name, DateTime shipDate, string jobType)
        {
            return ScheduledJobs.Make(root, siteName, name, shipDate, jobType);
        }

        List<Appointment> AppointmentsOf(Job job)
        {
            // Appointments carry the job's ID as a string data key, matched here within the
            // navigation calendar's shared info.
            return nav.ScheduleCalendarInfo.Appointments.Where(a => (string)a.DataKey == job.JobID.ToString()).ToList();
        }

        static UltraTreeNode Node(UltraTree tree, string text)
        {
            // Searches only the group nodes and their direct children; First throws if no node has
            // the text.
            return tree.Nodes.Cast<UltraTreeNode>().SelectMany(g => new[] { g }.Concat(g.Nodes.Cast<UltraTreeNode>())).First(n => n.Text == text);
        }

        [Fact]
        public void JobsViewShowsEachJobProcessOnEveryWorkingDayItSpans()
        {
            // The view starts on Jobs, and the tree's top nodes are the four process groups, in
            // this order.
            Assert.Equal("View: Jobs", ((Control)nav.Controls.Find("DropDownFilter", true).Single()).Text);
            Assert.Equal(new[] { "Design", "Cutting", "Production", "Shipping" }, ((UltraTree)nav.Controls.Find("ProcessTree", true).Single()).Nodes.Cast<UltraTreeNode>().Select(n => n.Text));

            // Five one-day processes back from the Monday shipment: Design Monday to Tuesday, and Delivery
            // from the Friday before to Monday, not the weekend.
            List<Appointment> floor = AppointmentsOf(floorJob);
            Assert.Equal(new[] { ship.AddDays(-7), ship.AddDays(-6) }, floor.Where(a => a.Owner.Name == "Design").Select(a => a.StartDateTime.Date));
            Assert.Equal(new[] { ship.AddDays(-3), ship }, floor.Where(a => a.Owner.Name == "Delivery").Select(a => a.StartDateTime.Date));
            Assert.All(floor, a => Assert.Equal("North:Floor A", a.Subject));
            Assert.All(floor, a => Assert.NotNull(a.Appearance.ImageBackground));
            // The Cut Only job takes the Tuesday and its Wednesday shipment.
            Assert.Equal(new[] { ship.AddDays(1), ship.AddDays(2) }, AppointmentsOf(cutJob).Select(a => a.StartDateTime.Date));
            // No appointment falls on a day that the workflow service counts as non-working.
            Assert.All(nav.ScheduleCalendarInfo.Appointments, a => Assert.True(workflow.IsWorkingDay(a.StartDateTime)));
        }

        [Fact]
        public void RefreshLoadsAJobScheduledSinceTheScheduleOpened()
        {
            Job later = SaveJob("West", "Cut Later", ship.AddDays(3), "Cut Only");
            // Saved after the schedule loaded, the job stays absent until the Refresh command
            // reloads it; after that it takes the Wednesday and its Thursday ship date.
            Assert.Empty(AppointmentsOf(later));
            Run("Refresh");
            Assert.Equal(new[] { ship.AddDays(2), ship.AddDays(3) }, AppointmentsOf(later).Select(a => a.StartDateTime.Date));
        }

        [Fact]
        public void PickingADayInAnotherMonthShowsThatMonthsBlocksOnThatDate()
        {
            // The 8th of the month after the shipment's, moved forward to a Wednesday, so the day
            // falls between the 8th and the 14th of a month not yet shown, and ClickDay has to
            // scroll to it.
            DateTime day = new DateTime(ship.Year, ship.Month, 8).AddMonths(1);
            while (day.DayOfWeek != System.DayOfWeek.Wednesday) day = day.AddDays(1);
            Job next = SaveJob("East", "Cut Next", day, "Cut Only");
            ClickDay(day);
            Assert.Equal(day, nav.Presenter.ActiveDate);
            // The new job's blocks for that month are loaded: the Tuesday before and the day
            // itself.
            Assert.Equal(new[] { day.AddDays(-1), day }, AppointmentsOf(next).Select(a => a.StartDateTime.Date));
        }

        [Fact]
        public void EachCalendarViewShowsTheSharedCalendarAndTheMoreIndicatorOpensTheDay()
        {
            // Each command must open its view in the tab workspace, record its name in
            // CalenderView, reuse the navigation's CalendarInfo, and replace the previous view,
            // leaving one smart part besides the navigation.
            foreach (string view in new[] { "WeekView", "WorkWeekView", "DayView", "MonthView" })
            {
                Run(view);
                Control shown = (Control)tabs.ActiveSmartPart;
                Assert.Equal(view, shown.GetType().Name);
                Assert.Equal(view, work.CalenderView);
                Assert.Same(nav.ScheduleCalendarInfo, shown.Controls.OfType<ScheduleViewBase>().Single().CalendarInfo);
                Assert.Single(work.SmartParts.FindByType<Control>().Where(c => !(c is ScheduleNavigationView)));
            }

            // MonthView is still active from the loop; the day after the shipment is picked before
            // the indicator handler runs.
            ClickDay(ship.AddDays(1));
            var month = (MonthView)tabs.ActiveSmartPart;
            // The handler is private, so it is invoked with the active day, as a click on the
            // indicator would pass it.
            typeof(MonthView).GetMethod("ultraMonthViewSingle1_MoreActivityIndicatorClicked", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(month, new object[] { month, new MoreActivityIndicatorClickedEventArgs(nav.ScheduleCalendarInfo.ActiveDay) });
            Pump();
            Assert.IsType<DayView>(tabs.ActiveSmartPart);
            Assert.Equal("Day", work.TabTitle);
            Assert.Equal(ship.AddDays(1), nav.Presenter.ActiveDate);
        }

        [Fact]
        public void ProcessFilterHidesAProcessAndIsKeptForTheNextLogin()
        {
            var tree = (UltraTree)nav.Controls.Find("ProcessTree", true).Single();
            // Unchecking Design must hide the owner keyed 1 but not the one keyed 2, and the work
            // item's process collection records the new state.
            Node(tree, "Design").CheckedState = CheckState.Unchecked;
            Pump();
            Assert.False(nav.ScheduleCalendarInfo.Owners["1"].Visible);
            Assert.True(nav.ScheduleCalendarInfo.Owners["2"].Visible);
            Assert.Equal(CheckState.Unchecked, work.TreeProcessCollection.Single(p => p.Name == "Design").State);

            // Select All shows the owner again; unchecking one child of Cutting then leaves the
            // group node Indeterminate.
            Run("ScheduleTreeSelectAll");
            Assert.True(nav.ScheduleCalendarInfo.Owners["1"].Visible);
            Node(tree, "Batch/Optimize").CheckedState = CheckState.Unchecked;
            Pump();
            Assert.Equal(CheckState.Indeterminate, Node(tree, "Cutting").CheckedState);

            // The user opens another group of the explorer bar and exits from there.
            left.Show(new UserControl(), new Microsoft.Practices.CompositeUI.SmartParts.SmartPartInfo("Tracking", ""));
            Pump();
            // Disposing the shell is the exit, and a new WorkflowService then reads back what that
            // exit stored.
            shell.Dispose();
            // The workflow service of the next login.
            var processes = new WorkflowService().GetProcessGroupCollection().SelectMany(g => g.ProcessCollection).ToList();
            // Batch/Optimize stays unchecked, and Design, checked again by Select All, stays
            // checked.
            Assert.False(processes.Single(p => p.ProcessName == "Batch/Optimize").IsChecked);
            Assert.True(processes.Single(p => p.ProcessName == "Design").IsChecked);
        }

        /// <summary>The user picks "View: Jobs" (0) or "View: Batches" (1) from the filter's drop-down.</summary>
        void ChooseView(int index)
        {
            // The drop-down's private toolbar manager; PopupMenuTool's non-public MakeMenu builds
            // the menu the user would see, and the item at index is clicked on it.
            var manager = (UltraToolbarsManager)typeof(ScheduleNavigationView).GetField("ultraToolbarsManager1", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(nav);
            var menu = (ContextMenuStrip)typeof(PopupMenuTool).GetMethod("MakeMenu", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(manager.Tools["popupMenuTool1"], null);
            menu.Items[index].PerformClick();
            Pump();
        }

        [Fact]
        public void BatchesViewShowsTheScheduledBatchesWithTheirJobs()
        {
            // A produced batch of the floor job on the shipment day, as the Cut Optimizer leaves it.
            using (var db = new SqlConnection(Orm.Config.Dsn))
            {
                db.Open();
                // Raw inserts give run 9700, named Batch 7, on the shipment day, plus a work order
                // and a material list detail of the floor job linked as batched; every ID reuses
                // 9700.
                var insert = new SqlCommand(
                    "INSERT INTO [ProductionRun]([ProductionRunID],[ProductionRunName],[ProductionStatus],[Version],[BatchScheduleDate]) VALUES(@run,'Batch 7',1,1,@day);" +
                    "INSERT INTO [WorkOrder]([WorkOrderID],[ProductionRunID]) VALUES(@run,@run);" +
                    "INSERT INTO [MaterialListDetail]([MaterialListDetailID],[MaterialListDetailRootID],[MaterialListID],[PieceFunction]) VALUES(@run,@run,@job,'Joist');" +
                    "INSERT INTO [BatchedMaterialListDetail]([MaterialListDetailID],[WorkOrderID]) VALUES(@run,@run)", db);
                insert.Parameters.AddWithValue("@run", 9700);
                insert.Parameters.AddWithValue("@day", ship);
                insert.Parameters.AddWithValue("@job", floorJob.JobID);
                insert.ExecuteNonQuery();
            }
            var filter = nav.Controls.Find("DropDownFilter", true).Single();
            // Switching to Batches must show one appointment for the run, with the batch name and
            // the job name on separate lines, on the schedule date.
            ChooseView(1);

            Assert.Equal("View: Batches", filter.Text);
            Appointment batch = nav.ScheduleCalendarInfo.Appointments.Single();
            Assert.Equal(new[] { "Batch 7", "Floor A" }, batch.Subject.Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries));
            Assert.Equal(ship, batch.StartDateTime.Date);
            // Under the Cutting process, the one checked process of the Cutting group, which alone stays enabled.
            Assert.Equal("Cutting", batch.Owner.Name);
            // Single requires exactly one enabled group node.
            UltraTreeNode cutting = ((UltraTree)nav.Controls.Find("ProcessTree", true).Single()).Nodes.Cast<UltraTreeNode>().Single(n => n.Enabled);
            Assert.Equal("Cutting", cutting.Text);
            Assert.Equal(new[] { "Batch/Optimize Unchecked", "Cutting Checked" }, cutting.Nodes.Cast<UltraTreeNode>().Select(n => n.Text + " " + n.CheckedState));

            // Back in Jobs, the floor job's ten appointments must be listed again.
            ChooseView(0);
            Assert.Equal("View: Jobs", filter.Text);
            Assert.Equal(10, AppointmentsOf(floorJob).Count);
        }
    }
}
