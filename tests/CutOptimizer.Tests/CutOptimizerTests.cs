using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using DataLayer.Tests;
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
using Xunit;
using BatchStatus = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SYREVANBatchStatus;

namespace CutOptimizer.Tests
{
    /// <summary>Answers every message with OK and keeps the message ids.</summary>
    class TestMessageBox : IiLevelMessageBoxService
    {
        public readonly List<string> Shown = new List<string>();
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
    public class CutOptimizerTests
    {
        readonly TestMessageBox box = new TestMessageBox();
        readonly CutOptimizerWorkItem work;
        readonly BatchDetailViewPresenter detail;
        readonly BatchNavigationViewPresenter nav;
        readonly RenvoRaOptimizerService service;
        readonly ToolStrip tools;

        /// <summary>Logged in as the Administrator; the shell's root work item and services, then the module loaded as the catalog loads it.</summary>
        public CutOptimizerTests(DbFixture db)
        {
            var principal = new bribeLioPrincipal(new bribeLioIdentity("1|1") { UserID = 1 });
            var security = new MimeRia.Infrastructure.Module.Services.bribeLioSecurityManager();
            security.AuthenticateUser("Administrator", "Administrator", out int id, out int session, out bool active);
            principal.UserPolicy = security.GetAuthzMap("Administrator");
            Thread.CurrentPrincipal = principal;
            MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().LoadConfig();
            MimeRia.Infrastructure.CutServices.PresenterDelegates.GetInstance().Register();
            var root = new WorkItem();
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
            root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
            root.UIExtensionSites.RegisterSite("MainToolbar", tools);
            // The modules before it in the catalog have their explorer-bar groups shown already.
            var left = new UltraExplorerBarWorkspace();
            left.Show(new UserControl());
            root.Workspaces.Add(left, "LeftWorkspace");
            root.Workspaces.Add(new UltraMdiTabWorkspace { MdiParent = shell }, "RightWorkspace");
            root.Services.AddNew<EventBrokerService, IEventBrokerService>();
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            root.Services.Add<IiLevelMessageBoxService>(box);
            root.Services.AddNew<bribeLioExceptionHandlingService, IExceptionHandlingService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>().RegisterAllServices("Shell");
            MimeRia.Infrastructure.Library.Helper.bribeLioUtility.SetLevelWorkItem(root.Services.Get<bribeLioWorkItem>());
            root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
            root.Services.Get<IiLevelRegisterService>().RegisterAllServices("Jobs");
            root.Items.AddNew<MimeRia.Modules.CutOptimizer.Module>().Load();
            bribeLioWorkItem level = root.Services.Get<bribeLioWorkItem>();
            work = level.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem");
            detail = work.Items.FindByType<BatchDetailViewPresenter>()[0];
            nav = work.Items.FindByType<BatchNavigationViewPresenter>()[0];
            service = level.Services.Get<RenvoRaOptimizerService>();
        }

        static int next = 0;

        /// <summary>A job of three LVL pieces (40", 80", 120") under a new project and site, with its tree node, as the Jobs module's import writes them.</summary>
        static int NewJob()
        {
            var dm = new DataManager(Config.Dsn);
            MaterialList job = DbFixture.NewJob(dm, "Job" + Interlocked.Increment(ref next));
            job.DeliveryDateTime = DateTime.Today.AddDays(7);
            job.CreationDateTime = job.LastMaintDate = DateTime.Now;
            job.PlanLevel = "First Floor";
            var node = dm.NewProjectGrouping(Util.GetPKForProjectGrouping(dm));
            node.IsDelete = false; node.ParentID = 1; node.ChildID = job.MaterialListID; node.ImageIndex = node.SelectedImageIndex = 4;
            node.SName = job.MaterialListName; node.FullName = @"Root\" + job.MaterialListName;
            node.CreationDateTime = node.LastModifiedTime = DateTime.Now;
            for (int i = 1; i <= 3; i++)
            {
                int id = Util.GetPKForMaterialDetail(dm);
                MaterialListDetail d = dm.NewMaterialListDetail(id, id, job);
                d.ProductID = "1074"; d.ProductDescription = "Microllam LVL"; d.ProductQuantity = 1;
                d.DecimalLength = 1016m * i; d.UnitOfMeasurement = "millimeter"; d.ArchiCADID = id; d.LengthDescription = (40 * i) + "\"";
                d.PieceFunction = "job"; d.PlotLabel = "P" + i; d.State = Util.State_Init; d.IsCuttable = true; d.IsBlocking = false;
            }
            if (next == 1)
            {
                TJProductItem stock = dm.NewTJProductItem();
                stock.ProductID = 1074; stock.InStock = 20; stock.Allocated = 0; stock.Length = 192; stock.UnitOfMeasureID = "inch"; stock.Location = "Infeed";
                // The product's catalogue row as the plant's holds it (its own root, depth, width): the optimiser reads them.
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, 1074);
                TJProduct product = dm.GetTJProduct();
                product.ParentRelationTJProduct = product; product.ProductDepth = 1.75m; product.Width = 11.875m;
            }
            dm.CommitAll();
            return job.MaterialListID;
        }

