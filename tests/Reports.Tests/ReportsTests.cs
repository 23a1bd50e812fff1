using System;
using System.Collections;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Windows.Forms;
using DataLayer.Tests;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using Moq;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.Reports;
using MimeRia.Modules.Reports.Services;
using ReportingFramework;
using Xunit;

namespace Reports.Tests
{
    /// <summary>Catches what the Reports work item's selectors publish.</summary>
    public class Listener
    {
        public SelectedItemArgs Selected;

        [EventSubscription("topic://bribeLioEventBroker/ReportItemSelected")]
        public void OnSelected(object sender, SelectedItemArgs e) { Selected = e; }
    }

    [Collection("db")]
    public class ReportsTests
    {
        static int next = 100;
        readonly WorkItem wi;
        readonly Listener listener;

        public ReportsTests(DbFixture db)
        {
            // As the module wires it: ReportsService registered on the module's work item (bribeLioConfigSettings.xml), the selectors built under it.
            wi = new bribeLioWorkItem();
            wi.Services.Add<bribeLioWorkItem>((bribeLioWorkItem)wi);
            wi.Services.AddNew<ReportsService>();
            listener = wi.Items.AddNew<Listener>();
        }

        /// <summary>A job with two pieces of a new product, batched into a new production run as the optimiser saves one (WorkOrderToDB: batched copies of the pieces), and produced if asked.</summary>
        static (int run, int job, string product) MakeBatch(string outfeed, bool produce = false)
        {
            int n = next++;
            var dm = new DataManager(Config.Dsn);
            TJProduct product = dm.NewTJProduct(n);
            product.ProductLabel = "2x4 SPF " + n;
            TJProductItem stock = dm.NewTJProductItem();
            stock.ProductID = n; stock.Location = "Drops"; stock.InStock = 3; stock.Length = 2438.4m;
            CutPattern board = dm.NewCutPattern(stock);
            board.ComboLength = 3000m; board.WasteLength = 1300m;
            MaterialList job = DbFixture.NewJob(dm, "Job " + n);
            job.OutfeedOptimization = outfeed;
            ProductionRun run = dm.NewProductionRun(n);
            run.ProductionRunName = "Batch " + n;
            WorkOrder wo = dm.NewWorkOrder(n, run);
            wo.WorkOrderName = "Batch " + n + " " + product.ProductLabel;
            for (int i = 1; i <= 2; i++)
            {
                int id = Util.GetPKForMaterialDetail(dm);
                MaterialListDetail d = dm.NewMaterialListDetail(id, id, job);
                d.PlotLabel = "S" + i; d.ProductID = n.ToString(); d.ProductDescription = product.ProductLabel; d.IsCuttable = true;
                d.ProductQuantity = i; d.DecimalLength = 1000m * i; d.BundleNumber = "1"; d.PanelNumber = "P" + i; d.State = Util.State_Init; d.PieceFunction = "Stud";
                MaterialListDetail b = dm.NewMaterialListDetail(Util.GetPKForMaterialDetail(dm), id, job);
                b.PlotLabel = d.PlotLabel; b.ProductID = d.ProductID; b.ProductDescription = d.ProductDescription; b.IsCuttable = true;
                b.ProductQuantity = i; b.DecimalLength = d.DecimalLength; b.BundleNumber = "1"; b.PanelNumber = d.PanelNumber; b.State = Util.State_Batch; b.PieceFunction = "Stud";
                dm.NewBatchedMaterialListDetail(b, wo);
                dm.NewCutPiece(board, b);
            }
            dm.CommitAll();
            if (produce)
            {
                var mgr = new ProductionRunMgr(Config.Dsn);
                mgr.SaveDropsSnapshot(n);
                mgr.Produce(n);
            }
            return (n, job.MaterialListID, n.ToString());
        }

