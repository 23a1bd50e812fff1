using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using MimeRia.Modules.Jobs;
using MimeRia.Modules.Jobs.Adapters;
using MimeRia.Modules.Jobs.Helper.JobImporting;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;

namespace Jobs.Tests
{
    /// <summary>Importing design drawings into a job of the running shell (the one that JobsTests starts), on the database stand-in.</summary>
    [Collection("db")]
    public class ImportTests
    {
        [Fact]
        public void AnArchiCadFileImportsItsKnownPiecesAndReportsTheUnknownProductID()
        {
            List<string> boxes = null;
            // The unknown J2's cut goes with J2, not to J1; J3's quantity "x" rejects J3 alone.
            Job job = Import("archicad.txt", b => boxes = b);
            Product piece = Assert.Single(job.ProductCollection);
            Assert.Equal(new object[] { "1011", "J1", 2, "RND" }, new object[] { piece.ProductID, piece.PlotLabel, piece.ProductQuantity, Assert.Single(piece.CutOperations).CutType });
            Assert.Contains(boxes, b => b.StartsWith("Validate Import"));
            string invalid = ImportADesignDrawing.GetInstance().getInvalidProductList().ToString();
            Assert.Contains("Unknown XpertID of '99999'", invalid);
            Assert.Contains("Bad quantity", invalid);
        }

        [Theory]
        [InlineData("optiframe.xml", "1074", "B1", 3, "12' 0\"")]
        [InlineData("shopmate.xml", "1715", "R1", 4, "16' 0\"")]
        [InlineData("plan.mlx", "1011", "M1", 2, "10' 0\"")]
        public void XmlShopMateAndMlxFilesImportIntoTheJobsMaterialList(string sample, string productID, string label, int quantity, string length)
        {
            Job job = Import(sample, null);
            Product piece = Assert.Single(job.ProductCollection);
            // The length text as stored for the material list and the reports.
            var dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, job.JobID);
            Assert.Equal(new object[] { productID, label, quantity, length }, new object[] { piece.ProductID, piece.PlotLabel, piece.ProductQuantity, dm.GetMaterialListDetail().LengthDescription });
            // The optimiser's work order reads each piece's design id as a number; a piece that the file gives none
            // (the XML sample) has its place in the list, as ShopMate members and MLX items have.
            var detail = Assert.Single(new MaterialImportConvertor().GetDataset(job.JobID).materialListDetail.Rows.Cast<MaterialListImport.materialListDetailRow>());
            Assert.Equal(1m, decimal.Parse(detail.archicadID));
        }

        [Fact]
        public void AnXmlFileWithTwoMaterialListsShowsTheRowsOfBothInThePreview()
        {
            Import("twolists.xml", null);
            int shown = 0;
            Run(() => shown = bribeLioUtility.GetiLevelWorkItem().WorkItems.Get<JobsWorkItem>("JobsWorkItem").SmartParts.Get<ImportJobView>("ImportJobView").ultraGrid1.Rows.Count, null);
            Assert.Equal(2, shown);
        }

        [Fact]
        public void ATransformToAFileWhoseStylesheetIsMissingFailsInsteadOfLeavingItsFileAsTheResult()
        {
            string samples = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Samples");
            string output = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            try
            {
                var data = new XMLDataSet(Path.Combine(samples, "optiframe.xml"));
                Assert.ThrowsAny<Exception>(() => data.transformXML(Path.Combine(samples, "missing.xslt"), output, null));
            }
            finally { File.Delete(output); }
        }

        /// <summary>
        /// Makes a project, site and job through the Jobs commands, then imports the sample into the job as JobImportMediator does
        /// once its file dialog has answered (MLX becomes PMD first), confirming the preview; returns the job as saved.
        /// </summary>
        internal static Job Import(string sample, Action<List<string>> shownBoxes)
        {
            Job saved = null;
            Run(() =>
            {
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory;
                bribeLioWorkItem work = bribeLioUtility.GetiLevelWorkItem();
                JobsWorkItem jobs = work.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                jobs.PSJTree.SelectedNode = jobs.PSJTree.Nodes[0];
                foreach (string command in new[] { "Project", "Site", "Job" })
                {
                    jobs.RootWorkItem.Commands[command].Execute();
                    Application.DoEvents();
                }
                PSJData node = jobs.SelectedPSJData;
                Assert.Equal(PSJNodeType.Job, node.NodeType);
                MimeRia.Infrastructure.CutServices.PresenterDelegates.GetInstance().Register();
                var importer = new ImportMultipleMaterialLists
                {
                    Node = jobs.PSJEntity, JobsWorkItem = jobs, JobService = work.Services.Get<IJobDataService>(), WorkflowService = work.Services.Get<IWorkflowService>(),
                    MessageBoxService = jobs.MessageBoxService, ConfigService = jobs.CutConfigService, Jobs = new JobCollection()
                };
                ImportJobView view = jobs.SmartParts.Get<ImportJobView>("ImportJobView");
                EventHandler ok = (s, e) => { if (view.Visible) view.BeginInvoke(new Action(() => view.GetType().GetMethod("btnOK_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { view, EventArgs.Empty }))); };
                view.VisibleChanged += ok;
                MLXPMDAdapter mlx = sample.EndsWith(".mlx") ? new MLXPMDAdapter() : null;
                string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Samples", sample);
                var locks = new JobPersistenceManager();
                OptifabLock held = locks.GetLock(jobs.PSJEntity);
                Assert.True(held.Success);
                try { importer.ImportAFileStrategy(mlx == null ? file : mlx.ConvertToPMD(file), false); }
                finally
                {
                    locks.ReleaseLock(jobs.PSJEntity, held);
                    view.VisibleChanged -= ok;
                    mlx?.Exporter.CleanUpFile();
                }
                Assert.Single(importer.Jobs);
                saved = work.Services.Get<IJobDataService>().GetJob(node);
            }, shownBoxes);
            return saved;
        }

        /// <summary>Runs body in the shell's main window through JobsTests' RunShell, and hands on what its timer noted of the dialogs it answered.</summary>
        static void Run(Action body, Action<List<string>> shownBoxes)
        {
            new JobsTests().RunShell(body);
            shownBoxes?.Invoke(JobsTests.boxes);
        }
    }
}