        /// <summary>New batch, the job ticked in the available jobs and added whole, as the view's commands do.</summary>
        Batch NewBatchWith(int job)
        {
            Batch batch = detail.GetNewBatch();
            Assert.Contains(detail.GetAvailableJobs().Cast<Job>(), j => j.JobID == job);
            detail.SelectedJobIds.Add(job);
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
            Assert.Contains(detail.Batch.ProductsInBatch.Cast<Product>(), p => p.ProductID == "1074");
        }
    
        [Fact]
        public void OptimiseTheBatchGivesOneScenarioPerProduct()
        {
            Batch batch = NewBatchWith(NewJob());
            // 012's progress bar runs the optimiser and closes itself once the production run is written; 240" of pieces take two 192" boards.
            Scenario scenario = Assert.Single(service.OptimizeBatch(batch).Cast<Scenario>());
            Assert.Equal(1074, scenario.ProductID);
            Assert.Equal(2, scenario.InventoryPieces);
        }

        /// <summary>An optimised batch of the job, rows as the optimiser's commit writes them (production run, work order, batched details).</summary>
        static int OptimisedBatch(int job, string name)
        {
            var dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, job);
            MaterialListDetailCollection details = dm.GetMaterialListDetailCollection();
            int id = 500 + Interlocked.Increment(ref next);
            ProductionRun run = dm.NewProductionRun(id);
            run.ProductionRunName = name; run.ProductionStatus = 1; run.ProductionDateTime = run.BatchScheduleDate = DateTime.Today;
            WorkOrder wo = dm.NewWorkOrder(id, run);
            wo.WorkOrderName = name + " Microllam LVL";
            foreach (MaterialListDetail d in details)
            {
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
            MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance().GetConfigValue(Configs.UseProductionRules.Name).Value = "True";
            OptimisedBatch(NewJob(), "B1"); OptimisedBatch(NewJob(), "B2");
            var all = service.GetAllBatches().Cast<Batch>().Select(b => b.BatchID.ToString()).ToList();
            nav.setSelectedBatchButtonState(all.Count, all[0]);
            Assert.True(Tool("ProduceBatch").Enabled); Assert.False(Tool("UndoBatch").Enabled);
            nav.setSelectedBatchButtonState(all.Count, all[all.Count - 1]);
            Assert.False(Tool("ProduceBatch").Enabled); Assert.True(Tool("UndoBatch").Enabled);
            nav.setSelectedBatchButtonState(all.Count, "99999");
            Assert.False(Tool("ProduceBatch").Enabled); Assert.False(Tool("UndoBatch").Enabled);
        }

        [Fact]
        public void ScheduledRunDateOnWorkingDaysNotBeforeCreation()
        {
            detail.GetNewBatch();
            DateTime day = DateTime.Today.AddDays(1);
            while (day.DayOfWeek != DayOfWeek.Sunday) day = day.AddDays(1);
            Assert.False(detail.IsScheduleProdRunDateValid(day));
            Assert.True(detail.IsScheduleProdRunDateValid(day.AddDays(1)));
            Assert.False(detail.IsScheduleProdRunDateValid(day.AddDays(-13)));
            Assert.Equal(new[] { "NonWorkingDay", "ScheduleRunDateInPast" }, box.Shown);
        }

        [Fact]
        public void RenameNeedsThePermissionAFileNameAndTheBatchFolder()
        {
            Assert.True(detail.AuthzService.IsOperationAuthorized("RenameBatch"));
            Assert.True(detail.UserAuthorizedForNewBatch());
            detail.Batch = service.GetBatch(OptimisedBatch(NewJob(), "R1"));
            Assert.False(detail.RenameBatch("R1/2").Result);
            Assert.False(detail.RenameBatch("R2").Result);
            ((bribeLioPrincipal)Thread.CurrentPrincipal).UserPolicy.Clear();
            Assert.False(detail.AuthzService.IsOperationAuthorized("RenameBatch"));
        }
    }
}