        /// <summary>
        /// The report as the viewer shows it: its tables, then its subreports'. 032 reads its settings and report DLL from the
        /// program's folder, so this runs the test assembly as the program in its output folder (Probe), as the shell runs.
        /// </summary>
        static DataTable[] View(Hashtable parms, string report)
        {
            string exe = new Uri(typeof(Probe).Assembly.CodeBase).LocalPath;
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" \"" + Config.Dsn + "\" \"" + report + "\"" + string.Concat(parms.Cast<DictionaryEntry>().Select(e => " \"" + e.Key + "=" + e.Value + "\""))) { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true };
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var p = System.Diagnostics.Process.Start(psi))
            {
                string output = p.StandardOutput.ReadToEnd(), error = p.StandardError.ReadToEnd();
                p.WaitForExit();
                if (p.ExitCode != 0) throw new ApplicationException(error + output);
                var ds = new DataSet();
                ds.ReadXml(new System.IO.StringReader(output), XmlReadMode.ReadSchema);
                return ds.Tables.Cast<DataTable>().ToArray();
            }
        }

        static Hashtable P(string name, object value) => new Hashtable { { name, value } };

        [Fact]
        public void History_lists_the_products_runs_and_shows_production_stats()
        {
            var made = MakeBatch("None", true);
            var presenter = wi.Items.AddNew<HistoryReportsSelectorPresenter>();
            DataTable products = presenter.GetProductList();
            Assert.Contains(products.Rows.Cast<DataRow>(), r => (string)r["productID"] == made.product);
            ArrayList runs = presenter.GetProdRunList(made.product, DateTime.MinValue, DateTime.MaxValue, 5);
            Assert.Equal(made.run, (int)((ArrayList)runs.Cast<object>().Single())[0]);
            presenter.LoadReportList(made.run.ToString());
            string report = (string)((ArrayList)listener.Selected.ReportList[0])[0];
            // The 1300 mm offcut of the run's board is a drop at the 4' (1219.2 mm) cutoff, waste at a higher one.
            var stats = View(new Hashtable { { "ProductionRunIDs", "'" + made.run + "'" }, { "CutoffThreshold", 1219.2 }, { "ProductID", "'" + made.product + "'" } }, report)[0].Rows[0];
            Assert.Equal(new[] { 1, 1300, 0 }, new[] { stats["Boards"], stats["DropLength"], stats["WasteLength"] }.Select(Convert.ToInt32));
            stats = View(new Hashtable { { "ProductionRunIDs", "'" + made.run + "'" }, { "CutoffThreshold", 1524 }, { "ProductID", "" } }, report)[0].Rows[0];
            Assert.Equal(1300, Convert.ToInt32(stats["WasteLength"]));
        }

        [Fact]
        public void History_cutoff_is_sent_in_mm()
        {
            MakeBatch("None", true);
            var config = new Mock<RenvoRaConfigService>();
            CutConfigValue cutoff = CutConfigValue.GetInstance();
            cutoff.NewValue = "4'";
            config.Setup(c => c.GetConfigValue(Configs.ProductionHistoryCutoff.Name)).Returns(cutoff);
            wi.Services.Add(config.Object);
            var view = wi.SmartParts.AddNew<HistoryReportsSelector>();
            typeof(HistoryReportsSelector).GetMethod("OnLoad", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { EventArgs.Empty });
            var runs = (Infragistics.Win.UltraWinListView.UltraListView)typeof(HistoryReportsSelector).GetField("lstProductionRuns", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(view);
            runs.CreateControl(); Assert.NotEqual(IntPtr.Zero, runs.Handle);
            runs.SelectedItems.Add(runs.Items[0]);
            Assert.Equal(48 * 25.4, (double)view.GetReportParameters()["CutoffThreshold"], 6);
        }

        [Theory]
        [InlineData(NodeStatus.Moved, "NodeMoved", true)]
        [InlineData(NodeStatus.Deleted, "NodeDeletedAlready", true)]
        [InlineData(NodeStatus.UnChanged, null, false)]
        public void A_moved_or_deleted_job_is_refused(NodeStatus status, string message, bool refused)
        {
            var jobs = new Mock<IJobDataService>();
            var box = new Mock<IiLevelMessageBoxService>();
            wi.Services.Add(jobs.Object);
            wi.Services.Add(box.Object);
            var reports = wi.WorkItems.AddNew<ReportsWorkItem>("ReportsWorkItem");
            var job = new PSJData { NodeType = PSJNodeType.Job, PrimaryKey = 7 };
            jobs.Setup(j => j.IsMovedOrDeleted(job)).Returns(status);
            Assert.Equal(refused, reports.ValidateIfDeletedOrMoved(job));
            box.Verify(b => b.ShowDialogForMessageId(message, "Job", DisplayOption.OK, "Job Manager"), Times.Exactly(refused ? 1 : 0));
        }

        [Fact]
        public void Batch_lists_the_run_with_its_outfeed_report_and_shows_its_pieces()
        {
            var made = MakeBatch("External Sort By Bundle", true);
            var presenter = wi.Items.AddNew<BatchReportsSelectorPresenter>();
            Assert.Contains(presenter.GetProdRunList(DateTime.Now.AddHours(-1), DateTime.Now.AddHours(1)).Cast<ArrayList>(), r => (string)r[0] == made.run.ToString());
            presenter.LoadReportList(made.run.ToString());
            var names = listener.Selected.ReportList.Cast<ArrayList>().Select(r => (string)r[0]).ToList();
            Assert.Contains("OutFeedReportExternalSortByBundle", names);
            var summary = View(P("ProductionRunID", made.run.ToString()), "BatchSummary");
            Assert.Equal(3, summary[0].Rows.Cast<DataRow>().Sum(r => Convert.ToInt32(r["Quantity"])));
            Assert.Equal(2, summary.Length);
            Assert.NotEmpty(View(P("ProductionRunID", made.run.ToString()), "OutFeedReportExternalSortByBundle")[0].Rows);
        }

        [Fact]
        public void Job_lists_jobs_by_last_batched_date_and_shows_the_shipping_report()
        {
            var made = MakeBatch("None");
            var presenter = wi.Items.AddNew<JobReportsSelectorPresenter>();
            ArrayList jobs = presenter.GetCompletedJobList(DateTime.Now.AddHours(-1), DateTime.Now.AddHours(1));
            Assert.Contains(jobs.Cast<ArrayList>(), j => (string)j[0] == made.job.ToString());
            Assert.Empty(presenter.GetCompletedJobList(DateTime.Now.AddHours(1), DateTime.Now.AddHours(2)));
            var t = View(P("MaterialListID", made.job.ToString()), "JobShippingReport");
            Assert.Equal(new[] { "S1", "S2" }, t[0].Rows.Cast<DataRow>().Select(r => (string)r["PlotLabel"]));
        }

        [Fact]
        public void Inventory_reports_show_the_stock_of_the_locations()
        {
            var made = MakeBatch("None");
            var t = View(P("Locations", "'Drops','Raw'"), "InventorySummary");
            Assert.Contains(t[0].Rows.Cast<DataRow>(), r => Convert.ToInt32(r["ProductID"]) == made.run && Convert.ToInt32(r["InStock"]) == 3);
            Assert.Empty(View(P("Locations", "'Raw'"), "InventorySummaryByLocation")[0].Rows.Cast<DataRow>().Where(r => Convert.ToInt32(r["ProductID"]) == made.run));
        }

        [Fact]
        public void Job_reports_show_the_selected_jobs_material_list()
        {
            var made = MakeBatch("None");
            foreach (string report in new[] { "POSGainXref", "LinearFtgbyProduct", "DetailedMaterialList", "OperationList" })
                Assert.NotNull(View(P("MaterialListID", made.job.ToString()), report)[0]);
            Assert.Equal(2, View(P("MaterialListID", made.job.ToString()), "DetailedMaterialList")[0].Rows.Count);
        }

        [Fact]
        public void A_report_without_its_parameters_is_refused()
        {
            var e = Assert.Throws<ApplicationException>(() => View(new Hashtable(), "JobShippingReport"));
            Assert.Contains("MaterialListID", e.Message);
            Assert.Throws<ApplicationException>(() => View(new Hashtable(), "No Such Report"));
        }
    }

    /// <summary>Shows a report as 032's ReportGenerator builds it into the viewer, and writes the viewer's tables out: dsn, report name, then name=value parameters.</summary>
    public static class Probe
    {
        [STAThread]
        public static int Main(string[] args)
        {
            ReportGenerator generator = ReportGenerator.GetInstance();
            generator.ConnectionString = args[0];
            var parms = new Hashtable();
            foreach (string a in args.Skip(2)) parms[a.Substring(0, a.IndexOf('='))] = a.Substring(a.IndexOf('=') + 1);
            var viewer = new CrystalReportViewer { ReportSource = generator.GetReports(parms, args[1]) };
            var ds = new DataSet("Report");
            int i = 0;
            foreach (TreeNode node in viewer.Controls.OfType<TreeView>().Single().Nodes)
            {
                DataTable t = ((DataTable)node.Tag).Copy();
                t.TableName = "T" + i++;
                ds.Tables.Add(t);
            }
            ds.WriteXml(Console.Out, XmlWriteMode.WriteSchema);
            return 0;
        }
    }
}
