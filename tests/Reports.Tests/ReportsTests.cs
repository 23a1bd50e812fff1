/*
 * Integration tests for the Reports module, run against the database fixture with the shell and
 * the Shared Services, Jobs, Cut Optimizer and Reports modules loaded under one root work item.
 * Each test builds its data the way the other modules do: NewJob creates and imports a job, and
 * NewBatch stocks a board, batches and optimises that job and returns the run ID. Report output is
 * checked by View, which starts this same assembly as a separate Mono process; its Probe entry
 * point renders the named report and writes the viewer's tables back as XML with schema. Selector
 * presenters publish their report lists through the event broker, where Listener keeps the last
 * one, so LoadReportList must run before Listener.Selected is read.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using CrystalDecisions.Windows.Forms;
using DataLayer.Tests;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.CutOptimizer;
using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.Reports;
using MimeRia.Modules.Reports.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Moq;
using ReportingFramework;
using Xunit;
using BE = MimeRia.Infrastructure.Interface.BusinessEntities;
using OutfeedOptimization = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization;

namespace Reports.Tests
{
    /// <summary>Catches what the Reports work item's selectors publish, and publishes a job selected in the Jobs tree as the tree does.</summary>
    public class Listener
    {
        /// <summary>
        /// Holds the args of the latest ReportItemSelected publication; it is null until a selector
        /// publishes, and each later publication overwrites it.
        /// </summary>
        public SelectedItemArgs Selected;

        [EventSubscription("topic://bribeLioEventBroker/ReportItemSelected")]
        public void OnSelected(object sender, SelectedItemArgs e) { Selected = e; }

        /// <summary>
        /// Global scope lets subscribers in any work item, the Reports module's included, receive
        /// the job as if it had been picked in the Jobs tree.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/JobManagerNodeSelected", PublicationScope.Global)]
        public event EventHandler JobSelected;

        /// <summary>
        /// Raises the publication with the node wrapped in JobNodeDataArgs; the DesignReports test
        /// relies on this to make its job the current node.
        /// </summary>
        public void Select(PSJData job) { JobSelected(this, new MimeRia.Infrastructure.Library.JobNodeDataArgs(job)); }
    }

    /// <summary>
    /// Tests in the db collection share DbFixture, and xUnit runs them one at a time, never in
    /// parallel with each other.
    /// </summary>
    [Collection("db")]
    public class ReportsTests
    {
        /// <summary>
        /// Static because xUnit creates a new instance for each test, while project, site, job and
        /// plan names must stay unique across the whole process.
        /// </summary>
        static int next;
        /// <summary>
        /// The shell's bribeLioWorkItem, registered as a root service; module work items and
        /// services are looked up under it rather than under the root.
        /// </summary>
        readonly bribeLioWorkItem level;
        readonly ReportsWorkItem reports;
        readonly Listener listener;
        readonly IJobDataService jobs;

        /// <summary>Logged in as the Administrator; the shell's services, then the modules as the catalog loads them: shared services, Jobs services, Cut Optimizer, Reports.</summary>
        public ReportsTests(DbFixture db)
        {
            var principal = new bribeLioPrincipal(new bribeLioIdentity("1|1") { UserID = 1 });
            var security = new MimeRia.Infrastructure.Module.Services.bribeLioSecurityManager();
            security.AuthenticateUser("Administrator", "Administrator", out int id, out int session, out bool active);
            // The principal gets the Administrator's authorisation map before it becomes the
            // thread principal, so all setup after this runs under it.
            principal.UserPolicy = security.GetAuthzMap("Administrator");
            Thread.CurrentPrincipal = principal;
            // Process-wide singletons: the configuration is loaded and the presenter delegates are
            // registered before any work item is built.
            MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().LoadConfig();
            MimeRia.Infrastructure.CutServices.PresenterDelegates.GetInstance().Register();
            var root = new WorkItem();
            // Maps UI item types to command adapters, so commands that modules attach to tool
            // strip items and menu items can be invoked through them.
            var adapters = new Microsoft.Practices.CompositeUI.Commands.CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(Microsoft.Practices.CompositeUI.WinForms.ToolStripItemCommandAdapter));
            adapters.Register(typeof(MenuItem), typeof(MimeRia.Infrastructure.Library.CABExtensions.MenuItemCommandAdapter));
            root.Services.Add<Microsoft.Practices.CompositeUI.Commands.ICommandAdapterMapService>(adapters);
            // The tool strip adapter factory is what lets the MenuStrip and ToolStrip below be
            // registered as UI extension sites.
            var sites = new Microsoft.Practices.CompositeUI.UIElements.UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new Microsoft.Practices.CompositeUI.Menus.ToolStripUIAdapterFactory());
            root.Services.Add<Microsoft.Practices.CompositeUI.UIElements.IUIElementAdapterFactoryCatalog>(sites);
            // Not shown here; it only parents the right-hand MDI tab workspace.
            var shell = new Form();
            root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
            root.UIExtensionSites.RegisterSite("MainToolbar", new ToolStrip());
            var left = new UltraExplorerBarWorkspace();
            left.Show(new UserControl());
            root.Workspaces.Add(left, "LeftWorkspace");
            root.Workspaces.Add(new UltraMdiTabWorkspace { MdiParent = shell }, "RightWorkspace");
            root.Services.AddNew<EventBrokerService, IEventBrokerService>();
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            // A bare Moq mock: any dialog a module raises returns default values and waits for no
            // one.
            root.Services.Add(new Mock<IiLevelMessageBoxService>().Object);
            root.Services.AddNew<bribeLioExceptionHandlingService, IExceptionHandlingService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>().RegisterAllServices("Shell");
            // The work item is kept as a root service, and the static utility is handed that same
            // instance, so both ways of reaching it give one object.
            MimeRia.Infrastructure.Library.Helper.bribeLioUtility.SetLevelWorkItem(root.Services.Get<bribeLioWorkItem>());
            // Each module is created as an item of the root and loaded at once, so a later module
            // can find the services of the earlier ones already registered.
            root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
            root.Items.AddNew<MimeRia.Modules.Jobs.Services.Module>().Load();
            root.Items.AddNew<MimeRia.Modules.CutOptimizer.Module>().Load();
            root.Items.AddNew<MimeRia.Modules.Reports.Module>().Load();
            level = root.Services.Get<bribeLioWorkItem>();
            jobs = level.Services.Get<IJobDataService>();
            reports = level.WorkItems.Get<ReportsWorkItem>("ReportsWorkItem");
            // Created inside the Reports work item, so its broker subscription hears what the
            // Reports selectors publish.
            listener = reports.Items.AddNew<Listener>();
        }

        /// <summary>
        /// A job made as the Jobs module makes one: new project, site and job (scheduled on the default job group and type), its material
        /// list imported (two LVL pieces, 40" with an end cut and a label, and 80"), then opened with the given outfeed optimisation.
        /// </summary>
        PSJData NewJob(OutfeedOptimization outfeed = OutfeedOptimization.None)
        {
            // Increment returns the new value, so the first call yields Project 1, Site 1, Job 1
            // and Plan 1.
            int n = Interlocked.Increment(ref next);
            var workflow = level.Services.Get<IWorkflowService>();
            // ScheduledJobs.Add returns the node it creates, which lets the calls nest: Project n
            // under the All root, then Site n under that project.
            PSJData site = ScheduledJobs.Add(jobs, ScheduledJobs.Add(jobs, jobs.GetPSJData("All"), PSJNodeType.Project, "Project " + n), PSJNodeType.Site, "Site " + n);
            // The callback fills in the new Job before it is saved: location, group and type given
            // by name, then the ship date and schedule that the workflow service gives for that
            // group and type.
            PSJData job = ScheduledJobs.Add(jobs, site, PSJNodeType.Job, "Job " + n, e =>
            {
                var j = (Job)e;
                j.PlanLevel = "varies"; j.PlanName = "UserAdd";
                j.JobLocation = new BE.JobLocation { JobLocationName = "First Floor" };
                j.JobGroup = new BE.WorkflowJobGroup { JobGroupName = "Floor" };
                j.WorkflowJobType = new BE.WorkflowJobType { JobTypeName = "Cut Only" };
                // One process collection feeds both calls, and ShipDate is set before ScheduleJob
                // receives the job.
                WorkflowProcessCollection processes = workflow.GetWorkflowProcesses(j.JobGroup, j.WorkflowJobType);
                j.ShipDate = workflow.GetDefaultShipmentDate(processes);
                workflow.ScheduleJob(j, processes);
            });
            // Two pieces of product 1074: S1 is 1016 mm (40 × 25.4) with a 45° left end cut and a
            // Hanger label marked at 500, and S2 is 2032 mm (80 × 25.4) with no operations; &quot;
            // is the XML escape for the inch mark.
            var list = new XmlDataDocument();
            list.LoadXml("<materialList><materialListHeader><projectInformation>Plan " + n + "</projectInformation><planLevel>First Floor</planLevel></materialListHeader>" +
                Piece("S1", 1016, "40&quot;", "<cuttingOperations><leftEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>45</cutAngle><bevelAngle>0</bevelAngle></leftEndCut></cuttingOperations>" +
                    "<markingOperations><accessoryLabel><textForLabel>Hanger</textForLabel><lengthToMark>500</lengthToMark></accessoryLabel></markingOperations>") +
                Piece("S2", 2032, "80&quot;", "") + "</materialList>");
            // Import receives an empty process list and a freshly read job, and reports success
            // through Result; the import result itself is not examined.
            Assert.True(jobs.Import(new List<ProcessEntity>(), jobs.GetJob(job), list, out JobImportResult imported).Result);
            // The job is read again after the import rather than reusing the earlier copy, then
            // opened and given the outfeed mode before the second save.
            Job saved = jobs.GetJob(job);
            saved.Status = BE.Constants.Status.Open;
            saved.OutfeedOptimization = outfeed;
            Assert.True(jobs.Save(saved, job).Result);
            return job;
        }

        /// <summary>
        /// One materialListDetail of quantity 1 in bundle B1, for product 1074 (the ID that
        /// NewBatch stocks), cuttable and not blocking; the panel ID is the label prefixed with P,
        /// the millimetre length fills both archicadID and decimalLength, and operations is spliced
        /// in raw and may be empty.
        /// </summary>
        static string Piece(string label, int mm, string length, string operations) =>
            "<materialListDetail><plotLabel>" + label + "</plotLabel><panelID>P" + label + "</panelID><bundleID>B1</bundleID><productQuantity>1</productQuantity><archicadID>" + mm + "</archicadID>" +
            "<productDetail><productID>1074</productID><productDescription>Microllam LVL</productDescription><isCuttable>true</isCuttable><isBlocking>false</isBlocking></productDetail>" +
            "<lengthDetail><unitOfMeasurement>millimeter</unitOfMeasurement><lengthDescription>" + length + "</lengthDescription><decimalLength>" + mm + "</decimalLength></lengthDetail>" + operations + "</materialListDetail>";

        /// <summary>
        /// A 16' LVL board in stock at Infeed, as the Inventory module adds one; then the job batched as the Cut Optimizer does it: a new
        /// batch, the job added whole, optimised, its scenarios committed, and produced if asked. Returns the batch's production run.
        /// </summary>
        int NewBatch(PSJData job, bool produce)
        {
            // 4876.8 mm is 16 ft (192 × 25.4): one board, none allocated, at Infeed, committed
            // before the optimiser runs so there is stock to cut from.
            var dm = new DataManager(Config.Dsn);
            TJProductItem stock = dm.NewTJProductItem();
            stock.ProductID = 1074; stock.Location = "Infeed"; stock.InStock = 1; stock.Allocated = 0; stock.Length = 4876.8m; stock.UnitOfMeasureID = "millimeter";
            dm.CommitAll();
            // The first BatchDetailViewPresenter in the Cut Optimizer work item; after its add-job
            // handler runs, detail.Batch holds the batch with the job in it.
            var detail = level.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem").Items.FindByType<BatchDetailViewPresenter>()[0];
            var optimizer = level.Services.Get<RenvoRaOptimizerService>();
            detail.OnAddJobToBatch(this, new MimeRia.Modules.Jobs.Interface.JobIdEventArgs(job.PrimaryKey));
            Batch batch = detail.Batch;
            // Every scenario the optimiser returns is chosen, keyed by product and scenario ID, so
            // the commit takes the optimiser's whole result.
            List<StructScenarioKey> chosen = optimizer.OptimizeBatch(batch).Cast<Scenario>().Select(s => new StructScenarioKey(s.ProductID, s.ScenarioID)).ToList();
            optimizer.CommitBatch(batch, chosen);
            optimizer.BatchClosed(batch);
            // The batch is read back as the one with the highest BatchID, which assumes IDs
            // increase and that no other batch is made in between.
            Batch made = optimizer.GetAllBatches().Cast<Batch>().OrderBy(b => b.BatchID).Last();
            // Production is asserted to succeed; the History and Inventory tests ask for it, while
            // the Batch and Job tests pass false.
            if (produce) Assert.True(optimizer.ProduceBatch(made).Result);
            // This BatchID is what the tests pass as the ProductionRunID.
            return made.BatchID;
        }

        /// <summary>
        /// The report as the viewer shows it: its tables, then its subreports'. ReportingFramework reads its settings and report DLL from the
        /// program's folder, so this runs the test assembly as the program in its output folder (Probe), as the shell runs.
        /// </summary>
        static DataTable[] View(Hashtable parms, string report)
        {
            // CodeBase is a file URI, and LocalPath turns it into the path of the test assembly
            // that holds Probe's Main.
            string exe = new Uri(typeof(Probe).Assembly.CodeBase).LocalPath;
            // The arguments are the DSN, the report name, then one quoted key=value per parameter
            // in Hashtable order; values are joined as text, so 1219.2 reaches Probe as a string.
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" \"" + Config.Dsn + "\" \"" + report + "\"" + string.Concat(parms.Cast<DictionaryEntry>().Select(e => " \"" + e.Key + "=" + e.Value + "\""))) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            // MONO_IOMAP=all makes Mono match file paths case-insensitively and accept backslashes
            // as separators.
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var p = System.Diagnostics.Process.Start(psi))
            {
                // Both streams are read to the end before WaitForExit, so the exit code is read
                // only after the probe has finished writing.
                string output = p.StandardOutput.ReadToEnd(), error = p.StandardError.ReadToEnd();
                p.WaitForExit();
                // Probe returns 0 only after writing its DataSet; any other exit, such as an
                // unhandled exception in the report, becomes an ApplicationException whose message
                // holds stderr followed by stdout.
                if (p.ExitCode != 0) throw new ApplicationException(error + output);
                var ds = new DataSet();
                // ReadSchema restores the column types that Probe wrote; the tables come back in
                // the viewer's tree order, named T0, T1 and so on.
                ds.ReadXml(new System.IO.StringReader(output), XmlReadMode.ReadSchema);
                return ds.Tables.Cast<DataTable>().ToArray();
            }
        }

        /// <summary>
        /// A one-entry parameter table for reports that take a single ID.
        /// </summary>
        static Hashtable P(string name, object value) => new Hashtable { { name, value } };

        /// <summary>
        /// Each row's value as a string, in row order; a DBNull becomes an empty string.
        /// </summary>
        static string[] Column(DataTable t, string name) => t.Rows.Cast<DataRow>().Select(r => Convert.ToString(r[name])).ToArray();

        [Fact]
        public void History_lists_the_products_runs_and_shows_production_stats()
        {
            int run = NewBatch(NewJob(), true);
            var presenter = reports.Items.AddNew<HistoryReportsSelectorPresenter>();
            Assert.Contains("1074", Column(presenter.GetProductList(), "productID"));
            // Runs of product 1074 over the widest date range; the first row must be the run just
            // made.
            ArrayList runs = presenter.GetProdRunList("1074", DateTime.MinValue, DateTime.MaxValue, 5);
            Assert.Equal(run, (int)((ArrayList)runs[0])[0]);
            presenter.LoadReportList(run.ToString());
            // LoadReportList publishes the run's reports, Listener.Selected catches them, and the
            // first field of the first entry is the report name passed to View.
            string report = (string)((ArrayList)listener.Selected.ReportList[0])[0];
            // The 16' board gives the two pieces and a 1801.3 mm offcut: a drop at the 4' (1219.2 mm) cutoff, waste at 6'.
            DataRow stats = View(new Hashtable { { "ProductionRunIDs", "'" + run + "'" }, { "CutoffThreshold", 1219.2 }, { "ProductID", "'1074'" } }, report)[0].Rows[0];
            // Stock 4876.8 rounds to 4877 and used length is 1016 + 2032 = 3048; at the 4 ft
            // cutoff the offcut is a drop (1801), so waste is 0.
            Assert.Equal(new[] { 1, 4877, 3048, 0, 1801 }, new[] { "Boards", "StockLength", "UsedLength", "WasteLength", "DropLength" }.Select(c => (int)Math.Round(Convert.ToDouble(stats[c]))));
            // At 1828.8 mm (72 × 25.4, 6 ft) the same offcut counts as waste instead; the
            // ProductID passed is an empty quoted value, and the report must still return a row.
            stats = View(new Hashtable { { "ProductionRunIDs", "'" + run + "'" }, { "CutoffThreshold", 1828.8 }, { "ProductID", "''" } }, report)[0].Rows[0];
            Assert.Equal(new[] { 1801, 0 }, new[] { "WasteLength", "DropLength" }.Select(c => (int)Math.Round(Convert.ToDouble(stats[c]))));
        }

        [Fact]
        public void History_cutoff_is_sent_in_mm()
        {
            NewBatch(NewJob(), true);
            // The config mock serves the cutoff as the text 4' for ProductionHistoryCutoff, which
            // the selector has to turn into millimetres.
            var config = new Mock<RenvoRaConfigService>();
            CutConfigValue cutoff = CutConfigValue.GetInstance();
            cutoff.NewValue = "4'";
            config.Setup(c => c.GetConfigValue(Configs.ProductionHistoryCutoff.Name)).Returns(cutoff);
            // A bare work item holding only the config mock and ReportsService, so the selector
            // takes its values from these.
            var wi = new bribeLioWorkItem();
            wi.Services.Add(config.Object);
            wi.Services.AddNew<ReportsService>();
            var view = wi.SmartParts.AddNew<HistoryReportsSelector>();
            // The view is never shown, so its load logic is run by invoking the protected OnLoad
            // through reflection.
            typeof(HistoryReportsSelector).GetMethod("OnLoad", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { EventArgs.Empty });
            var runs = (Infragistics.Win.UltraWinListView.UltraListView)typeof(HistoryReportsSelector).GetField("lstProductionRuns", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(view);
            // The list view gets a real window handle before an item is selected in it, and the
            // assertion checks that CreateControl produced one.
            runs.CreateControl(); Assert.NotEqual(IntPtr.Zero, runs.Handle);
            runs.SelectedItems.Add(runs.Items[0]);
            // 4 ft is 48 in, and 48 × 25.4 = 1219.2 mm, compared to six decimal places.
            Assert.Equal(48 * 25.4, (double)view.GetReportParameters()["CutoffThreshold"], 6);
        }

        [Fact]
        public void History_lists_the_runs_again_when_the_cleared_runs_count_is_switched_back_to()
        {
            const BindingFlags any = BindingFlags.NonPublic | BindingFlags.Instance;
            NewBatch(NewJob(), true);
            var wi = new bribeLioWorkItem();
            // The config mock has no setups, so every value it serves is Moq's default.
            wi.Services.Add(new Mock<RenvoRaConfigService>().Object);
            wi.Services.AddNew<ReportsService>();
            var view = wi.SmartParts.AddNew<HistoryReportsSelector>();
            typeof(HistoryReportsSelector).GetMethod("OnLoad", any).Invoke(view, new object[] { EventArgs.Empty });
            ((Control)typeof(HistoryReportsSelector).GetField("txtProdRuns", any).GetValue(view)).Text = "";
            var mode = (Infragistics.Win.UltraWinEditors.UltraOptionSet)typeof(HistoryReportsSelector).GetField("rdoBatchDate", any).GetValue(view);
            mode.CheckedIndex = 1;  // Batch Date
            mode.CheckedIndex = 0;  // Most Recent Batches, its count box left empty
            var runs = (Infragistics.Win.UltraWinListView.UltraListView)typeof(HistoryReportsSelector).GetField("lstProductionRuns", any).GetValue(view);
            // Switching back must list the production runs even though the count box is empty,
            // given the produced batch made above.
            Assert.NotEmpty(runs.Items);
        }

        [Fact]
        public void A_moved_or_deleted_job_is_refused()
        {
            var box = new Mock<IiLevelMessageBoxService>();
            // Added to the Reports work item itself, so its lookups find this mock ahead of the
            // root's and the dialogs are recorded here.
            reports.Services.Add(box.Object);
            PSJData moved = NewJob(), deleted = NewJob();
            // A job still where it was made is not refused.
            Assert.False(reports.ValidateIfDeletedOrMoved(moved));
            // As the tree holds them: the nodes read back through the Jobs service, the first job dragged onto the second's site.
            PSJData tree = jobs.GetPSJData("All");
            // The move and the delete act on nodes from the freshly read tree, while the checks
            // below are given the PSJData objects that NewJob returned.
            Assert.True(jobs.Move(Find(tree, moved.GetTreeNodeKey()), Find(tree, deleted.Parent.GetTreeNodeKey())).Result);
            jobs.DeleteNode(Find(tree, deleted.GetTreeNodeKey()));
            // True means refused, and each case must show its own message exactly once.
            Assert.True(reports.ValidateIfDeletedOrMoved(moved));
            Assert.True(reports.ValidateIfDeletedOrMoved(deleted));
            box.Verify(b => b.ShowDialogForMessageId("NodeMoved", "Job", DisplayOption.OK, "Job Manager"), Times.Once);
            box.Verify(b => b.ShowDialogForMessageId("NodeDeletedAlready", "Job", DisplayOption.OK, "Job Manager"), Times.Once);
        }

        /// <summary>
        /// Depth-first search by tree node key from node downward; it returns null when no node
        /// matches.
        /// </summary>
        static PSJData Find(PSJData node, string key) => node.GetTreeNodeKey() == key ? node : node.Children.Select(c => Find(c, key)).FirstOrDefault(n => n != null);

        [Fact]
        public void Batch_lists_the_run_with_its_outfeed_report_and_shows_its_pieces()
        {
            // With ExternalSortByBundle outfeed, the run's report list must include the matching
            // outfeed report.
            PSJData job = NewJob(OutfeedOptimization.ExternalSortByBundle);
            // Not produced: these reports are read from the committed batch alone.
            int run = NewBatch(job, false);
            var presenter = reports.Items.AddNew<BatchReportsSelectorPresenter>();
            // Runs batched within an hour either side of now; each row's first field is the run ID
            // as a string.
            Assert.Contains(presenter.GetProdRunList(DateTime.Now.AddHours(-1), DateTime.Now.AddHours(1)).Cast<ArrayList>(), r => (string)r[0] == run.ToString());
            presenter.LoadReportList(run.ToString());
            var names = listener.Selected.ReportList.Cast<ArrayList>().Select(r => (string)r[0]).ToList();
            Assert.Contains("OutFeedReportExternalSortByBundle", names);
            DataTable[] summary = View(P("ProductionRunID", run), "BatchSummary");
            // The job's two pieces; the drop that the optimiser adds to the job as a piece is no job piece.
            Assert.Equal(new[] { "Job " + next + ":2" }, summary[0].Rows.Cast<DataRow>().Select(r => r["MaterialListName"] + ":" + r["Quantity"]));
            Assert.Equal(2, summary.Length);
            // Only labels starting with S are kept, which leaves out rows that are not the job's
            // pieces.
            Assert.Equal(new[] { "S1", "S2" }, Column(View(P("ProductionRunID", run), "OutFeedReportExternalSortByBundle")[0], "PlotLabel").Where(l => l.StartsWith("S")).OrderBy(l => l));
            // The decimal is reformatted with "0.#", so a stored 4876.80 compares equal to 4876.8,
            // the one 16 ft board.
            Assert.Equal(new[] { "4876.8" }, Column(View(P("ProductionRunID", run), "PickList")[0], "StockLength").Select(l => decimal.Parse(l).ToString("0.#")));
            Assert.Contains("Infeed", Column(View(P("ProductionRunID", run), "Inventory")[0], "SourceLocation"));
        }

        [Fact]
        public void Job_lists_jobs_by_last_batched_date_and_shows_the_shipping_report()
        {
            PSJData job = NewJob();
            NewBatch(job, false);
            var presenter = reports.Items.AddNew<JobReportsSelectorPresenter>();
            // The job batched just now falls within an hour of now, and a window starting an hour
            // from now must list nothing.
            ArrayList listed = presenter.GetCompletedJobList(DateTime.Now.AddHours(-1), DateTime.Now.AddHours(1));
            Assert.Contains(listed.Cast<ArrayList>(), j => (string)j[0] == job.PrimaryKey.ToString());
            Assert.Empty(presenter.GetCompletedJobList(DateTime.Now.AddHours(1), DateTime.Now.AddHours(2)));
            DataTable[] shipping = View(P("MaterialListID", job.PrimaryKey), "JobShippingReport");
            Assert.Equal(new[] { "S1", "S2" }, Column(shipping[0], "PlotLabel"));
            // The second table has a single row, with quantity 2.
            Assert.Equal(new[] { "2" }, Column(shipping[1], "Quantity"));
        }

        /// <summary>The Job tab's dates take typed keys; an arrow or a year typed that would take To before From leaves it as it was.</summary>
        [Fact]
        public void A_typed_job_date_before_the_from_date_is_refused()
        {
            const BindingFlags any = BindingFlags.NonPublic | BindingFlags.Instance;
            // The Job tab's selector is a private field of the ReportsView smart part, and its To
            // date control holds a DateTimePicker as its first child.
            var view = (JobReportsSelector)typeof(ReportsView).GetField("jobReportsSelector", any).GetValue(reports.SmartParts.Get<ReportsView>("ReportsView"));
            typeof(JobReportsSelector).GetMethod("OnLoad", any).Invoke(view, new object[] { EventArgs.Empty });
            var to = (DateTimePicker)((Control)typeof(JobReportsSelector).GetField("dtpToDate", any).GetValue(view)).Controls[0];
            DateTime was = to.Value;
            // Keys reach the picker through Control's protected OnKeyDown and OnKeyPress, invoked
            // by reflection rather than sent as window messages: two Right arrows, the digits,
            // then Down.
            foreach (Keys key in new[] { Keys.Right, Keys.Right })
                typeof(Control).GetMethod("OnKeyDown", any).Invoke(to, new object[] { new KeyEventArgs(key) });
            foreach (char digit in "2025")
                typeof(Control).GetMethod("OnKeyPress", any).Invoke(to, new object[] { new KeyPressEventArgs(digit) });
            typeof(Control).GetMethod("OnKeyDown", any).Invoke(to, new object[] { new KeyEventArgs(Keys.Down) });
            // The value must be unchanged after the whole key sequence.
            Assert.Equal(was, to.Value);
        }

        /// <summary>
        /// The fixed-size dialog holds its scaled controls: View, Print and Close lie within the client area that its size limits
        /// let the window manager give it, and the Job tab's To date within each of its containers up to its tab page.
        /// </summary>
        [Fact]
        public void The_fixed_size_dialog_holds_its_buttons_and_the_job_dates()
        {
            const BindingFlags any = BindingFlags.NonPublic | BindingFlags.Instance;
            var dialog = reports.SmartParts.Get<ReportsView>("ReportsView");
            // The largest client area the window can get is MaximumSize minus the border and
            // caption (Size minus ClientSize), placed at the origin as child bounds are.
            var client = new System.Drawing.Rectangle(System.Drawing.Point.Empty, dialog.MaximumSize - (dialog.Size - dialog.ClientSize));
            foreach (string button in new[] { "btnViewReports", "btnPrintReports", "btnClose" })
                Assert.True(client.Contains(((Control)typeof(ReportsView).GetField(button, any).GetValue(dialog)).Bounds), button);
            var selector = (Control)typeof(ReportsView).GetField("jobReportsSelector", any).GetValue(dialog);
            // Walks from the To date up through its parents, checking that each control lies
            // within its parent's client area; the loop stops after the selector itself has been
            // checked inside its parent.
            for (var c = (Control)typeof(JobReportsSelector).GetField("dtpToDate", any).GetValue(selector); c != selector.Parent; c = c.Parent)
                Assert.True(c.Parent.ClientRectangle.Contains(c.Bounds), c.Name);
        }

        [Fact]
        public void Inventory_reports_show_the_stock_of_the_locations()
        {
            // Produced, so the run has moved stock before the inventory reports are read.
            NewBatch(NewJob(), true);
            // Locations go as a quoted, comma-separated list; the summary must hold a row for
            // product 1074 at 2032 mm with at least one in stock.
            DataTable summary = View(P("Locations", "'Drops','CutPieces'"), "InventorySummary")[0];
            Assert.Contains(summary.Rows.Cast<DataRow>(), r => Convert.ToInt32(r["ProductID"]) == 1074 && Convert.ToDecimal(r["Length"]) == 2032m && Convert.ToInt32(r["InStock"]) >= 1);
            DataTable byLocation = View(P("Locations", "'Drops'"), "InventorySummaryByLocation")[0];
            // Asking for Drops alone must yield rows of that location only.
            Assert.Equal(new[] { "Drops" }, Column(byLocation, "Location").Distinct());
        }

        /// <summary>DesignReports for the job last selected in the Jobs tree: each report that the dialog lists, with the parameters it passes.</summary>
        [Fact]
        public void Job_reports_show_the_selected_jobs_material_list()
        {
            PSJData job = NewJob();
            // Publishes the job as the Jobs tree does, so the dialog and CurrentNodeID both refer
            // to it.
            listener.Select(job);
            var view = reports.SmartParts.Get<DesignReportsView>("DesignReportsView");
            var list = (Infragistics.Win.UltraWinListView.UltraListView)typeof(DesignReportsView).GetField("LVReports", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(view);
            // Checking every listed item makes GetReportList return all of the dialog's reports.
            foreach (Infragistics.Win.UltraWinListView.UltraListViewItem item in list.Items) item.CheckState = CheckState.Checked;
            var names = (ArrayList)typeof(DesignReportsView).GetMethod("GetReportList", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, null);
            // GetparamList gives one parameter table per report, in the same order, for the
            // current node's ID, so names and parms pair up by index.
            var parms = (ArrayList)typeof(DesignReportsView).GetMethod("GetparamList", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { reports.CurrentNodeID() });
            Assert.Equal(new[] { "POSGainXref", "LinearFtgbyProduct", "DetailedMaterialList", "OperationList" }, names.Cast<string>());
            DataTable[][] shown = names.Cast<string>().Select((n, i) => View((Hashtable)parms[i], n)).ToArray();
            Assert.Equal(new[] { "S1", "S2" }, Column(shown[0][2], "PlotLabel"));
            // 40 in + 80 in = 120 in, which is 10 linear feet.
            Assert.Equal(10.0, Convert.ToDouble(shown[1][0].Rows[0]["LinearFeet"]), 6);
            Assert.Equal(new[] { "S1", "S2" }, Column(shown[2][0], "PlotLabel"));
            // Both rows come from S1's operations: the cut is shown by its angle and the mark by
            // its label.
            Assert.Equal(new[] { "Cut:45", "Mark:Hanger" }, shown[3][0].Rows.Cast<DataRow>().Select(r => r["Kind"] + ":" + (r["Kind"].Equals("Cut") ? Convert.ToDouble(r["Angle"]).ToString() : r["Label"])));
        }

        [Fact]
        public void A_report_without_its_parameters_is_refused()
        {
            // Without MaterialListID the probe fails and its error output, carried in the
            // exception message, names the parameter; an unknown report name must also end in a
            // non-zero exit.
            var e = Assert.Throws<ApplicationException>(() => View(new Hashtable(), "JobShippingReport"));
            Assert.Contains("MaterialListID", e.Message);
            Assert.Throws<ApplicationException>(() => View(new Hashtable(), "No Such Report"));
        }
    }

    /// <summary>Shows a report as ReportingFramework's ReportGenerator builds it into the viewer, and writes the viewer's tables out: dsn, report name, then name=value parameters.</summary>
    public static class Probe
    {
        /// <summary>
        /// STAThread because the Crystal viewer is a Windows Forms control.
        /// </summary>
        [STAThread]
        public static int Main(string[] args)
        {
            // One shared generator; its connection string is set before GetReports is called.
            ReportGenerator generator = ReportGenerator.GetInstance();
            generator.ConnectionString = args[0];
            var parms = new Hashtable();
            // Each argument after the DSN and report name is split at its first '=', so a value
            // may itself contain '='; all values stay strings, and a repeated key keeps its last
            // value.
            foreach (string a in args.Skip(2)) parms[a.Substring(0, a.IndexOf('='))] = a.Substring(a.IndexOf('=') + 1);
            // Assigning the generated report as ReportSource fills the viewer, including the tree
            // whose nodes carry the tables.
            var viewer = new CrystalReportViewer { ReportSource = generator.GetReports(parms, args[1]) };
            var ds = new DataSet("Report");
            int i = 0;
            // Single requires exactly one TreeView among the viewer's direct children; otherwise
            // it throws, and the process exits non-zero with the error on stderr.
            foreach (TreeNode node in viewer.Controls.OfType<TreeView>().Single().Nodes)
            {
                // Copied because a DataTable can belong to only one DataSet, and renamed T0, T1
                // and so on so the names are unique whatever the report calls its tables.
                DataTable t = ((DataTable)node.Tag).Copy();
                t.TableName = "T" + i++;
                ds.Tables.Add(t);
            }
            // WriteSchema keeps the column types so that View can read them back.
            ds.WriteXml(Console.Out, XmlWriteMode.WriteSchema);
            return 0;
        }
    }
}
