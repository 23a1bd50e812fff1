/*
 * Drives the cut-optimizer module end to end against a real database: each test builds a shell
 * root work item, loads the modules, then makes jobs, batches them and optimises, commits,
 * produces, undoes or cancels through the module's presenters and commands. Every message the
 * module would show goes to TestMessageBox instead, so tests assert on the exact ids shown.
 * NewJob, NewBatchWith and Optimise are the shared path most tests take. Outcomes are then checked
 * through the presenters, the grids, the toolbar and direct SQL counts on lock, stock and
 * production-run rows.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using DataLayer.Tests;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.CutOptimizer;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using MimeRia.Modules.Jobs.Interface;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;
using BatchStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SYREVANBatchStatus;
using BE = MimeRia.Infrastructure.Interface.BusinessEntities;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace CutOptimizer.Tests
{
    /// <summary>Answers every message with OK and keeps the message ids.</summary>
    class TestMessageBox : IiLevelMessageBoxService
    {
        /// <summary>
        /// Holds the id or text of each message in the order asked; tests compare it to an exact
        /// list or require it empty.
        /// </summary>
        public readonly List<string> Shown = new List<string>();
        /// <summary>
        /// Every overload below funnels here, records only the id or message text and returns OK,
        /// so no dialog ever blocks a test.
        /// </summary>
        DialogResult Show(string text) { Shown.Add(text); return DialogResult.OK; }
        public DialogResult ShowDialog(string m) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o, string t) => Show(m);
        public DialogResult ShowDialogForMessageId(string id) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o, string t) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o, string t) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, string p2, DisplayOption o, string t) => Show(id);
    }

    [Collection("db")]
    public partial class CutOptimizerTests
    {
        /// <summary>
        /// Registered as the message box service in the constructor, so every dialog the module
        /// raises lands in this instance.
        /// </summary>
        readonly TestMessageBox box = new TestMessageBox();
        readonly CutOptimizerWorkItem work;
        readonly BatchDetailViewPresenter detail;
        readonly BatchNavigationViewPresenter nav;
        readonly RenvoRaOptimizerService service;
        readonly ToolStrip tools;

        /// <summary>Logged in as the Administrator; the shell's root work item and services, then the module loaded as the catalog loads it.</summary>
        public CutOptimizerTests(DbFixture db)
        {
            // The identity and UserID are set before the policy so the principal installed on the
            // thread below is complete when the modules load.
            var principal = new bribeLioPrincipal(new bribeLioIdentity("1|1") { UserID = 1 });
            var security = new MimeRia.Infrastructure.Module.Services.bribeLioSecurityManager();
            // The out values are not used; the call matters only for logging the Administrator in
            // before the authorization map is read.
            security.AuthenticateUser("Administrator", "Administrator", out int id, out int session, out bool active);
            principal.UserPolicy = security.GetAuthzMap("Administrator");
            // Later authorization checks read the thread principal, which is why clearing its
            // UserPolicy at the end of the rename test revokes RenameBatch.
            Thread.CurrentPrincipal = principal;
            // Config values are loaded before any service is created so that services reading them
            // at creation see the loaded values.
            MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().LoadConfig();
            MimeRia.Infrastructure.CutServices.PresenterDelegates.GetInstance().Register();
            var root = new WorkItem();
            // Without these adapter mappings, commands could not be bound to tool strip and menu
            // items, and Tool(...).Enabled would not follow the command state.
            var adapters = new Microsoft.Practices.CompositeUI.Commands.CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(Microsoft.Practices.CompositeUI.WinForms.ToolStripItemCommandAdapter));
            adapters.Register(typeof(MenuItem), typeof(MimeRia.Infrastructure.Library.CABExtensions.MenuItemCommandAdapter));
            root.Services.Add<Microsoft.Practices.CompositeUI.Commands.ICommandAdapterMapService>(adapters);
            var sites = new Microsoft.Practices.CompositeUI.UIElements.UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new Microsoft.Practices.CompositeUI.Menus.ToolStripUIAdapterFactory());
            root.Services.Add<Microsoft.Practices.CompositeUI.UIElements.IUIElementAdapterFactoryCatalog>(sites);
            var shell = new Form();
            tools = new ToolStrip();
            shell.Controls.Add(tools);
            // The module adds its menu and toolbar items to these named sites; the toolbar strip
            // is kept in tools so tests can find items by name.
            root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
            root.UIExtensionSites.RegisterSite("MainToolbar", tools);
            // The modules before it in the catalog have their explorer-bar groups shown already.
            var left = new UltraExplorerBarWorkspace();
            left.Show(new UserControl());
            root.Workspaces.Add(left, "LeftWorkspace");
            // The right workspace is an MDI tab workspace, so it is given the shell form as its
            // MDI parent.
            root.Workspaces.Add(new UltraMdiTabWorkspace { MdiParent = shell }, "RightWorkspace");
            root.Services.AddNew<EventBrokerService, IEventBrokerService>();
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            // The instance is added rather than created so the test keeps a reference to read
            // Shown.
            root.Services.Add<IiLevelMessageBoxService>(box);
            root.Services.AddNew<bribeLioExceptionHandlingService, IExceptionHandlingService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            // Services are registered in stages: the "Shell" set here, then "Jobs" once shared
            // services are loaded, and last the cut optimizer module itself.
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>().RegisterAllServices("Shell");
            // The level work item is set before any module loads.
            MimeRia.Infrastructure.Library.Helper.bribeLioUtility.SetLevelWorkItem(root.Services.Get<bribeLioWorkItem>());
            root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
            root.Services.Get<IiLevelRegisterService>().RegisterAllServices("Jobs");
            root.Items.AddNew<MimeRia.Modules.CutOptimizer.Module>().Load();
            bribeLioWorkItem level = root.Services.Get<bribeLioWorkItem>();
            // The module's work item and its two presenters are taken from what loading created;
            // tests then act through them as the views would.
            work = level.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem");
            detail = work.Items.FindByType<BatchDetailViewPresenter>()[0];
            nav = work.Items.FindByType<BatchNavigationViewPresenter>()[0];
            service = level.Services.Get<RenvoRaOptimizerService>();
        }

        /// <summary>
        /// Static, so it counts across every test instance in the process; the first call of NewJob
        /// sees 1 and seeds the stock row once.
        /// </summary>
        static int next = 0;
        /// <summary>
        /// Per instance; xUnit makes a new instance for each test, so it holds only the jobs made
        /// in the current test, which lets made.Keys.Single() work.
        /// </summary>
        readonly Dictionary<int, PSJData> made = new Dictionary<int, PSJData>();

        /// <summary>A Cut Only job of three LVL pieces (40", 80", 120", the last of another product if asked) under a new project and site, made, imported (unless not asked) and opened through MimeRia.Modules.Jobs.Services's job service as the Jobs module does; 20 boards of 16' in stock.</summary>
        int NewJob(bool imported = true, int lastProduct = 1074, string lastDescription = "Microllam LVL")
        {
            IJobDataService jobs = work.Services.Get<IJobDataService>();
            IWorkflowService workflow = work.Services.Get<IWorkflowService>();
            string n = "Job" + Interlocked.Increment(ref next);
            // Three nested adds build the tree under the "All" node: project, then site under it,
            // then job under the site; the lambda fills in the job before it is saved.
            PSJData job = ScheduledJobs.Add(jobs, ScheduledJobs.Add(jobs, ScheduledJobs.Add(jobs, jobs.GetPSJData("All"), PSJNodeType.Project, "Project " + n), PSJNodeType.Site, "Site " + n), PSJNodeType.Job, n, e =>
            {
                var j = (Job)e;
                j.PlanLevel = "First Floor"; j.PlanName = "UserAdd";
                j.JobLocation = new BE.JobLocation { JobLocationName = "First Floor" };
                j.JobGroup = new BE.WorkflowJobGroup { JobGroupName = "Floor" };
                j.WorkflowJobType = new BE.WorkflowJobType { JobTypeName = "Cut Only" };
                // Ship date and schedule both come from the workflow steps of the Floor group and
                // Cut Only type.
                var steps = workflow.GetWorkflowProcesses(j.JobGroup, j.WorkflowJobType);
                j.ShipDate = workflow.GetDefaultShipmentDate(steps);
                workflow.ScheduleJob(j, steps);
            });
            // The material list has three details, i = 1..3: plot labels P1..P3, lengths 40·i
            // inches given as 1016·i millimetres (25.4 mm per inch), so 40", 80" and 120".
            var doc = new System.Xml.XmlDataDocument();
            doc.LoadXml("<materialList><materialListHeader><projectInformation>Plan</projectInformation><planLevel>First Floor</planLevel></materialListHeader>"
                + string.Concat(new[] { 1, 2, 3 }.Select(i => "<materialListDetail><plotLabel>P" + i + "</plotLabel><panelID>P1</panelID><bundleID>1</bundleID><productQuantity>1</productQuantity><archicadID>" + i
                + "</archicadID><productDetail><productID>" + (i < 3 ? 1074 : lastProduct) + "</productID><productDescription>" + (i < 3 ? "Microllam LVL" : lastDescription) + "</productDescription><isCuttable>true</isCuttable><isBlocking>false</isBlocking></productDetail>"
                + "<lengthDetail><unitOfMeasurement>millimeter</unitOfMeasurement><lengthDescription>" + 40 * i + "&quot;</lengthDescription><decimalLength>" + 1016 * i + "</decimalLength></lengthDetail></materialListDetail>")) + "</materialList>");
            // Short-circuits when imported is false, leaving the job unimported; otherwise the
            // import must succeed.
            Assert.True(!imported || jobs.Import(new List<ProcessEntity>(), jobs.GetJob(job), doc, out JobImportResult result).Result);
            // The job is reread after import and its status set to Open before saving.
            Job opened = jobs.GetJob(job);
            opened.Status = Status.Open;
            Assert.True(jobs.Save(opened, job).Result);
            // Runs only on the process's first job, adding 20 boards of 192" (16') in stock for
            // product 1074; later tests reuse those boards.
            if (next == 1)
            {
                var dm = new DataManager(Config.Dsn);
                TJProductItem stock = dm.NewTJProductItem();
                stock.ProductID = 1074; stock.InStock = 20; stock.Allocated = 0; stock.Length = 192; stock.UnitOfMeasureID = "inch"; stock.Location = "Infeed";
                dm.CommitAll();
            }
            // Remembered by primary key so Locks and AStaleBatch can reach the job's tree node.
            made[job.PrimaryKey] = job;
            return job.PrimaryKey;
        }

        /// <summary>New batch, the job ticked in the available jobs and added whole, as the view's commands do.</summary>
        Batch NewBatchWith(int job)
        {
            // GetNewBatch creates the batch the detail presenter then works on; the later calls
            // fill that same batch.
            Batch batch = detail.GetNewBatch();
            // The job must be offered among the available jobs before it can be ticked.
            Assert.Contains(detail.GetAvailableJobs().Cast<Job>(), j => j.JobID == job);
            detail.SelectedJobIds.Add(job);
            // The available products are loaded for the ticked job before the whole job is added.
            detail.GetAvailableProductsForSelectedJobIds(detail.SelectedJobIds);
            detail.AddEntireJobToBatch(job);
            return batch;
        }

        [Fact]
        public void NewBatchWithAJobListsItsProducts()
        {
            int job = NewJob();
            Batch batch = NewBatchWith(job);
            Assert.Equal(BatchStatus.New, batch.BatchStatus.SelectedItem);
            // ProductID is compared as a string.
            Assert.Contains(detail.Batch.ProductsInBatch.Cast<Product>(), p => p.ProductID == "1074");
        }
    
        /// <summary>
        /// Searches the view's controls recursively and takes the first match by name.
        /// </summary>
        UltraGrid Grid(string name) => (UltraGrid)((Control)detail.View).Controls.Find(name, true)[0];

        [Fact]
        public void AddToBatchFromTheJobsModuleShowsTheJobAndItsProductsInTheBatchGrids()
        {
            int job = NewJob();
            // Fired through the event broker as the Jobs module would fire it, not by calling the
            // presenter.
            detail.bribeLioWorkItem.EventBrokerService.Fire(MimeRia.Modules.Jobs.Interface.Constants.EventTopicNames.AddJobToBatchFromJobsModule, new JobIdEventArgs(job));
            Assert.Equal(job, Assert.Single(Grid("jobsInBatchUltraGrid").Rows).Cells["JobID"].Value);
            // The products grid shows the columns that the view leaves visible, not those of the product's child lists.
            UltraGrid products = Grid("productsInBatchUltraGrid");
            Assert.Equal("1074", Assert.Single(products.Rows).Cells["ProductID"].Value);
            // Only the four headers the view leaves visible are expected, in this order.
            Assert.Equal(new[] { "Product", "Qty.", "Lin. Ftg.", "Est Bdl Ct" }, ((DataGridView)products).Columns.Cast<DataGridViewColumn>().Select(c => c.HeaderText));
        }

        [Fact]
        public void TickingOneJobListsItsProductsTicked()
        {
            int job = NewJob();
            // Goes through the NewBatch command rather than GetNewBatch, as the toolbar would.
            work.Commands["NewBatch"].Execute();
            // A click on the job's box.
            var jobs = (DataGridView)Grid("availableJobsUltraGrid");
            // Each grid row carries its UltraGridRow in Tag; the row with the job's id is found
            // and its IsSelected cell made current.
            jobs.CurrentCell = jobs.Rows.Cast<DataGridViewRow>().Single(r => (int)((UltraGridRow)r.Tag).Cells["JobID"].Value == job).Cells["IsSelected"];
            // OnCellContentClick is protected, so reflection raises the click as a user's click on
            // the check box would.
            typeof(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(jobs, new object[] { new DataGridViewCellEventArgs(jobs.CurrentCell.ColumnIndex, jobs.CurrentCell.RowIndex) });
            // Ticking the box alone must put the job id in SelectedJobIds and list its one product
            // already ticked.
            Assert.Equal(new[] { job }, detail.SelectedJobIds.Cast<int>());
            UltraGridRow product = Assert.Single(Grid("availableProductsUltraGrid").Rows);
            Assert.Equal(new object[] { "1074", true }, new[] { product.Cells["ProductID"].Value, product.Cells["IsSelected"].Value });
        }

        [Fact]
        public void AddToBatchFromTheJobsModuleTakesANewJobThatWasNotImported()
        {
            int job = NewJob(false);
            // A job that was never imported must be accepted without any message and listed in the
            // Design state.
            detail.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddJobToBatchFromJobsModule", new MimeRia.Modules.Jobs.Interface.JobIdEventArgs(job));
            Assert.Empty(box.Shown);
            Assert.Contains(detail.AvailableJobs.Cast<Job>(), j => j.JobID == job && j.State == BE.Constants.JobState.Design);
        }

        [Fact]
        public void OptimiseTheBatchGivesOneScenarioPerProduct()
        {
            Batch batch = NewBatchWith(NewJob());
            // MimeRia.Infrastructure.CutServices's progress bar runs the optimiser and closes itself once the production run is written; 240" of pieces take two 192" boards.
            Scenario scenario = Assert.Single(service.OptimizeBatch(batch).Cast<Scenario>());
            Assert.Equal(1074, scenario.ProductID);
            // 40 + 80 + 120 = 240", more than one 192" board holds, so two inventory pieces.
            Assert.Equal(2, scenario.InventoryPieces);
        }

        /// <summary>Optimises the batch by the view's command; once the scenarios dialog shows, its named button is pressed. Whether it showed.</summary>
        bool Optimise(string button, Action before = null)
        {
            // Set only by the timer tick, which reports whether the dialog appeared.
            bool shown = false;
            // A WinForms timer ticks on this thread and only while messages are pumped, so its
            // ticks can only run while OptimizeBatch is still running, for instance during a
            // dialog's modal loop.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // Only a visible dialog counts; until one is shown each tick returns and waits for
                // the next.
                Form dialog = Application.OpenForms.OfType<CutOptimizationScenariosView>().FirstOrDefault(f => f.Visible);
                if (dialog == null) return;
                // Stopped first so the button is pressed once, even if the click shows more
                // windows.
                timer.Stop();
                shown = true;
                // Runs before the press, while the dialog is still open, so callers can inspect or
                // change it.
                before?.Invoke();
                ((Button)dialog.Controls.Find(button, true)[0]).PerformClick();
            };
            timer.Start();
            detail.OptimizeBatch();
            // Stops polling if OptimizeBatch returned without the dialog ever appearing.
            timer.Stop();
            return shown;
        }

        /// <summary>
        /// On a desktop, where a window manager shows each window a moment after the program asks (build-and-test runs the Desktop
        /// tests with one): Optimize on a batch of two products shows the scenarios dialog with a scenario for each, Create New
        /// Scenario there adds one, and Commit writes the batch. Each progress window that a worker thread closes right after it is
        /// shown closes; a watchdog closes any that stays open, and the test fails then.
        /// </summary>
        [Fact, Trait("Category", "Desktop")]
        public void OptimiseOnADesktopClosesEachProgressWindow()
        {
            // Stock for the second product 1011, since the job's third piece is of that product;
            // two products give the two scenarios expected.
            var dm = new DataManager(Config.Dsn);
            TJProductItem stock = dm.NewTJProductItem();
            stock.ProductID = 1011; stock.InStock = 20; stock.Allocated = 0; stock.Length = 192; stock.UnitOfMeasureID = "inch"; stock.Location = "Infeed";
            dm.CommitAll();
            NewBatchWith(NewJob(lastProduct: 1011, lastDescription: "TJI Joist"));
            bool stuck = false;
            int scenarios = 0, afterNew = 0;
            // The watchdog first fires after 60 s, then every 5 s; it marks the run stuck and
            // cancels every open progress-type form on its own UI thread via BeginInvoke.
            using (new System.Threading.Timer(_ =>
            {
                stuck = true;
                foreach (Form f in Application.OpenForms.OfType<MimeRia.Infrastructure.CutServices.MVPViewBase>().ToList())
                    f.BeginInvoke(new MethodInvoker(() => f.DialogResult = DialogResult.Cancel));
            }, null, 60000, 5000))
                Assert.True(Optimise("BtnCommit", () =>
                {
                    var dialog = Application.OpenForms.OfType<CutOptimizationScenariosView>().First();
                    // The presenter is private in the view, so it is read by reflection to count
                    // scenarios before and after the click.
                    Func<int> count = () => ((CutOptimizationScenariosViewPresenter)typeof(CutOptimizationScenariosView).GetField("_presenter", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(dialog)).Scenarios.Count;
                    scenarios = count();
                    ((Button)dialog.Controls.Find("BtnCreateNewScenario", true)[0]).PerformClick();
                    afterNew = count();
                }));
            // Set only if the watchdog had to close something.
            Assert.False(stuck);
            Assert.Equal(2, scenarios);
            Assert.Equal(3, afterNew);
            // The batch list's selection after commit is the new batch, whose status must now be
            // Optimized.
            Assert.Equal(BatchStatus.Optimized, service.GetBatch(int.Parse(nav.SelectedBatchID)).BatchStatus.SelectedItem);
        }

        /// <summary>A new job batched, optimised and committed; the batch that the batch list then selects.</summary>
        Batch Committed()
        {
            NewBatchWith(NewJob());
            Optimise("BtnCommit");
            // SelectedBatchID is a string, parsed to look the batch up in the service.
            return service.GetBatch(int.Parse(nav.SelectedBatchID));
        }

        /// <summary>The locks held on the job's tree node.</summary>
        int Locks(int job) => Scalar("SELECT COUNT(*) FROM [Lock] WHERE [ResourceName]='ProjectGrouping' AND [LockItemID]=" + made[job].UID);

        static int Scalar(string sql)
        {
            // The connection is closed when the using block ends, whatever ExecuteScalar returns
            // or throws.
            using (var c = new System.Data.SqlClient.SqlConnection(Config.Dsn))
            {
                c.Open();
                // Only for single-value queries; the result is converted to an int.
                return Convert.ToInt32(new System.Data.SqlClient.SqlCommand(sql, c).ExecuteScalar());
            }
        }

        [Fact]
        public void CommitWritesTheBatchAndTheBatchListShowsIt()
        {
            Batch batch = Committed();
            Assert.Empty(box.Shown);
            Assert.Equal(BatchStatus.Optimized, batch.BatchStatus.SelectedItem);
            // BatchCommitted reached the batch list, which selected the new batch; the optimiser's locks are gone.
            int job = made.Keys.Single();
            Assert.Equal(job, batch.JobsInBatch.Cast<Job>().Single().JobID);
            // The three pieces are all of product 1074 here, one each, so the batch shows one
            // product with quantity 3.
            Assert.Equal(3, batch.ProductsInBatch.Cast<Product>().Single().ProductQuantity);
            Assert.Equal(0, Locks(job));
        }

        [Fact]
        public void AFailedCommitIsShownAndLeavesTheDialogOpenUncommitted()
        {
            NewBatchWith(NewJob());
            // A listener on port 0 gets a free port; stopping it leaves that port with nothing
            // listening, so connections to it fail.
            var closed = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0);
            closed.Start();
            int port = ((System.Net.IPEndPoint)closed.LocalEndpoint).Port;
            closed.Stop();
            string flag = null;
            bool open = false, again = false;
            // The database is out of reach while Commit is pressed; the dialog is then left by Cancel.
            Assert.True(Optimise("BtnCancel", () =>
            {
                var dialog = Application.OpenForms.OfType<CutOptimizationScenariosView>().First();
                var presenter = (CutOptimizationScenariosViewPresenter)typeof(CutOptimizationScenariosView).GetField("_presenter", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(dialog);
                // Commit runs against the unreachable port; SetDsn returns the previous connection
                // string so the finally restores it whatever the click does.
                string dsn = DbFixture.SetDsn($"Data Source=127.0.0.1,{port};Initial Catalog=MimeRia;User ID=sa;Password=sa");
                try { ((Button)dialog.Controls.Find("BtnCommit", true)[0]).PerformClick(); }
                finally { DbFixture.SetDsn(dsn); }
                // The Commit flag in the dialog's work item state must not read "true" after the
                // failed commit.
                flag = (string)presenter.ScenariosWorkItem.State["Commit"];
                // The dialog must still be showing with no result set, so the user could try
                // again.
                open = dialog.Visible && dialog.DialogResult == DialogResult.None;
                again = dialog.Controls.Find("BtnCommit", true)[0].Enabled;
            }));
            Assert.Equal(new[] { "MSG_CommitBatchFailed" }, box.Shown);
            Assert.NotEqual("true", flag);
            Assert.True(open);
            Assert.True(again);
        }

        [Fact]
        public void CancelReleasesTheLocksRestoresTheBacklashAndDeletesTheOutput()
        {
            // Production runs are counted before so Cancel can be shown to leave that count
            // unchanged.
            int job = NewJob(), runs = Scalar("SELECT COUNT(*) FROM [ProductionRun]");
            NewBatchWith(job);
            // The drop-length backlash value is kept to check that Cancel puts it back.
            var config = work.Services.Get<RenvoRaConfigService>().GetConfigValue(Configs.DropLengthBacklash.Name);
            string backlash = config.NewValue, output = null;
            // A new scenario from the slider would have saved another backlash.
            Optimise("BtnCancel", () => { config.NewValue = "0.25"; output = MimeRia.Infrastructure.CutServices.OutputDirectory.GetInstance().FinalDirectory; });
            Assert.Equal(backlash, config.NewValue);
            Assert.NotNull(output);
            Assert.False(System.IO.Directory.Exists(output));
            Assert.Equal(0, Locks(job));
            Assert.Equal(runs, Scalar("SELECT COUNT(*) FROM [ProductionRun]"));
        }

        [Fact]
        public void ProduceWritesTheSawFilesAndTakesTheBoardsFromStock()
        {
            Batch batch = Committed();
            // Infeed stock of 1074 before producing; producing must take the two boards the
            // optimiser used.
            int inStock = Scalar("SELECT SUM([InStock]) FROM [TJProductItem] WHERE [ProductID]=1074 AND [Location]='Infeed'");
            work.RootWorkItem.Commands["ProduceBatch"].Execute();
            Assert.Empty(box.Shown);
            // A produced batch is gone from the batch list.
            Assert.DoesNotContain(service.GetAllBatches().Cast<Batch>(), b => b.BatchID == batch.BatchID);
            Assert.NotEmpty(System.IO.Directory.GetFiles(batch.BatchFilePath));
            Assert.Equal(inStock - 2, Scalar("SELECT SUM([InStock]) FROM [TJProductItem] WHERE [ProductID]=1074 AND [Location]='Infeed'"));
        }

        [Fact]
        public void UndoTakesTheBatchBackItsStockFreedAndItsJobCanBeBatchedAgain()
        {
            // COALESCE turns SUM's NULL on no rows into 0, which Scalar can convert.
            const string allocated = "SELECT COALESCE(SUM([Allocated]), 0) FROM [TJProductItem] WHERE [ProductID]=1074 AND [Location]='Infeed'";
            int before = Scalar(allocated);
            Batch batch = Committed();
            int job = batch.JobsInBatch.Cast<Job>().Single().JobID;
            // Committing allocates the two boards.
            Assert.Equal(before + 2, Scalar(allocated));
            work.RootWorkItem.Commands["UndoBatch"].Execute();
            Assert.Empty(box.Shown);
            // Undo must return allocation to its earlier sum.
            Assert.Equal(before, Scalar(allocated));
            Assert.DoesNotContain(service.GetAllBatches().Cast<Batch>(), b => b.BatchID == batch.BatchID);
            Assert.False(System.IO.Directory.Exists(batch.BatchFilePath));
            // A fresh batch is started so the job's products can be listed again as available.
            detail.GetNewBatch();
            // All three pieces of the job are available again, so its product shows quantity 3.
            Assert.Contains(detail.GetAvailableProductsForSelectedJobIds(new System.Collections.ArrayList { job }).Cast<Product>(), p => p.ProductQuantity == 3);
        }

        [Fact]
        public void AStaleBatchIsRefusedForOptimisation()
        {
            int job = NewJob();
            NewBatchWith(job);
            // The job changes elsewhere after it was put into the batch.
            IJobDataService jobs = work.Services.Get<IJobDataService>();
            Job changed = jobs.GetJob(made[job]);
            // Closing the job after it was batched makes the batch stale.
            changed.Status = Status.Closed;
            Assert.True(jobs.Save(changed, made[job]).Result);
            // Optimisation is refused before the scenarios dialog opens, so Optimise reports
            // false.
            Assert.False(Optimise("BtnCancel"));
            Assert.Equal(new[] { "MSG_OptimizationStale" }, box.Shown);
        }

        /// <summary>An optimised batch of the job, rows as the optimiser's commit writes them (production run, work order, batched details).</summary>
        static int OptimisedBatch(int job, string name)
        {
            // Writes the rows directly instead of running the optimiser, giving the batch tests
            // fixed batches quickly.
            var dm = new DataManager(Config.Dsn);
            // Selects the material list details of this job only.
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, job);
            MaterialListDetailCollection details = dm.GetMaterialListDetailCollection();
            var keys = MimeRia.Infrastructure.CutServices.PersistServices.GetInstance();
            // The run key comes from the same sequence the optimiser's commit uses and is the
            // batch id returned.
            int id = keys.GetProductRunSequence();
            ProductionRun run = dm.NewProductionRun(id);
            run.ProductionRunName = name; run.ProductionStatus = 1; run.ProductionDateTime = run.BatchScheduleDate = DateTime.Today;
            WorkOrder wo = dm.NewWorkOrder(keys.GetWorkOrderSequence(), run);
            wo.WorkOrderName = name + " Microllam LVL";
            foreach (MaterialListDetail d in details)
            {
                // Each detail is marked batched and linked to the work order.
                d.State = Util.State_Batch;
                dm.NewBatchedMaterialListDetail(d, wo);
            }
            dm.CommitAll();
            return id;
        }

        ToolStripItem Tool(string name) => tools.Items.Cast<ToolStripItem>().First(t => t.Name == name);

        [Fact]
        public void ProduceOnlyTheFirstBatchAndUndoOnlyTheLastUnderProductionRules()
        {
            // Turns production rules on for the process, so the first and last batch rules apply
            // in the checks below.
            MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().GetConfigValue(Configs.UseProductionRules.Name).Value = "True";
            OptimisedBatch(NewJob(), "B1"); OptimisedBatch(NewJob(), "B2");
            var all = service.GetAllBatches().Cast<Batch>().Select(b => b.BatchID.ToString()).ToList();
            // The first batch in the list may be produced but not undone.
            nav.setSelectedBatchButtonState(all.Count, all[0]);
            Assert.True(Tool("ProduceBatch").Enabled); Assert.False(Tool("UndoBatch").Enabled);
            // The last batch may be undone but not produced.
            nav.setSelectedBatchButtonState(all.Count, all[all.Count - 1]);
            Assert.False(Tool("ProduceBatch").Enabled); Assert.True(Tool("UndoBatch").Enabled);
            // An id not in the list enables neither command.
            nav.setSelectedBatchButtonState(all.Count, "99999");
            Assert.False(Tool("ProduceBatch").Enabled); Assert.False(Tool("UndoBatch").Enabled);
        }

        [Fact]
        public void ScheduledRunDateOnWorkingDaysNotBeforeCreation()
        {
            detail.GetNewBatch();
            // Starts tomorrow and moves to the first Sunday after today, one to seven days ahead.
            DateTime day = DateTime.Today.AddDays(1);
            while (day.DayOfWeek != DayOfWeek.Sunday) day = day.AddDays(1);
            // Sunday is refused as a non-working day, with the NonWorkingDay message.
            Assert.False(detail.IsScheduleProdRunDateValid(day));
            // The next day, a Monday, is accepted without a message.
            Assert.True(detail.IsScheduleProdRunDateValid(day.AddDays(1)));
            // Thirteen days before that Sunday is a Monday between six and twelve days ago: a
            // working day, but in the past, so the ScheduleRunDateInPast message.
            Assert.False(detail.IsScheduleProdRunDateValid(day.AddDays(-13)));
            Assert.Equal(new[] { "NonWorkingDay", "ScheduleRunDateInPast" }, box.Shown);
        }

        [Fact]
        public void RenameNeedsThePermissionAFileNameAndTheBatchFolder()
        {
            // The Administrator's policy grants RenameBatch and the right to create batches.
            Assert.True(detail.AuthzService.IsOperationAuthorized("RenameBatch"));
            Assert.True(detail.UserAuthorizedForNewBatch());
            detail.Batch = service.GetBatch(OptimisedBatch(NewJob(), "R1"));
            // A slash cannot be in a file name, so the rename fails.
            Assert.False(detail.RenameBatch("R1/2").Result);
            // A valid name still fails: OptimisedBatch writes only database rows and no batch
            // folder on disk.
            Assert.False(detail.RenameBatch("R2").Result);
            ((bribeLioPrincipal)Thread.CurrentPrincipal).UserPolicy.Clear();
            Assert.False(detail.AuthzService.IsOperationAuthorized("RenameBatch"));
        }
    }
}
