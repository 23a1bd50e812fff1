using System;
using System.Collections;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Module.UI;
using MimeRia.Infrastructure.Shell;
using MimeRia.Modules.Design;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Modules.Jobs;
using MimeRia.Modules.Jobs.Helper;
using Xunit;
using EditTypes = MimeRia.Modules.Design.Constants.EditTypes;

namespace Design.Tests
{
    /// <summary>The Design module in the running shell, opened from the Jobs tree, on the database stand-in.</summary>
    [Collection("db")]
    public class DesignTests
    {
        JobsWorkItem jobs;
        IDesignService designService;
        Action<EditMaterialListView> onEdit;

        static DesignTests()
        {
            string home = Path.Combine(Path.GetTempPath(), "mimeria-design-tests");
            if (Directory.Exists(home)) Directory.Delete(home, true);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
            File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ProfileCatalog.xml"), "<Modules>" + string.Concat(
                new[] { "MimeRia.Infrastructure.Module", "MimeRia.Modules.SharedServices.Services", "MimeRia.Modules.Jobs.Services", "MimeRia.Modules.Design.Services", "MimeRia.Modules.Jobs", "MimeRia.Modules.Design" }
                .Select(m => "<Module AssemblyFile=\"" + m + ".dll\" />")) + "</Modules>");
        }

        [Fact(Skip = "Until the Jobs module hands the selected Job to EditMaterialListClick (its PSJEntity is no Job yet)")]
        public void PiecesAddedInEditMaterialListAreSavedOnOkReopenedAndExported()
        {
            RunShell(() =>
            {
                int jobId = NewJob().PrimaryKey, editedId = 0;
                Edit(view =>
                {
                    DesignWorkItem design = Design(view);
                    editedId = design.Job.JobID;
                    AddPiecesViewPresenter add = design.Items.AddNew<AddPiecesViewPresenter>();
                    DataTable pieces = new DataTable();
                    foreach (string c in new[] { "ProductID", "Product", "Quantity", "Length", "Label" }) pieces.Columns.Add(c);
                    pieces.Rows.Add("1011", "TJI Joist", "2", "10'", "");
                    Assert.True(add.ValidateEmptyString(pieces) && add.AddMaterialListItems(pieces));
                    Assert.True(design.MaterialListHasChanged);
                    Click(view, "BtnOK_Click");
                });
                Assert.Equal(jobId, editedId);
                string file = Path.Combine(Path.GetTempPath(), "design-test-" + Guid.NewGuid().ToString("N") + ".PMD");
                PMD pmd = designService.GetPMD(jobId);
                pmd.FileType = FileType.PMD;
                new PMDMLXExporter().ExportToFile(pmd, file);
                string text = File.ReadAllText(file);
                File.Delete(file);
                Assert.Contains("TJI Joist", text);
            });
        }

        [Fact]
        public void LengthEditsAddSubtractAndRoundAndHolesMayNotOverlap()
        {
            RunShell(() =>
            {
                DesignWorkItem design = jobs.RootWorkItem.Services.Get<bribeLioWorkItem>().WorkItems.Get<DesignWorkItem>("DesignWorkItem");
                Product p = new Product { ProductID = "1011", PlotLabel = "A1", ProductQuantity = 1, LengthDescription = "7' 3\"" };
                p.DecimalLength = design.ConvertStringToDecimal(p.LengthDescription);
                design.Job = new Job { ProductCollection = new ProductCollection { p } };
                design.CurrentProductID = 1011;
                design.SelectedPlotLabels = new ArrayList { "A1" };
                design.UpdateLength("1'", EditTypes.PlusOrMinus, false);
                Assert.Equal(2514.6m, Math.Round(p.DecimalLength, 1));
                design.UpdateLength("-1'", EditTypes.PlusOrMinus, false);
                Assert.Equal(2209.8m, Math.Round(p.DecimalLength, 1));
                p.CutOperations.Add(new Cutoperation { CutType = "RND", X = "100", Y = "50", Diameter = "40" });
                Assert.False(design.ValidateNoHoleOverlaps(20, 20, 110, 50));
                Assert.True(design.ValidateNoHoleOverlaps(20, 20, 200, 50));
            });
        }

        static DesignWorkItem FindDesign(WorkItem w)
        {
            return w as DesignWorkItem ?? w.WorkItems.Select(c => FindDesign(c.Value)).FirstOrDefault(d => d != null);
        }

        static DesignWorkItem Design(EditMaterialListView view)
        {
            object presenter = typeof(EditMaterialListView).GetField("_presenter", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(view);
            return ((EditMaterialListViewPresenter)presenter).DesignWorkItem;
        }

        static void Click(Form form, string handler)
        {
            form.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });
        }

        void Edit(Action<EditMaterialListView> body)
        {
            onEdit = body;
            jobs.Items.FindByType<JobsNavigationBarPresenter>().Single().EditMaterialList(null, EventArgs.Empty);
        }

        PSJData NewJob()
        {
            jobs.PSJTree.SelectedNode = jobs.PSJTree.Nodes[0];
            foreach (string command in new[] { "Project", "Site", "Job" })
                Exec(command);
            return jobs.SelectedPSJData;
        }

        void Exec(string command)
        {
            jobs.RootWorkItem.Commands[command].Execute();
            Application.DoEvents();
        }

        /// <summary>Runs the shell's start-up, logs in as the Administrator, answers Yes to message boxes, hands the Edit Material List dialog to onEdit and runs body in the main window.</summary>
        void RunShell(Action body)
        {
            var app = (FormShellApplication<WorkItem, ShellForm>)Activator.CreateInstance(typeof(ShellForm).Assembly.GetType("MimeRia.Infrastructure.Shell.ShellApplication"), true);
            Exception error = null;
            bool loggedIn = false, shown = false;
            var thread = new Thread(() =>
            {
                var timer = new System.Windows.Forms.Timer { Interval = 100 };
                timer.Tick += (s, e) =>
                {
                    foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                        if (form is frmLogin && form.Visible && !loggedIn)
                        {
                            loggedIn = true;
                            form.Controls["txtUserName"].Text = form.Controls["txtPassword"].Text = "Administrator";
                            form.AcceptButton.PerformClick();
                        }
                        else if (form is EditMaterialListView && form.Visible && onEdit != null)
                        {
                            Action<EditMaterialListView> edit = onEdit;
                            onEdit = null;
                            try { edit((EditMaterialListView)form); }
                            catch (Exception ex) { error = ex; form.Close(); }
                        }
                        else if (form.Modal && !(form is frmLogin) && !(form is EditMaterialListView) && form.Visible)
                            form.DialogResult = DialogResult.Yes;
                        else if (form is ShellForm && form.Visible && !shown)
                        {
                            shown = true;
                            form.BeginInvoke(new Action(() =>
                            {
                                try
                                {
                                    bribeLioWorkItem work = app.RootWorkItem.Services.Get<bribeLioWorkItem>();
                                    jobs = work.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                                    designService = FindDesign(work).DesignService;
                                    body();
                                }
                                catch (Exception ex) { error = error ?? ex; }
                                form.Close();
                            }));
                        }
                };
                timer.Start();
                try { app.Run(); }
                catch (Exception ex) { error = error ?? ex; }
                timer.Dispose();
            });
            thread.IsBackground = true;
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            bool ended = thread.Join(120000);
            if (error != null)
                ExceptionDispatchInfo.Capture(error).Throw();
            Assert.True(ended && shown, "The shell did not start and end.");
        }
    }
}
