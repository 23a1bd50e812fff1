/*
 * Drives the Job Tracking module in a shown shell form against the test database. The constructor
 * clears the user's settings folder, builds a root work item through ScheduledJobs.ShellRoot,
 * saves three open jobs once per run, loads the module, finds its work item and activates the
 * navigation view in the left workspace. Tests then change the navigation trees and tabs, pump the
 * message loop so the module's handlers run, and read the process table, the sites shown in the
 * schedule grid or the jobs' saved status. A second WorkflowService is used to read the settings
 * as the next login would see them.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.Library.UI.SharedSmartParts;
using MimeRia.Modules.JobTracking;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;
using Orm = MimeRia.Infrastructure.JalriTo;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace JobTracking.Tests
{
    /// <summary>The Job Tracking module loaded under a shell-like root, over open jobs that the Jobs module's way of saving made.</summary>
    [Collection("db")]
    public class JobTrackingTests : IDisposable
    {
        /// <summary>
        /// Static, so the three jobs are saved once and shared by every test instance; North is an
        /// Estimated Job Pack, South and East are Cut Only.
        /// </summary>
        static Job northJob, southJob, eastJob;
        readonly Form shell = new Form { Width = 1100, Height = 700 };
        readonly WorkItem root = new WorkItem();
        readonly IWorkflowService workflow;
        readonly JobTrackingWorkItem work;
        readonly TrackingNavigationView nav;
        /// <summary>
        /// Passed to ShellRoot as the shell's tab workspace; tests read its ActiveSmartPart to see
        /// which view the module opened.
        /// </summary>
        readonly UltraMdiTabWorkspace tabs = new UltraMdiTabWorkspace();

        public JobTrackingTests()
        {
            // The process filters are kept with the user's settings under LocalApplicationData: a fresh folder for each test.
            string home = Path.Combine(Path.GetTempPath(), "mimeria-tracking-tests");
            // Deleting the folder means filters saved by an earlier test are gone.
            if (Directory.Exists(home)) Directory.Delete(home, true);
            // On Unix, .NET resolves LocalApplicationData from XDG_DATA_HOME, so this redirects
            // the settings into the temp folder.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
            Orm.Util.SetUserId("1", "tracking-test");
            var left = ScheduledJobs.ShellRoot(root, shell, tabs);
            // Adds an adapter so commands can also be bound to MenuItem elements.
            root.Services.Get<ICommandAdapterMapService>().Register(typeof(MenuItem), typeof(MimeRia.Infrastructure.Library.CABExtensions.MenuItemCommandAdapter));
            workflow = root.Services.Get<IWorkflowService>();
            // Null only for the first instance in a run.
            if (northJob == null)
            {
                northJob = SaveJob("North", "Floor A", "Estimated Job Pack");
                southJob = SaveJob("South", "Cut B", "Cut Only");
                eastJob = SaveJob("East", "Cut C", "Cut Only");
            }

            ((ModuleInit)root.Items.AddNew(typeof(MimeRia.Modules.JobTracking.Module), null)).Load();
            // Showing the shell creates the controls' handles; pumping lets events queued during
            // the load run.
            shell.Show();
            Pump();
            // The module's work item may sit directly under the root or under the bribeLioWorkItem
            // service, so both are searched.
            work = Find(root) ?? Find(root.Services.Get<bribeLioWorkItem>());
            nav = (TrackingNavigationView)work.SmartParts.Get("TrackingNavigationView");
            // The user opens the Tracking group.
            left.Activate(nav);
            Pump();
        }

        /// <summary>
        /// Depth-first: each child that is not a JobTrackingWorkItem is searched in turn, the first
        /// match in enumeration order wins, and null comes back when there is none.
        /// </summary>
        static JobTrackingWorkItem Find(WorkItem parent)
        {
            return parent.WorkItems.Select(w => w.Value as JobTrackingWorkItem ?? Find(w.Value)).FirstOrDefault(w => w != null);
        }

        public void Dispose()
        {
            // Disposing the shell also disposes the controls placed on it.
            shell.Dispose();
        }

        static void Pump()
        {
            // Five rounds of DoEvents, so messages posted while handling earlier ones are
            // processed as well.
            for (int i = 0; i < 5; i++) Application.DoEvents();
        }

        Job SaveJob(string siteName, string name, string jobType)
        {
            // Fourteen days out, moved forward a day at a time until the workflow service calls it
            // a working day; with weekends off, a Saturday would become the next Monday.
            DateTime ship = DateTime.Today.AddDays(14);
            while (!workflow.IsWorkingDay(ship)) ship = ship.AddDays(1);
            // ScheduledJobs.Make saves the job under the given site with the given ship date and
            // job type.
            return ScheduledJobs.Make(root, siteName, name, ship, jobType);
        }

        T Find<T>(Control parent, string name) where T : Control
        {
            // Searches all descendants by name; Single throws if no control or more than one
            // matches.
            return (T)parent.Controls.Find(name, true).Single();
        }

        static UltraTreeNode Node(UltraTree tree, string text)
        {
            // Looks at top-level nodes and their direct children, each parent before its children,
            // so a group node wins over a child with the same text; First throws if none match.
            return tree.Nodes.Cast<UltraTreeNode>().SelectMany(g => new[] { g }.Concat(g.Nodes.Cast<UltraTreeNode>())).First(n => n.Text == text);
        }

        ProcessTrackingView ProcessView { get { return (ProcessTrackingView)work.SmartParts.Get("ProcessTrackingView"); } }

        DataRow[] Rows(string job)
        {
            // Job values read "Site : Name", e.g. "North : Floor A".
            return ProcessView.ProcessTable.Select("Job = '" + job + "'");
        }

        void CheckSite(string site)
        {
            // Checking a site node adds that site's open jobs to the schedule grid.
            Node(Find<UltraTree>(nav, "SiteJobTree"), site).CheckedState = CheckState.Checked;
            Pump();
        }

        SiteCollection ShownSites
        {
            // Reads the sites bound to the schedule grid inside the job process view.
            get { return Find<SiteCollectionScheduleGridView>((Control)work.SmartParts.Get("JobProcessTrackingView"), "siteCollectionScheduleGridView1").SiteCollection; }
        }

        [Fact]
        public void ProcessGridShowsOneRowPerJobAndProcessWithLengthAndStatus()
        {
            // The module opens the process view as the active tab.
            Assert.IsType<ProcessTrackingView>(tabs.ActiveSmartPart);
            DataRow[] rows = Rows("North : Floor A");
            // An Estimated Job Pack job has five processes, one row each, in this order.
            Assert.Equal(new[] { "Design", "Batch/Optimize", "Cutting", "Assembly", "Delivery" }, rows.Select(r => (string)r["ProcessName"]));
            // Every row carries linear footage text and a status image in NotStarted.
            Assert.All(rows, r => Assert.NotNull(r["LinFtg"] as string));
            Assert.All(rows, r => Assert.IsAssignableFrom<System.Drawing.Image>(r["NotStarted"]));
            // A Cut Only job has the Cutting process alone.
            Assert.Equal(new[] { "Cutting" }, Rows("South : Cut B").Select(r => (string)r["ProcessName"]));

            // The grid groups rows first by process group, then by process, and each group row's
            // description carries its count.
            var groups = Find<UltraGrid>(ProcessView, "ProcessGrid").Rows.Cast<UltraGridGroupByRow>().ToList();
            Assert.Equal("Process Group Design (1 Processes)", groups[0].Description);
            Assert.Equal("Process Design (1 Jobs)", ((UltraGridGroupByRow)groups[0].Rows[0]).Description);
        }

        [Fact]
        public void ProcessFilterHidesUncheckedProcessesAndIsKeptForTheNextLogin()
        {
            var tree = Find<UltraTree>(nav, "ProcessesTree");
            // Unchecking a process refilters the table's default view rather than removing rows.
            Node(tree, "Batch/Optimize").CheckedState = CheckState.Unchecked;
            Pump();
            // With only some of its children checked, the Cutting node becomes partly checked.
            Assert.Equal(CheckState.Indeterminate, Node(tree, "Cutting").CheckedState);
            DataView shown = ProcessView.ProcessTable.DefaultView;
            Assert.DoesNotContain(shown.Cast<DataRowView>(), r => (string)r["ProcessName"] == "Batch/Optimize");
            Assert.Contains(shown.Cast<DataRowView>(), r => (string)r["ProcessName"] == "Cutting");

            Node(tree, "Design").CheckedState = CheckState.Unchecked;
            Pump();
            // Unchecking a group node hides every row of that group.
            Assert.DoesNotContain(shown.Cast<DataRowView>(), r => (string)r["ProcessGroupName"] == "Design");

            // Disposing the shell ends the session; the choices made above are expected to be
            // saved by now.
            shell.Dispose();
            // The workflow service of the next login.
            var next = new MimeRia.Modules.SharedServices.Services.WorkflowService();
            // Flattens every group's processes for lookup by name.
            var processes = next.GetJobTrackingProcessGroupCollection().SelectMany(g => g.ProcessCollection).ToList();
            Assert.False(processes.Single(p => p.ProcessName == "Batch/Optimize").IsChecked);
            Assert.True(processes.Single(p => p.ProcessName == "Cutting").IsChecked);
            // The schedule's own filter is another.
            Assert.True(next.GetProcessGroupCollection().SelectMany(g => g.ProcessCollection).Single(p => p.ProcessName == "Batch/Optimize").IsChecked);
        }

        [Fact]
        public void CheckingSitesShowsTheirOpenJobsAndProcessesSortedBySite()
        {
            // The second tab switches tracking to jobs and opens JobProcessTrackingView.
            Find<Infragistics.Win.UltraWinTabControl.UltraTabControl>(nav, "TrackingTabControl").SelectedTab = Find<Infragistics.Win.UltraWinTabControl.UltraTabControl>(nav, "TrackingTabControl").Tabs[1];
            Pump();
            Assert.IsType<JobProcessTrackingView>(tabs.ActiveSmartPart);
            Assert.Equal("Jobs", work.TrackingView);
            // South is checked first, yet the sites are shown sorted by name.
            CheckSite("South");
            CheckSite("North");
            Assert.Equal(new[] { "North", "South" }, ShownSites.Cast<Site>().Select(s => s.SiteName));
            Job north = ShownSites[0].JobCollection.Cast<Job>().Single();
            Assert.Equal("Floor A", north.JobName);
            // The North job brings all five of its processes.
            Assert.Equal(5, north.JobProcessCollection.Count);
            Assert.Single(ShownSites[1].JobCollection);
            // Under the job the grid shows its processes alone, not its products or the processes' links.
            var grid = Find<SiteCollectionScheduleGridView>((Control)work.SmartParts.Get("JobProcessTrackingView"), "siteCollectionScheduleGridView1").SiteScheduleGrid;
            UltraGridRow jobRow = grid.Rows[0].ChildBands[0].Rows[0];
            // Of the job row's child bands only one is visible, and it holds the five processes.
            Assert.Equal(5, jobRow.ChildBands.Cast<UltraGridChildBand>().Where(b => !b.Band.Hidden).Single().Rows.Count);

            // Unchecking a site removes it from the shown sites.
            Node(Find<UltraTree>(nav, "SiteJobTree"), "North").CheckedState = CheckState.Unchecked;
            Pump();
            Assert.Equal(new[] { "South" }, ShownSites.Cast<Site>().Select(s => s.SiteName));
        }

        /// <summary>The user picks the status for East's job's one process in the schedule grid, which saves it and fires RefreshTracking.</summary>
        void PickStatus(string status)
        {
            // East's job has a single process because it is Cut Only.
            JobProcess process = ShownSites.Cast<Site>().Single(s => s.SiteName == "East").JobCollection.Cast<Job>().Single().JobProcessCollection.Single();
            var grid = Find<SiteCollectionScheduleGridView>((Control)work.SmartParts.Get("JobProcessTrackingView"), "siteCollectionScheduleGridView1").SiteScheduleGrid;
            // Finds the grid row whose bound object is that process, through the row's Tag.
            DataGridViewRow row = ((DataGridView)grid).Rows.Cast<DataGridViewRow>().Single(r => (r.Tag as UltraGridRow)?.ListObject == process);
            // The status cell is the one whose value is a value-list item; assigning the status
            // name is the user's pick.
            row.Cells.Cast<DataGridViewCell>().Single(c => c.Value is Infragistics.Win.ValueListItem).Value = status;
            Pump();
        }

        static Status StatusOf(Job job)
        {
            var dm = new Orm.DataManager(Orm.Config.Dsn);
            dm.QueryCriteria.And(Orm.JoinPath.MaterialList.Columns.MaterialListID, job.JobID);
            // The status is stored as text on the MaterialList row keyed by the job id and parsed
            // into Status; Enum.Parse throws on an unknown name.
            return (Status)Enum.Parse(typeof(Status), dm.GetMaterialList().Status);
        }

        [Fact]
        public void RefreshClosesJobsWithCompleteWorkflowOnlyUnderTheShippedAutoCloseSetting()
        {
            // The auto-close setting is changed through its NewValue, first to Never.
            var setting = root.Services.Get<RenvoRaConfigService>().GetConfigValue(Configs.AutomaticallyCloseJobs.Name);
            setting.NewValue = "Never";
            // Only the tab changes here; the pump comes with CheckSite.
            Find<Infragistics.Win.UltraWinTabControl.UltraTabControl>(nav, "TrackingTabControl").SelectedTab = Find<Infragistics.Win.UltraWinTabControl.UltraTabControl>(nav, "TrackingTabControl").Tabs[1];
            CheckSite("East");
            PickStatus("Completed");
            // Under Never the job stays open and stays on the schedule.
            Assert.Equal(Status.Open, StatusOf(eastJob));
            Assert.Single(ShownSites.Cast<Site>().Single(s => s.SiteName == "East").JobCollection);

            // The process status itself is still saved as Completed.
            Assert.Equal("Completed", workflow.GetJobProcesses(eastJob).Single().ProcessStatus.ProcessStatusName);

            // The shipped value, AfterWorkflowCompleted.
            setting.NewValue = setting.NewDefaultValue;
            // The process is already Completed, so it goes to In Progress first, making the next
            // pick a change of value.
            PickStatus("In Progress");
            Assert.Equal(Status.Open, StatusOf(eastJob));
            PickStatus("Completed");
            // Now the completed workflow closes the job, and it leaves the shown site.
            Assert.Equal(Status.Closed, StatusOf(eastJob));
            Assert.Empty(ShownSites.Cast<Site>().Single(s => s.SiteName == "East").JobCollection);
            // Only the job whose workflow completed is closed; North stays open.
            Assert.Equal(Status.Open, StatusOf(northJob));
        }
    }
}
