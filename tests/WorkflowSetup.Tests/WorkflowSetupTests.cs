/*
 * xUnit integration tests that build a root WorkItem with the shell services, a "MainMenu" site
 * and ToolStrip command adapters, load the shared-services and Workflow Setup modules, and then
 * drive the module's commands, dialogs and presenters against IWorkflowService. Each test checks
 * what the service stores afterwards. Modal dialogs would block the test thread, so Modal runs a
 * timer that passes the module's own forms to a test callback. Any other modal form is answered OK
 * and its title is added to boxes, and tests assert how many such boxes appeared. Every lock a
 * test takes is released before it ends.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using Util = MimeRia.Infrastructure.JalriTo.Util;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Modules.WorkflowSetup;
using Xunit;

namespace WorkflowSetup.Tests
{
    /// <summary>
    /// The shared "db" collection stops xUnit from running these tests at the same time as other
    /// tests in that collection, which change the same stored workflows and locks.
    /// </summary>
    [Collection("db")]
    public class WorkflowSetupTests
    {
        /// <summary>
        /// Session name handed to Util.SetUserId; the read-only test switches to "another-session"
        /// and back, so a lock taken under this name belongs to the test itself.
        /// </summary>
        const string Session = "workflow-setup-test";
        readonly WorkflowSetupWorkItem workItem;
        readonly IWorkflowService service;
        /// <summary>
        /// xUnit builds a new instance for each test, so this list starts empty in every test and
        /// holds only the titles of boxes that test raised.
        /// </summary>
        readonly List<string> boxes = new List<string>();

        /// <summary>The shell's services and menus, then the shared-services and Workflow Setup modules as the module loader loads them.</summary>
        public WorkflowSetupTests()
        {
            // User "1" is set with this test's session before any service or module is created.
            Util.SetUserId("1", Session);
            var root = new WorkItem();
            // Mapping ToolStripItem to its adapter lets commands bind to the menu items that the
            // modules add.
            var adapters = new CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(ToolStripItemCommandAdapter));
            root.Services.Add<ICommandAdapterMapService>(adapters);
            var sites = new UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new ToolStripUIAdapterFactory());
            root.Services.Add<IUIElementAdapterFactoryCatalog>(sites);
            // The site is backed by a bare MenuStrip that is never shown; it only gives module
            // menus somewhere to attach.
            root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            root.Services.AddNew<bribeLioMessageBoxService, IiLevelMessageBoxService>();
            root.Services.AddNew<bribeLioExceptionHandlingService, IExceptionHandlingService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
            root.Services.AddNew<bribeLioCutConfigService, RenvoRaConfigService>();
            // Menus are built only after every service above is registered, and before either
            // module loads.
            root.Services.AddNew<bribeLioShellService, IiLevelShellService>().BuildAllMenus("Shell");
            // Shared services load first, then the Workflow Setup module, which is added by type
            // and cast to ModuleInit so Load can be called.
            root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
            ((ModuleInit)root.Items.AddNew(typeof(MimeRia.Modules.WorkflowSetup.Module), null)).Load();
            // The work item is looked up by its id among the child work items of the registered
            // bribeLioWorkItem.
            workItem = root.Services.Get<bribeLioWorkItem>().WorkItems.Get<WorkflowSetupWorkItem>("WorkflowSetupWorkItem");
            service = root.Services.Get<IWorkflowService>();
        }

        /// <summary>
        /// Single throws unless the work item holds exactly one presenter of type T.
        /// </summary>
        T Presenter<T>() { return workItem.Items.FindByType<T>().Single(); }

        /// <summary>
        /// Searches nested controls too; Single fails if the name matches zero or several controls.
        /// </summary>
        static T Find<T>(Form form, string name) where T : Control { return (T)form.Controls.Find(name, true).Single(); }

        /// <summary>
        /// Only names are filled in; callers pass the two parts to GetWorkflow or replace them with
        /// stored entities.
        /// </summary>
        static Workflow Key(string group, string type)
        {
            return new Workflow { WorkflowJobGroup = new WorkflowJobGroup { JobGroupName = group }, WorkflowJobType = new WorkflowJobType { JobTypeName = type } };
        }

        /// <summary>Runs the action while a timer hands each modal form that opens to onForm; message boxes are answered OK and their titles kept.</summary>
        void Modal(Action<Form> onForm, Action action)
        {
            // Ticks come every 50 ms while a form stays open, so each form is remembered here and
            // handled only once.
            var seen = new HashSet<Form>();
            // A WinForms timer ticks through the message loop, which ShowDialog keeps pumping, so
            // ticks still run while the action is blocked.
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                // The matches are copied to an array first because callbacks close forms, and
                // closing them changes OpenForms during the loop.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible && seen.Add(f)).ToArray())
                {
                    if (f.GetType().Namespace == "MimeRia.Modules.WorkflowSetup") onForm(f);
                    else { boxes.Add(f.Text); f.DialogResult = DialogResult.OK; }
                }
            };
            timer.Start();
            // Disposing in finally stops stray ticks even when the action throws.
            try { action(); } finally { timer.Dispose(); }
        }

        /// <summary>
        /// Single throws if the group or process name is missing or appears twice; the status
        /// carries only its name.
        /// </summary>
        WorkflowProcess Step(string group, string process, double days)
        {
            ProcessGroup g = service.GetProcessGroupCollection().Single(p => p.ProcessGroupName == group);
            return new WorkflowProcess
            {
                ProcessGroup = g,
                Process = g.ProcessCollection.Cast<Process>().Single(p => p.ProcessName == process),
                StartingStatus = new ProcessStatus { ProcessStatusName = "Not Started" },
                ProcessDuration = days
            };
        }

        [Fact]
        public void OpenWorkflowOpensTheSetupOfThePickedJobGroupAndType()
        {
            string shown = null;
            Modal(f =>
            {
                if (f is OpenWorkflowDialog)
                {
                    // Index 1 is expected to be the "Wall" group, as the assertion below checks.
                    Find<ComboBox>(f, "jobGroupComboBox").SelectedIndex = 1;
                    ComboBox types = Find<ComboBox>(f, "jobTypeComboBox");
                    // FindIndex returns -1 when "Cut Only" is absent, which leaves no type
                    // selected.
                    types.SelectedIndex = types.Items.Cast<WorkflowJobType>().ToList().FindIndex(t => t.JobTypeName == "Cut Only");
                    Find<Button>(f, "okButton").PerformClick();
                }
                else
                {
                    // The setup form opened by the dialog reports its title and grid row count,
                    // e.g. "...Cut Only...:1" for a workflow with one process.
                    shown = f.Text + ":" + Find<UltraGrid>(f, "grdWorkflowProcessCollection").Rows.Count;
                    f.Close();
                }
            }, () => workItem.Commands["OpenWorkflowDialogCommand"].Execute());
            Assert.Equal("Wall", workItem.CurrentWorkflow.WorkflowJobGroup.JobGroupName);
            Assert.Contains("Cut Only", shown);
            Assert.EndsWith(":1", shown);
            Assert.False(workItem.ReadOnly);
        }

        [Fact]
        public void WorkflowSetupSavesTheAddedAndReorderedProcessesAndReleasesTheLock()
        {
            Modal(f =>
            {
                var presenter = Presenter<WorkflowSetupPresenter>();
                // Appending Delivery and then inserting Design at index 0 around the existing
                // Cutting step gives the order Design, Cutting, Delivery asserted below.
                presenter.Workflow.WorkflowProcessCollection.Add(Step("Shipping", "Delivery", 2));
                presenter.Workflow.WorkflowProcessCollection.Insert(0, Step("Design", "Design", 3));
                Find<Button>(f, "okButton").PerformClick();
            }, () => workItem.OpenWorkflowSetup(service.GetWorkflow(Key("Roof", "Cut Only").WorkflowJobGroup, Key("Roof", "Cut Only").WorkflowJobType)));
            Workflow saved = service.GetWorkflow(Key("Roof", "Cut Only").WorkflowJobGroup, Key("Roof", "Cut Only").WorkflowJobType);
            Assert.Equal(new[] { "Design 3", "Cutting 1", "Delivery 2" }, saved.WorkflowProcessCollection.Select(p => p.Process.ProcessName + " " + p.ProcessDuration));
            Assert.Empty(boxes);
            // Taking the collection lock works only if the setup released it; the test then
            // releases it again.
            Assert.True(service.GetWorkflowCollectionLock().Result);
            service.ReleaseWorkflowCollectionLock();
        }

        [Fact]
        public void AWorkflowLockedByAnotherSessionOpensReadOnly()
        {
            // The lock is taken under another session and the user switches back, so the module
            // finds it held by someone else.
            Util.SetUserId("1", "another-session");
            Assert.True(service.GetWorkflowCollectionLock().Result);
            Util.SetUserId("1", Session);
            bool gridEnabled = true;
            try
            {
                // Enabled is read before the form is closed.
                Modal(f => { gridEnabled = Find<UltraGrid>(f, "grdWorkflowProcessCollection").Enabled; f.Close(); },
                    () => workItem.OpenWorkflowSetup(service.GetWorkflow(Key("Misc", "Cut Only").WorkflowJobGroup, Key("Misc", "Cut Only").WorkflowJobType)));
            }
            finally
            {
                // The release runs under the session that holds the lock.
                Util.SetUserId("1", "another-session");
                service.ReleaseWorkflowCollectionLock();
                Util.SetUserId("1", Session);
            }
            Assert.Single(boxes);
            Assert.True(workItem.ReadOnly);
            Assert.False(gridEnabled);
        }

        [Fact]
        public void AnInvalidProcessCollectionIsRefusedAndNothingIsSaved()
        {
            var presenter = Presenter<WorkflowSetupPresenter>();
            presenter.Workflow = service.GetWorkflow(Key("Whole House", "Cut Only").WorkflowJobGroup, Key("Whole House", "Cut Only").WorkflowJobType);
            // A step with a duration of 0 makes the collection invalid.
            presenter.Workflow.WorkflowProcessCollection.Add(Step("Shipping", "Delivery", 0));
            bool saved = true;
            Modal(f => { }, () => saved = presenter.SaveWorkflowProcesses(presenter.Workflow.WorkflowProcessCollection));
            Assert.False(saved);
            Assert.Single(boxes);
            // The stored workflow still has its single original process.
            Assert.Single(service.GetWorkflow(presenter.Workflow.WorkflowJobGroup, presenter.Workflow.WorkflowJobType).WorkflowProcessCollection);
        }

        [Fact]
        public void JobTypesAddsAPairAndRefusesToDeleteTheLastOne()
        {
            var presenter = Presenter<JobTypesViewPresenter>();
            Assert.True(service.GetWorkflowCollectionLock().Result);
            Workflow pair = Key("Roof", "Estimated Job Pack");
            pair.WorkflowJobGroup = service.GetWorkflowJobGroups().Single(g => g.JobGroupName == "Roof");
            pair.WorkflowJobType = service.GetWorkflowJobTypes().Single(t => t.JobTypeName == "Estimated Job Pack");
            bool saved = false, blocked = false;
            Modal(f => { }, () =>
            {
                saved = presenter.SaveWorkflowCollection(new WorkflowCollection { pair });
                // With only the new pair passed in, this counts as deleting the last workflow, so
                // it returns true and raises one box.
                blocked = presenter.DeletingLastWorkflow(new WorkflowCollection { pair });
            });
            Assert.True(saved);
            // A nonzero WorkflowID shows that the pair was stored.
            Assert.Contains(service.GetWorkflowCollection(), w => w.WorkflowJobGroup.JobGroupName == "Roof" && w.WorkflowJobType.JobTypeName == "Estimated Job Pack" && w.WorkflowID != 0);
            Assert.True(blocked);
            Assert.Single(boxes);
            Assert.False(presenter.DeletingLastWorkflow(service.GetWorkflowCollection()));
        }

        /// <summary>Picks the text in the list of a cell of the grid's last row but the add row (or of the add row), as a click in the list does.</summary>
        static void Pick(UltraGrid grid, bool addRow, string column, string text)
        {
            Application.DoEvents();
            // The grid is driven through the DataGridView editing API.
            var view = (DataGridView)grid;
            // RowCount - 1 is the add row and RowCount - 2 is the last real row; with three rows
            // these are indexes 2 and 1.
            view.CurrentCell = view.Rows[view.RowCount - (addRow ? 1 : 2)].Cells[column];
            // BeginEdit returns false when the cell cannot enter edit mode.
            Assert.True(view.BeginEdit(false), column + " can't be edited");
            var list = (ComboBox)view.EditingControl;
            // FindStringExact returns -1 when no item matches.
            list.SelectedIndex = list.FindStringExact(text);
            // Setting SelectedIndex does not raise SelectionChangeCommitted, so its protected
            // raiser is invoked through reflection, as a user click would.
            typeof(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(list, new object[] { EventArgs.Empty });
        }

        [Fact]
        public void JobTypesAddsTwoWorkflowsInOneOpening()
        {
            // Exceptions are caught inside the callback so that Cancel can still close the dialog;
            // they are asserted after it has closed.
            Exception failed = null;
            Modal(f =>
            {
                var grid = Find<UltraGrid>(f, "grdWorkflowKeys");
                try
                {
                    foreach (string group in new[] { "Wall", "Whole House" })
                    {
                        // Picking a group in the add row creates a new row, which then becomes the
                        // last real row whose type is picked next.
                        Pick(grid, true, "WorkflowJobGroup", group);
                        Pick(grid, false, "WorkflowJobType", "Estimated Job Pack");
                    }
                }
                catch (Exception e) { failed = e; }
                Find<Button>(f, failed == null ? "BtnOK" : "BtnCancel").PerformClick();
            }, () => workItem.Commands["OpenJobTypesCommand"].Execute());
            Assert.Null(failed);
            Assert.Empty(boxes);
            foreach (string group in new[] { "Wall", "Whole House" })
                Assert.Contains(service.GetWorkflowCollection(), w => w.WorkflowJobGroup.JobGroupName == group && w.WorkflowJobType.JobTypeName == "Estimated Job Pack");
        }

        [Fact]
        public void ManageLookUpTablesSavesANewJobTypeRefusesADuplicateAndKeepsOnesInUse()
        {
            var presenter = Presenter<ManageLookUpTablesPresenter>();
            Assert.True(service.GetJobTypeLock().Result);
            presenter.jobtypescollection = presenter.GetWorkflowJobTypeCollection();
            presenter.jobtypescollection.Add(new WorkflowJobType { JobTypeName = "Panel Pack" });
            bool saved = false, duplicate = true;
            Modal(f => { }, () =>
            {
                saved = presenter.SaveJobType();
                presenter.jobtypescollection = presenter.GetWorkflowJobTypeCollection();
                // "cut only" differs from "Cut Only" only in case, and the test expects it to be
                // refused as a duplicate.
                presenter.jobtypescollection.Add(new WorkflowJobType { JobTypeName = "cut only" });
                duplicate = presenter.SaveJobType();
            });
            Assert.True(saved);
            Assert.False(duplicate);
            Assert.Single(boxes);
            Assert.Single(service.GetWorkflowJobTypes(), t => t.JobTypeName == "Panel Pack");
            string msg = string.Empty;
            // A type in use is reported through validateJobtype returning true with a message; an
            // unused one returns false.
            Assert.True(presenter.validateJobtype(service.GetWorkflowJobTypes().Single(t => t.JobTypeName == "Cut Only"), ref msg), "Cut Only is in use");
            Assert.NotEmpty(msg);
            msg = string.Empty;
            Assert.False(presenter.validateJobtype(service.GetWorkflowJobTypes().Single(t => t.JobTypeName == "Panel Pack"), ref msg));
            service.ReleaseJobTypeCollectionLock();
        }
    }
}
