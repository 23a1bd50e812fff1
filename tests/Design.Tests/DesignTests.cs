/*
 * Drives the Design module inside the running shell by invoking the private click handlers of
 * forms and reading their grids. RunShell starts one shell for all tests on an STA thread, logs in
 * from a timer, and runs each test body on that thread. Before each body it looks up the Design
 * work item, the Jobs work item and the design service. A body can't drive a modal dialog that it
 * opened, so it registers an action in on under the form's type name before clicking, and the
 * shell's timer hands the shown form to that action and removes the entry. Message boxes are
 * answered from answer and their titles collected in boxes. Exceptions caught on the shell thread
 * are rethrown on the test thread.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTabControl;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Module.UI;
using MimeRia.Infrastructure.Shell;
using MimeRia.Modules.Design;
using MimeRia.Modules.Design.Views.DesignUserControls;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Modules.Jobs;
using MimeRia.Modules.Jobs.Adapters;
using MimeRia.Modules.Jobs.Helper;
using Xunit;
using EditTypes = MimeRia.Modules.Design.Constants.EditTypes;
using Product = MimeRia.Infrastructure.Interface.BusinessEntities.Product;

namespace Design.Tests
{
    /// <summary>The Design module in the running shell, its Edit Material List opened from the Jobs tree, on the database stand-in.</summary>
    [Collection("db")]
    public class DesignTests
    {
        /// <summary>
        /// Set by RunShell before each body runs, from the shell's work item tree.
        /// </summary>
        JobsWorkItem jobs;
        DesignWorkItem design;
        IDesignService designService;
        /// <summary>What to do with a form of that type when it shows (once); message boxes are answered with answer and their titles kept.</summary>
        readonly Dictionary<string, Action<Form>> on = new Dictionary<string, Action<Form>>();
        /// <summary>
        /// Titles of message boxes that the timer answered, in the order shown; tests check the
        /// last one or whether a title appears at all.
        /// </summary>
        readonly List<string> boxes = new List<string>();
        /// <summary>
        /// The result the timer gives each message box; tests set Cancel to refuse a discard prompt
        /// and must set OK back before closing for good.
        /// </summary>
        DialogResult answer = DialogResult.OK;

        /// <summary>
        /// Runs once before any test: it empties a per-run data folder under the temp path and
        /// points XDG_DATA_HOME at it, so the shell starts without data left from an earlier run.
        /// </summary>
        static DesignTests()
        {
            string home = Path.Combine(Path.GetTempPath(), "mimeria-design-tests");
            if (Directory.Exists(home)) Directory.Delete(home, true);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
            // Writes a ProfileCatalog.xml beside the test assemblies that lists the six module
            // assemblies, in order, for the shell to load.
            File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ProfileCatalog.xml"), "<Modules>" + string.Concat(
                new[] { "MimeRia.Infrastructure.Module", "MimeRia.Modules.SharedServices.Services", "MimeRia.Modules.Jobs.Services", "MimeRia.Modules.Design.Services", "MimeRia.Modules.Jobs", "MimeRia.Modules.Design" }
                .Select(m => "<Module AssemblyFile=\"" + m + ".dll\" />")) + "</Modules>");
        }

        [Fact]
        public void EditMaterialListAsksBeforeDroppingChangesSavesOnOkShowsThemReopenedAndExportsThem()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    // A new job shows a trim length of three inches in its feet-inches box.
                    Assert.Equal("0' 3\"", Find<LenInFeetInchesSixteenth>(v, "JobTrimLength").Length());
                    AddPieces(v, "10'", "(auto)", "2");
                    // With Cancel as the answer, closing must raise the Cancel Changes prompt and
                    // leave the view open, because the added pieces are not saved yet.
                    answer = DialogResult.Cancel;
                    v.Close();
                    Assert.True(v.Visible && boxes.Contains("Cancel Changes"));
                    answer = DialogResult.OK;
                    // OK saves the pieces; the second Edit reopens the job to show that they were
                    // stored.
                    Click(v, "BtnOK_Click");
                });
                Edit(v =>
                {
                    // Unlabelled rows come back as length|quantity, so this is one line of two
                    // pieces at ten feet.
                    Assert.Equal(new[] { "10' 0\"|2" }, Rows(v));
                    // The label typed as (auto) is exported as varies followed by some digits; the
                    // pattern pins every field in order but not those digits.
                    Assert.Matches(@"^UserAdd\|varies\|\d+\|1\|10' 0""\|P#\|B#\|CO#\|2\|NC\|1011\|TJI Joist\|True\|False\|", Export(v, ".pmd"));
                    Assert.Contains("11011,TJI Joist,10,2,10' 0\"", Export(v, ".MLX"));
                    v.Close();
                });
            });
        }

        [Fact]
        public void PiecesAreRelabelledRecountedResizedSplitAndDeletedAndTheEditsSaved()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "7' 3\"", "A", "5");
                    AddPieces(v, "4'", "D", "1");
                    Select(v, "A");
                    // Each Dialog call registers what to do in a dialog and clicks the toolbar
                    // button that opens it; here the label A becomes B.
                    Dialog(v, "tBtnEditPlotLabel_Click", "EditPlotLabel", f => { Find<Control>(f, "txtNewPlotLabel").Text = "B"; Click(f, "BtnOK_Click"); });
                    // The second quantity mode with -2 takes two away, and the next dialog sets
                    // the quantity back to 5 directly.
                    Dialog(v, "tBtnEditQuantity_Click", "EditQuantity", f => { Find<UltraOptionSet>(f, "rdoQuantity").CheckedIndex = 1; Find<Control>(f, "txtManipulateQty").Text = "-2"; Click(f, "BtnOK_Click"); });
                    Dialog(v, "tBtnEditQuantity_Click", "EditQuantity", f => { Find<Control>(f, "txtNewQuantity").Text = "5"; Click(f, "BtnOK_Click"); });
                    // Modify mode with -3 inches takes 7' 3" down to 7' 0", as the row check after
                    // it shows.
                    Dialog(v, "tBtnEditLength_Click", "EditLength", f => { Find<UltraOptionSet>(f, "rdoLength").CheckedIndex = 1; Length(f, "ctrlModifyLength", "", "-3"); Click(f, "BtnOK_Click"); });
                    Assert.Equal(new[] { "B|5|7' 0\"", "D|1|4' 0\"" }, Rows(v, true));
                    Dialog(v, "tBtnEditLength_Click", "EditLength", f =>
                    {
                        // The third mode rounds to 8'; with marks and label included, the label
                        // becomes "B+ " with a trailing space, which Select must match exactly.
                        Find<UltraOptionSet>(f, "rdoLength").CheckedIndex = 2;
                        Find<UltraCheckEditor>(f, "chkIncludeMarkAndLabel").Checked = true;
                        Click(f, "BtnOK_Click");
                    });
                    Select(v, "B+ ");
                    // The added mark and label sit at the old 7-foot end and just past it, not at
                    // the new length.
                    Assert.Equal(new[] { "Single Mark|7' 0\"", "Accessory Label|7' 0 13/16\"" }, Operations(v));
                    // One split of the 5 pieces, then OK, gives the lines "B+ _1" with 3 and "B+ "
                    // with 2, as the reopened view checks.
                    Dialog(v, "tBtnSplitItem_Click", "SplitItemView", f => { Click(f, "btnSplitSelectedLineItem_Click"); Click(f, "BtnOK_Click"); });
                    Select(v, "D");
                    // D is deleted before OK, so only the two split lines of B are stored.
                    Click(v, "tBtnDelete_Click");
                    Click(v, "BtnOK_Click");
                });
                Edit(v => { Assert.Equal(new[] { "B+ _1|3|8' 0\"", "B+ |2|8' 0\"" }, Rows(v, true)); v.Close(); });
            });
        }

        [Fact]
        public void OperationsAreAddedCheckedForPlaceAndOverlapDeletedAndSaved()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "10'", "P", "1");
                    Select(v, "P");
                    // With this box ticked, adding the job trim also adds a single mark and a
                    // label and relabels the piece P+JT. The 10' piece plus the job's 3-inch trim
                    // gives the 10' 3" checked after the save.
                    Find<UltraCheckEditor>(v, "ChbxIncludePetMarkX").Checked = true;
                    Click(v, "BtnAddJobTrim_Click");
                    Select(v, "P+JT");
                    Length(v, "LabelsLocationLength", "2"); Find<Control>(v, "tbLabelsLabel").Text = "L1"; Click(v, "BtnAddLabel_Click");
                    // Intersection marks at 4' with a delta of 2 inches show in the grid as one
                    // Double Mark at 4' 0".
                    Length(v, "IntersectionLength", "4"); Length(v, "DeltaLength", "", "2"); Click(v, "btnAddIntersectionMarks_Click");
                    Length(v, "cntrlHoleHeight", "", "2"); Length(v, "cntrlHoleDistance", "5"); Click(v, "BtnAddHole_Click");
                    // A second hole at 5' 1", one inch along from the first, must be refused with
                    // an Invalid Entry box and not added.
                    Length(v, "cntrlHoleHeight", "", "2"); Length(v, "cntrlHoleDistance", "5", "1"); Click(v, "BtnAddHole_Click");
                    Assert.Equal("Invalid Entry", boxes.Last());
                    UltraTabControl tabs = Find<UltraTabControl>(v, "TabOperations");
                    tabs.SelectedTab = tabs.Tabs["AngleCuts"];
                    // CheckedIndex picks an option by position, so the cuts added are whatever
                    // options sit at index 1 here and at index 2 below.
                    Find<UltraOptionSet>(v, "rdFrontAngleCuts").CheckedIndex = 1;
                    Click(v, "BtnAddAngleCuts_Click");
                    tabs.SelectedTab = tabs.Tabs["BevelCuts"];
                    Find<UltraOptionSet>(v, "rdBackBevelCuts").CheckedIndex = 2;
                    Click(v, "BtnAddBevelCuts_Click");
                    Assert.Equal(new[] { "Round Hole|5' 0\"", "Front Cuts|", "Back Cuts|", "Accessory Label|10' 0 13/16\"", "Single Mark|10' 0\"", "Accessory Label|2' 0\"", "Double Mark|4' 0\"" }, Operations(v));
                    Find<UltraGrid>(v, "grdOperations").Rows.First(r => r.Cells["Operation"].Text == "Double Mark").Selected = true;
                    // The double mark is removed before saving, so the stored marks are the two
                    // labels and the single mark.
                    Click(v, "BtnDeleteOperation_Click");
                    Click(v, "BtnOK_Click");
                });
                // Read back through the design service after the view has closed, so these checks
                // see what was saved, not the view's rows.
                PMDItem item = designService.GetPMD(jobs.SelectedPSJData.PrimaryKey).Items[0];
                Assert.Equal("P+JT| 10' 3\"", item.PlotLabel + "|" + item.Length);
                // Sorting makes the check independent of stored order; the round hole has an empty
                // angle and bevel, which leaves two spaces after RND.
                Assert.Equal(new[] { "LE 90.0 135.0", "RE 45.0 90.0", "RND  " }, item.CutOperations.Select(c => c.CutType + " " + c.Angle + " " + c.Bevel).OrderBy(t => t));
                Assert.Equal(new[] { "AL", "AL", "SM" }, item.MarkOperations.Select(m => m.MarkType).OrderBy(t => t));
            });
        }

        [Fact]
        public void TheConsiderListIsChosenUnderTheLockAndOffersTheProductsThatAPieceMayChangeTo()
        {
            RunShell(() =>
            {
                NewJob();
                string session;
                // The current session is kept so that the test can switch back to it after another
                // session has taken the lock.
                Util.GetUserId(out session);
                // A different user ID and session take the OPTITABLE lock, so the lock is held by
                // someone other than the test's session.
                Util.SetUserId("1", "99002");
                var other = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
                OptifabLock held = other.GetLock(LockResource.OPTITABLE, 0);
                Util.SetUserId("1", session);
                Edit(v =>
                {
                    AddPieces(v, "8'", "A", "1");
                    Select(v, "A");
                    Dialog(v, "tBtnEditProduct_Click", "EditProduct", f =>
                    {
                        // While the lock is held elsewhere, the Available Products view must not
                        // appear: the close action must stay unused and exactly one message box
                        // must show instead.
                        on["AvailableProductsView"] = p => p.Close();
                        boxes.Clear();
                        Click(f, "btnAvailableProducts_Click");
                        Assert.True(on.Remove("AvailableProductsView") && boxes.Count == 1, "The consider list was shown under another's lock");
                        // Once the lock is released, the view opens; the action ticks only the row
                        // of one product name and OKs it, which saves the consider list.
                        other.ReleaseLock(held);
                        on["AvailableProductsView"] = p =>
                        {
                            foreach (DataRow r in ((DataTable)Find<UltraGrid>(p, "").DataSource).Rows) r["IsSelected"] = r["ProductName"].ToString() == "Microllam LVL";
                            Click(p, "btnOK_Click");
                        };
                        Click(f, "btnAvailableProducts_Click");
                        // The consider list now holds one product, so the first row of the chooser
                        // is that product; activating it and clicking OK puts it on the piece.
                        on["AvailableProductsView"] = p => { Find<UltraGrid>(p, "").ActiveRow = Find<UltraGrid>(p, "").Rows[0]; Click(p, "btnOK_Click"); };
                        // Called by reflection with null event arguments because this handler does
                        // not go through Click's EventArgs signature.
                        f.GetType().GetMethod("txtProduct_EditorButtonClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, new object[] { f, null });
                        Click(f, "btnOK_Click");
                    });
                    Assert.Equal("Microllam LVL", Find<UltraComboEditor>(v, "CboProducts").Text);
                    Click(v, "BtnOK_Click");
                });
                // The saved consider list holds just the ticked product, and the stored piece now
                // carries that product's XpertID.
                Assert.Equal(new[] { "Microllam LVL" }, designService.GetProducts().Tables[0].Rows.Cast<DataRow>().Select(r => r["ProductName"]));
                Assert.Equal("1074", designService.GetPMD(jobs.SelectedPSJData.PrimaryKey).Items[0].XpertID);
            });
        }

        [Fact]
        public void LengthsAddSubtractAndRoundToEvenOrWholeFeetAndSplitsShareTheQuantity()
        {
            RunShell(() =>
            {
                Product p = new Product { ProductID = "1011", PlotLabel = "A1", ProductQuantity = 7, LengthDescription = "7' 3\"" };
                // The piece is built directly on the Design work item, with no view, and only A1
                // is selected for the length edits below.
                p.DecimalLength = design.ConvertStringToDecimal(p.LengthDescription);
                design.Job = new Job { ProductCollection = new ProductCollection { p } };
                design.CurrentProductID = 1011;
                design.SelectedPlotLabels = new ArrayList { "A1" };
                // 7' 3" plus 1' 2 1/2" gives 8' 5 1/2", which is shown in sixteenths as 8' 5
                // 8/16".
                design.UpdateLength("1' 2 1/2\"", EditTypes.PlusOrMinus, false);
                Assert.Equal(" 8' 5 8/16\"", p.LengthDescription);
                // Taking 2 1/2" off leaves 8' 3", which is 99 inches or 2514.6 mm in
                // DecimalLength.
                Assert.True(design.UpdateLength("-0' 2 1/2\"", EditTypes.PlusOrMinus, false));
                Assert.Equal(2514.6m, Math.Round(p.DecimalLength, 1));
                // Rounding up to a whole foot turns 8' 3" into 9'. Rounding to an even foot then
                // turns 9' into 10', which is 3048 mm. A second even-foot rounding returns false
                // because 10' is already even.
                Assert.True(design.UpdateLength("", EditTypes.RoundUpToWholeFootAndMark, false));
                Assert.Equal(" 9'", p.LengthDescription);
                Assert.True(design.UpdateLength("", EditTypes.RoundToEvenFoot, false));
                Assert.Equal(" 10'", p.LengthDescription);
                Assert.Equal(3048m, Math.Round(p.DecimalLength, 1));
                Assert.False(design.UpdateLength("", EditTypes.RoundToEvenFoot, false));
                // The split presenter runs with no view on the Design work item that was set up
                // above.
                var split = new SplitItemViewPresenter { WorkItem = design };
                split.GetMLIDetails();
                // The split quantities add up to the original 7 pieces, 2 + 2 + 3, with A1_1 and
                // A1_2 added beside A1.
                split.SplitSelectedMLI("A1", 3, false);
                Assert.Equal(new[] { "A1:2", "A1_1:2", "A1_2:3" }, split.Splits().Values.Cast<SplitMLIData>().Select(s => s.plotLabel + ":" + s.quantity).OrderBy(s => s));
                Assert.False(split.VerifySplitQuantities(2, 3));
            });
        }

        [Fact]
        public void RoundingALengthThatIsAlreadyEvenStillAsksBeforeDroppingTheEdits()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "9'", "A", "1");
                    Select(v, "A");
                    // Rounding twice: 9' goes to 10', and the second pass finds 10' already even
                    // and changes nothing, yet the earlier edit must still count as unsaved.
                    for (int i = 0; i < 2; i++)
                        Dialog(v, "tBtnEditLength_Click", "EditLength", f => { Find<UltraOptionSet>(f, "rdoLength").CheckedIndex = 2; Click(f, "BtnOK_Click"); });
                    Assert.Equal(new[] { "10'|1" }, Rows(v));
                    answer = DialogResult.Cancel;
                    v.Close();
                    Assert.True(v.Visible && boxes.Contains("Cancel Changes"));
                    answer = DialogResult.OK;
                    v.Close();
                });
            });
        }

        [Fact]
        public void KeepingTheSplitDialogOpenAtTheDiscardPromptKeepsItsSplits()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "10'", "A", "4");
                    Select(v, "A");
                    Dialog(v, "tBtnSplitItem_Click", "SplitItemView", f =>
                    {
                        // After one split, closing with Cancel must keep the dialog open with its
                        // split in place; a second split and OK then leave lines of 1, 1 and 2
                        // from the 4 pieces.
                        Click(f, "btnSplitSelectedLineItem_Click");
                        answer = DialogResult.Cancel;
                        f.Close();
                        Assert.True(f.Visible && boxes.Contains("Cancel Changes"));
                        answer = DialogResult.OK;
                        Click(f, "btnSplitSelectedLineItem_Click");
                        Click(f, "BtnOK_Click");
                    });
                    Assert.Equal(new[] { "10' 0\"|1", "10' 0\"|1", "10' 0\"|2" }, Rows(v));
                    v.Close();
                });
            });
        }

        [Fact]
        public void ChoosingAnEditModeEnablesItsBoxesOnly()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "9'", "A", "1");
                    Select(v, "A");
                    Dialog(v, "tBtnEditLength_Click", "EditLength", f =>
                    {
                        Find<UltraOptionSet>(f, "rdoLength").CheckedIndex = 2;
                        // The rounding mode enables only the rounding type and the include box;
                        // the modify mode, below, enables only the modify-length box.
                        Assert.Equal(new[] { false, false, true, true }, new[] { "ctrlNewLength", "ctrlModifyLength", "cboRoundingType", "chkIncludeMarkAndLabel" }.Select(c => Find<Control>(f, c).Enabled));
                        Find<UltraOptionSet>(f, "rdoLength").CheckedIndex = 1;
                        Assert.Equal(new[] { false, true, false, false }, new[] { "ctrlNewLength", "ctrlModifyLength", "cboRoundingType", "chkIncludeMarkAndLabel" }.Select(c => Find<Control>(f, c).Enabled));
                        f.Close();
                    });
                    Dialog(v, "tBtnEditQuantity_Click", "EditQuantity", f =>
                    {
                        Find<UltraOptionSet>(f, "rdoQuantity").CheckedIndex = 1;
                        Assert.Equal(new[] { false, true }, new[] { "txtNewQuantity", "txtManipulateQty" }.Select(c => Find<Control>(f, c).Enabled));
                        f.Close();
                    });
                    v.Close();
                });
            });
        }

        [Fact]
        public void DecimalInchesBecomeTheNearestSixteenth()
        {
            RunShell(() =>
            {
                var len = new LenInFeetInchesSixteenth();
                // 13.4375 inches is exactly 13 7/16; 13.05 is 13 inches and 0.8 of a sixteenth,
                // which rounds to 1/16.
                Assert.Equal(new[] { "0' 13 7/16\"", "0' 13 1/16\"" }, new[] { "13.4375\"", "13.05\"" }.Select(s =>
                {
                    len.SetLength(s, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Description.ToString());
                    return len.Length();
                }));
            });
        }

        [Fact]
        public void AngleCutsGoOnEverySelectedPieceThatLacksThem()
        {
            RunShell(() =>
            {
                NewJob();
                Edit(v =>
                {
                    AddPieces(v, "10'", "A", "1");
                    AddPieces(v, "10'", "B", "1");
                    UltraTabControl tabs = Find<UltraTabControl>(v, "TabOperations");
                    tabs.SelectedTab = tabs.Tabs["AngleCuts"];
                    Find<UltraOptionSet>(v, "rdFrontAngleCuts").CheckedIndex = 1;
                    Select(v, "A");
                    // A gets front cuts first; with both pieces selected the second click must
                    // still leave B with a single Front Cuts row.
                    Click(v, "BtnAddAngleCuts_Click");
                    Select(v, "A", "B");
                    Click(v, "BtnAddAngleCuts_Click");
                    Select(v, "B");
                    Assert.Equal(new[] { "Front Cuts|" }, Operations(v));
                    v.Close();
                });
            });
        }

        [Fact]
        public void PmdAndMlxFilesHoldTheListAndAnMlxIsReadBack()
        {
            RunShell(() =>
            {
                var item = new PMDItem { CADID = 7, PlotLabel = "A", Quantity = 2, XpertID = "1011", ProductName = "TJI Joist", Length = "10' 0\"", DecimalLength = "3048.0" };
                item.CutOperations.Add(new Cutoperation { CutType = "RND", X = "100", Y = "50", Diameter = "40" });
                item.MarkOperations.Add(new Markoperation { MarkType = "SM", X1 = "200" });
                var pmd = new PMD { JobName = "J" };
                pmd.Items.Add(item);
                string file = Path.GetTempFileName();
                // The PMD format writes one pipe-separated line for the item and one for each
                // operation, numbered 1, 2 and 3 after the CAD ID 7.
                pmd.FileType = FileType.PMD;
                new PMDMLXExporter().ExportToFile(pmd, file);
                string[] lines = File.ReadAllLines(file);
                Assert.StartsWith("MLX|floor|7|1|A|P#|B#|CO#|2||1011|TJI Joist|True|False|mm|10' 0\"|3048.0|", lines[0]);
                Assert.Equal(new[] { "MLX|floor|7|2|RND|100|50|40|", "MLX|floor|7|3|SM|200||" }, lines.Skip(1));
                // The same file is rewritten as MLX; the check keeps only the job name header, the
                // comma-separated item lines and the EOF line.
                pmd.FileType = FileType.MLX;
                new PMDMLXExporter().ExportToFile(pmd, file);
                lines = File.ReadAllLines(file);
                Assert.Equal(new[] { "Job Name: J", "11011,TJI Joist,10,2,A", "EOF" }, lines.Where(l => l.StartsWith("Job") || l.Contains(",") || l == "EOF"));
                // Reading the MLX back gives the decimal length as 3048, without the .0 that was
                // written.
                PMD back = new MLXPMDAdapter().GetToPMDObject(file);
                File.Delete(file);
                Assert.Equal("J|1011|10' 0\"|3048|2|A", string.Join("|", back.JobName, back.Items[0].XpertID, back.Items[0].Length, back.Items[0].DecimalLength, back.Items[0].Quantity, back.Items[0].PlotLabel));
            });
        }

        /// <summary>
        /// Searches the work item tree depth first for the Design work item, returning null if
        /// there is none.
        /// </summary>
        static DesignWorkItem FindDesign(WorkItem w)
        {
            return w as DesignWorkItem ?? w.WorkItems.Select(c => FindDesign(c.Value)).FirstOrDefault(d => d != null);
        }

        /// <summary>
        /// Reads the view's private _presenter field by reflection; a view without that field
        /// throws here.
        /// </summary>
        static object Presenter(Form view)
        {
            return view.GetType().GetField("_presenter", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(view);
        }

        /// <summary>
        /// An empty name returns the first descendant of type T in depth-first order; otherwise it
        /// returns the first control of that name anywhere below, cast to T, and a missing name
        /// throws.
        /// </summary>
        static T Find<T>(Control form, string name) where T : Control
        {
            return name.Length == 0 ? Descendants(form).OfType<T>().First() : (T)form.Controls.Find(name, true)[0];
        }

        /// <summary>
        /// Yields each child followed by its own descendants, so a parent always comes before its
        /// children.
        /// </summary>
        static IEnumerable<Control> Descendants(Control c)
        {
            return c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Descendants(x)));
        }

        /// <summary>
        /// Invokes a private instance handler directly, with form as sender and empty event
        /// arguments, whether or not its button is enabled.
        /// </summary>
        static void Click(Form form, string handler)
        {
            form.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { form, EventArgs.Empty });
        }

        /// <summary>Types feet and inches into a feet-inches-sixteenths box.</summary>
        static void Length(Control form, string box, string feet, string inches = "")
        {
            Control len = Find<Control>(form, box);
            len.Controls["txtFeet"].Text = feet;
            len.Controls["txtInches"].Text = inches;
            // The decimal-inches box is emptied each time, so only the feet and inches typed here
            // carry the length.
            len.Controls["txtDecimalInches"].Text = "";
        }

        /// <summary>
        /// The modal dialog's message loop keeps the shell timer ticking while Click waits, so by
        /// the assert the timer must have taken the action out of on.
        /// </summary>
        void Dialog(Form view, string button, string dialog, Action<Form> body)
        {
            on[dialog] = body;
            Click(view, button);
            Assert.False(on.ContainsKey(dialog), dialog + " was not shown");
        }

        /// <summary>Adds the pieces in the Add Pieces dialog, as typed into its grid, and OKs it.</summary>
        void AddPieces(Form view, string length, string label, string quantity)
        {
            Dialog(view, "tBtnAddML_Click", "AddPiecesView", f =>
            {
                DataTable pieces = (DataTable)Find<UltraGrid>(f, "GrdAddPieces").DataSource;
                // Values go in by column position: label, product name, product ID, quantity,
                // length; DataBind refreshes the grid before OK.
                pieces.Rows.Add(label, "TJI Joist", "1011", quantity, length);
                Find<UltraGrid>(f, "GrdAddPieces").DataBind();
                Click(f, "BtnOK_Click");
            });
        }

        /// <summary>
        /// Only rows whose PlotLabel equals one of the labels end up selected; all other rows are
        /// deselected.
        /// </summary>
        static void Select(Form view, params string[] labels)
        {
            UltraGrid grid = Find<UltraGrid>(view, "grdProducts");
            grid.Selected.Rows.Clear();
            foreach (UltraGridRow row in grid.Rows)
                row.Selected = labels.Contains(row.Cells["PlotLabel"].Value.ToString());
        }

        /// <summary>
        /// Each row becomes label|quantity|length, or without labels length|quantity, so "2|10' 0""
        /// becomes "10' 0"|2". The result is sorted so the checks don't depend on grid order.
        /// </summary>
        static string[] Rows(Form view, bool label = false)
        {
            return Find<UltraGrid>(view, "grdProducts").Rows.Select(r => (label ? r.Cells["PlotLabel"].Text + "|" : "") + r.Cells["ProductQuantity"].Text + "|" + r.Cells["LengthDescription"].Text.Trim())
                .Select(s => label ? s : s.Split('|')[1] + "|" + s.Split('|')[0]).OrderBy(s => s).ToArray();
        }

        static string[] Operations(Form view)
        {
            // Operation name and location for each row, in grid order and not sorted.
            return Find<UltraGrid>(view, "grdOperations").Rows.Select(r => r.Cells["Operation"].Text + "|" + r.Cells["Location"].Text).ToArray();
        }

        static string Export(Form view, string extension)
        {
            // A new file name for each call, so an export never meets an earlier file.
            string file = Path.Combine(Path.GetTempPath(), "design-test-" + Guid.NewGuid().ToString("N") + extension);
            Presenter(view).GetType().GetMethod("ExportJobToFile", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Presenter(view), new object[] { file });
            string text = File.ReadAllText(file);
            File.Delete(file);
            return text;
        }

        /// <summary>Opens Edit Material List on the selected job from the Jobs tree and hands it to body.</summary>
        void Edit(Action<Form> body)
        {
            // The Jobs navigation bar's presenter opens the view, and the timer hands it to body
            // while it is shown.
            on["EditMaterialListView"] = body;
            jobs.Items.FindByType<JobsNavigationBarPresenter>().Single().EditMaterialList(null, EventArgs.Empty);
            Assert.False(on.ContainsKey("EditMaterialListView"), "Edit Material List was not shown");
        }

        void NewJob()
        {
            // With the first tree node selected, the Project, Site and Job commands run in turn,
            // and DoEvents after each lets pending messages run before the next one.
            jobs.PSJTree.SelectedNode = jobs.PSJTree.Nodes[0];
            foreach (string command in new[] { "Project", "Site", "Job" })
            {
                jobs.RootWorkItem.Commands[command].Execute();
                Application.DoEvents();
            }
        }

        /// <summary>
        /// Shared by all tests: the one shell form, its work item, the shell thread's principal
        /// after login, and the test whose on, answer and boxes the timer serves.
        /// </summary>
        static ShellForm shell;
        static bribeLioWorkItem work;
        static System.Security.Principal.IPrincipal principal;
        static DesignTests current;
        /// <summary>
        /// The first exception from this test's body or actions on the shell thread; RunShell
        /// rethrows it.
        /// </summary>
        Exception error;

        /// <summary>
        /// Runs body in the main window of one shell for all the tests (its start-up, logged in as the Administrator); its timer
        /// hands the current test's forms to its on actions and answers message boxes with its answer, keeping their titles.
        /// </summary>
        void RunShell(Action body)
        {
            // The lock on the type runs the tests one at a time, because there is only one shell
            // and one current test for the timer to serve.
            lock (typeof(DesignTests))
            {
                current = this;
                if (shell == null)
                {
                    var ready = new ManualResetEvent(false);
                    // ShellApplication is created by reflection with its non-public constructor
                    // allowed, and is then run as a CompositeUI form shell.
                    var app = (FormShellApplication<WorkItem, ShellForm>)Activator.CreateInstance(typeof(ShellForm).Assembly.GetType("MimeRia.Infrastructure.Shell.ShellApplication"), true);
                    bool loggedIn = false;
                    var thread = new Thread(() =>
                    {
                        // A Windows Forms timer ticks on the shell thread every 100 ms, also
                        // inside the loops of modal dialogs and message boxes, which is what lets
                        // it drive them.
                        var timer = new System.Windows.Forms.Timer { Interval = 100 };
                        timer.Tick += (s, e) =>
                        {
                            // Read once per tick, so every form in one tick is handled for the
                            // same test.
                            DesignTests t = current;
                            // The open forms are copied first because setting a message box's
                            // DialogResult closes it and changes the collection.
                            foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                            {
                                Action<Form> act;
                                if (!form.Visible) continue;
                                // The login form is answered only once; AcceptButton is clicked
                                // through BeginInvoke so that the tick returns before the login
                                // runs.
                                if (form is frmLogin && !loggedIn)
                                {
                                    loggedIn = true;
                                    form.Controls["txtUserName"].Text = form.Controls["txtPassword"].Text = "Administrator";
                                    form.BeginInvoke(new Action(form.AcceptButton.PerformClick));
                                }
                                else if (t.on.TryGetValue(form.GetType().Name, out act))
                                {
                                    // Removed before the action runs, so a later tick cannot start
                                    // it again, and Dialog and Edit can tell that the form was
                                    // shown.
                                    t.on.Remove(form.GetType().Name);
                                    Form shown = form;
                                    // BeginInvoke runs the action after the tick returns, on the
                                    // same thread, so the timer goes on ticking for dialogs that
                                    // the action opens.
                                    form.BeginInvoke(new Action(() =>
                                    {
                                        try { act(shown); }
                                        catch (Exception ex) { t.error = t.error ?? (ex is TargetInvocationException ? ex.InnerException : ex); }
                                        // After a failure the form is closed with OK as the
                                        // answer, so a discard prompt cannot keep it open and the
                                        // test can end.
                                        if (t.error != null && shown.Visible) { t.answer = DialogResult.OK; shown.Close(); }
                                    }));
                                }
                                else if (form.Modal && form.GetType().Name == "MessageBoxForm")
                                {
                                    t.boxes.Add(form.Text);
                                    form.DialogResult = t.answer;
                                }
                                else if (form is ShellForm && shell == null)
                                {
                                    // Captured on the first tick after the shell form shows, with
                                    // the principal of this thread, which ran the login.
                                    work = app.RootWorkItem.Services.Get<bribeLioWorkItem>();
                                    principal = Thread.CurrentPrincipal;
                                    shell = (ShellForm)form;
                                    ready.Set();
                                }
                            }
                        };
                        timer.Start();
                        app.Run();
                    });
                    thread.IsBackground = true;
                    thread.SetApartmentState(ApartmentState.STA);
                    thread.Start();
                    // Waits up to two minutes for the shell form to show.
                    Assert.True(ready.WaitOne(120000), "The shell did not start.");
                }
                // Invoke runs the body on the shell thread and blocks the test thread until the
                // body returns.
                shell.Invoke(new Action(() =>
                {
                    try
                    {
                        // Invoke runs the body with the calling thread's principal; the program's calls run with the one logged in.
                        Thread.CurrentPrincipal = principal;
                        design = FindDesign(work);
                        jobs = design.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                        designService = design.DesignService;
                        body();
                    }
                    catch (Exception ex) { error = error ?? ex; }
                }));
                // ExceptionDispatchInfo rethrows the error with its original stack trace on the
                // test thread.
                if (error != null)
                    ExceptionDispatchInfo.Capture(error).Throw();
            }
        }
    }
}
