/*
 * Drives the Jobs module inside one running shell shared by all tests: each test passes a body to
 * RunShell, which on its first call starts the shell application on its own STA thread, waits for
 * the main window, then runs each body on that window's thread through Invoke. A WinForms timer on
 * the shell thread fills in the login form, records and closes the linear-footage view, and
 * answers Yes to any other visible modal form while noting its title in boxes, which tests clear
 * and then check. Helpers build a group, project, site and job by executing the New commands, walk
 * PSJData parents and children, and reach non-public members of controls by reflection.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Infragistics.Win.UltraWinSchedule;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Module.UI;
using MimeRia.Infrastructure.Shell;
using MimeRia.Modules.Jobs;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using Xunit;

namespace Jobs.Tests
{
    /// <summary>The Jobs module in the running shell: its tree, commands and service on the database stand-in.</summary>
    [Collection("db")]
    public class JobsTests
    {
        /// <summary>
        /// Reloaded from the running shell at the start of every RunShell body, so each test
        /// instance works on the shell's live work item, tree presenter and data service.
        /// </summary>
        JobsWorkItem jobs;
        JobsNavigationBarPresenter tree;
        IJobDataService service;

        /// <summary>
        /// Runs once per test run: removes whatever a previous run left in the temp folder, points
        /// XDG_DATA_HOME at it, and writes ProfileCatalog.xml with one Module element per assembly,
        /// for these four modules, in this order.
        /// </summary>
        static JobsTests()
        {
            string home = Path.Combine(Path.GetTempPath(), "mimeria-jobs-tests");
            if (Directory.Exists(home)) Directory.Delete(home, true);
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home);
            File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ProfileCatalog.xml"), "<Modules>" + string.Concat(
                new[] { "MimeRia.Infrastructure.Module", "MimeRia.Modules.SharedServices.Services", "MimeRia.Modules.Jobs.Services", "MimeRia.Modules.Jobs" }
                .Select(m => "<Module AssemblyFile=\"" + m + ".dll\" />")) + "</Modules>");
        }

        [Fact]
        public void NewGroupProjectSiteAndJobAreSavedUnderEachOtherAndShownInTheTree()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("ProjectGrouping");
                // Ancestors yields the node itself first, so the four descriptions are those of
                // the job, site, project and group.
                Assert.Equal(new[] { "New Job", "New Site", "New Project", "New ProjectGroup" }, Ancestors(job).Select(n => n.Description).Take(4));
                // Looked up by tree key in a fresh load of the saved tree under the "All" filter,
                // so the check is on what was stored, not on the in-memory node.
                PSJData saved = Find(service.GetPSJData("All"), job.GetTreeNodeKey());
                // Three steps up from the job: site, project, group.
                Assert.Equal(PSJNodeType.ProjectGrouping, saved.Parent.Parent.Parent.NodeType);
                Job entity = service.GetJob(saved);
                Assert.NotNull(entity.WorkflowJobType.JobTypeName);
            });
        }

        [Fact]
        public void StatusCommandsSaveTheStatusAndTheFilterShowsOnlyJobsOfIt()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("Project");
                // The status command acts on the selected node, which NewJob left on the job.
                Exec("ClosedStatus");
                Assert.Equal(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed, service.GetJob(job).Status);
                tree.RefreshTree("Open");
                Assert.Null(jobs.PSJTree.GetNodeByKey(job.GetTreeNodeKey()));
                tree.RefreshTree("Closed");
                Assert.NotNull(jobs.PSJTree.GetNodeByKey(job.GetTreeNodeKey()));
                // Puts the filter back to "All", since the tree belongs to the shell that later
                // tests reuse.
                tree.RefreshTree("All");
            });
        }

        [Fact]
        public void DeleteRemovesTheNodeFiresJobDeletedAndTheDeletedNodeIsSeenAsSuch()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("Project");
                object deleted = null;
                // The handler keeps the Data of the event's arguments, which is compared with the
                // deleted job's key.
                jobs.EventBrokerService.Subscribe("topic://bribeLioEventBroker/JobDeleted", new Action<object, object>((t, a) => deleted = ((MimeRia.Infrastructure.Interface.Services.EventBrokerArgs)a).Data));
                Exec("DeleteNode");
                Assert.Equal(job.PrimaryKey, deleted);
                Assert.Null(Find(service.GetPSJData("All"), job.GetTreeNodeKey()));
                Assert.Equal(NodeStatus.Deleted, service.IsMovedOrDeleted(job));
                // Cleared so that only boxes raised by ValidateForDeleteOrMove are counted; the
                // timer answers the box Yes.
                boxes.Clear();
                Assert.True(jobs.ValidateForDeleteOrMove(job));
                Assert.Equal(new[] { "Job Manager" }, boxes);
            });
        }

        [Fact]
        public void AMovedSiteIsSavedUnderItsNewProjectAndItsOldNodeIsSeenAsMoved()
        {
            RunShell(() =>
            {
                // Element 0 of Ancestors is the job, so element 1 is its site.
                PSJData site = Ancestors(NewJob("Project")).ElementAt(1);
                Select(jobs.PSJTree.Nodes[0]);
                Exec("Project");
                // before keeps the site's UID and old ParentID, to ask the service about the node
                // at its old place after the move.
                PSJData other = jobs.SelectedPSJData, before = new PSJData { NodeType = PSJNodeType.Site, UID = site.UID, ParentID = site.ParentID };
                Assert.True(tree.ValidateDragDrop(other, site));
                Assert.True(tree.MoveTreeNode(other, site));
                Assert.Equal(NodeStatus.Moved, service.IsMovedOrDeleted(before));
                // The key is rebuilt with ParentID set to the new project's UID; the saved node
                // found under it must have that project as parent.
                Assert.Equal(other.UID, Find(service.GetPSJData("All"), new PSJData { NodeType = PSJNodeType.Site, UID = site.UID, PrimaryKey = site.PrimaryKey, ParentID = other.UID }.GetTreeNodeKey()).Parent.UID);
            });
        }

        [Fact]
        public void AJobLockedByAnotherSessionCannotBeEdited()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("Project");
                Job entity = service.GetJob(job);
                // Releases this session's lock on the job so that another session can take it.
                Assert.True(service.ReleaseLock(entity, service.GetLock(entity)));
                // Switches to session 99001, whose lock on the job is then held against the
                // shell's own session.
                Util.SetUserId("1", "99001");
                Assert.True(LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn).GetLock(LockResource.ProjectGrouping, job.UID).Success);
                // Restores the principal that RunShell captured when the shell first showed.
                Thread.CurrentPrincipal = principal;
                boxes.Clear();
                Exec("EditNode");
                // Editing then raises exactly one box, titled Job Manager.
                Assert.Equal(new[] { "Job Manager" }, boxes);
            });
        }

        [Fact]
        public void DuplicateSavesARescheduledCopyOfTheJobBesideIt()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("Project");
                Exec("DuplicateJob");
                PSJData copy = jobs.SelectedPSJData;
                Assert.NotEqual(job.UID, copy.UID);
                // Both UIDs, sorted, must be the only children of the original job's parent in the
                // saved tree.
                Assert.Equal(new[] { job.UID, copy.UID }, Find(service.GetPSJData("All"), job.Parent.GetTreeNodeKey()).Children.Select(c => c.UID).OrderBy(u => u));
                Assert.NotEmpty(service.GetJob(copy).JobProcessCollection);
            });
        }

        [Fact]
        public void AddToBatchHandsTheJobToTheCutOptimizer()
        {
            // Import runs its own RunShell before this one; Refreshed then re-finds and selects
            // the imported job's node.
            Job imported = ImportTests.Import("archicad.txt", null);
            RunShell(() =>
            {
                PSJData job = Refreshed(imported);
                object handed = null;
                jobs.EventBrokerService.Subscribe("topic://bribeLioEventBroker/AddJobToBatchFromJobsModule", new Action<object, object>((t, a) => handed = a));
                Exec("AddtoBatch");
                // handed holds the event's arguments, whose Id must be the job's primary key.
                Assert.Equal(job.PrimaryKey, ((MimeRia.Modules.Jobs.Interface.JobIdEventArgs)handed).Id);
            });
        }

        [Fact]
        public void ChangedProcessesAreSavedBeforeTheJobIsEditedAgainAndACompleteWorkflowClosesItWhenConfigured()
        {
            RunShell(() =>
            {
                PSJData job = NewJob("Project");
                // Sets the AutomaticallyCloseJobs config value in the running shell before the job
                // is edited.
                work.Services.Get<MimeRia.Infrastructure.Interface.Services.RenvoRaConfigService>().GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.AutomaticallyCloseJobs.Name).NewValue = "AfterWorkflowCompleted";
                foreach (JobProcess process in ((Job)jobs.PSJEntity).JobProcessCollection)
                {
                    process.ProcessStatus = new MimeRia.Infrastructure.Interface.BusinessEntities.ProcessStatus { ProcessStatusName = "Completed" };
                    // Update marks each changed process so that the save triggered by EditNode
                    // writes its new status.
                    process.EntityAction = EntityAction.Update;
                }
                Exec("EditNode");
                Job saved = service.GetJob(job);
                Assert.All(saved.JobProcessCollection, p => Assert.Equal("Completed", p.ProcessStatus.ProcessStatusName));
                Assert.Equal(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status.Closed, saved.Status);
            });
        }

        [Fact]
        public void LinearFootageShowsTheSelectedJobsTotal()
        {
            Job imported = ImportTests.Import("archicad.txt", null);
            RunShell(() =>
            {
                Refreshed(imported);
                Exec("LinearFtg");
                // shownFootage is filled by the RunShell timer when the footage view shows; it
                // stays null if the view never showed, hence the fallback to an empty string.
                Assert.Contains("Total Linear Footage", shownFootage ?? "");
            });
        }

        /// <summary>The saved job's Shipment Date in edit mode: typed keys leave it; a day picked from its drop-down is asked about and Yes moves the processes to end on it.</summary>
        [Fact]
        public void TypedKeysLeaveTheShipmentDateAndADayPickedFromItsDropDownReschedulesTheJob()
        {
            RunShell(() =>
            {
                NewJob("Project");
                jobs.PSJTree.Focus();
                Exec("EditNode");
                boxes.Clear();
                // The editor's first child control is the DateTimePicker whose events are driven
                // below.
                var box = (DateTimePicker)jobs.SmartParts.Get<JobProperties>("JobProperties").ShipmentDateEditor.Controls[0];
                // day is seven days after the shipment date's day; the picked cell must show
                // exactly this date.
                DateTime ship = box.Value, day = ship.Date.AddDays(7);
                // Right and Up go through the protected OnKeyDown; the value must come out
                // unchanged.
                foreach (Keys key in new[] { Keys.Right, Keys.Up }) Call(box, "OnKeyDown", new KeyEventArgs(key));
                Assert.Equal(ship, box.Value);
                // A press 3 pixels from the right edge, at the picker's drop-down button, opens
                // the drop-down held in its non-public field drop.
                Call(box, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, box.Width - 3, 3, 0));
                var month = (UltraMonthViewMulti)((ToolStripControlHost)((ToolStripDropDown)Field(box, "drop")).Items[0]).Control;
                // Refresh paints the month view, so the non-public cells list maps each drawn
                // rectangle to its date before one is looked up.
                month.Refresh();
                Rectangle cell = ((List<KeyValuePair<Rectangle, DateTime>>)Field(month, "cells")).Single(c => c.Value == day).Key;
                // Pressed 2 pixels inside the cell's corner so the point falls in that cell.
                Call(month, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0));
                Application.DoEvents();
                // One box asks about rescheduling; the timer answers Yes, after which the latest
                // process end date must fall on the picked day.
                Assert.Single(boxes);
                Assert.Equal(day, ((Job)jobs.PSJEntity).JobProcessCollection.Cast<JobProcess>().Max(p => p.EndDate).Date);
            });
        }

        /// <summary>
        /// Looks the method up on Control, so a subclass override still runs, since invoking a
        /// virtual method through reflection dispatches on the runtime type.
        /// </summary>
        static void Call(Control control, string method, EventArgs e)
        {
            typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { e });
        }

        /// <summary>
        /// Searches the object's runtime type; private fields declared only on a base class are not
        /// found this way.
        /// </summary>
        static object Field(object o, string name)
        {
            return o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);
        }

        /// <summary>From the root: a new group (or project), project, site and job through the New commands; the job stays selected.</summary>
        PSJData NewJob(string first)
        {
            // Starts at the tree's root node; "Project" skips the group step, other names create
            // that node first.
            Select(jobs.PSJTree.Nodes[0]);
            foreach (string command in first == "Project" ? new[] { "Project", "Site", "Job" } : new[] { first, "Project", "Site", "Job" })
                Exec(command);
            Assert.Equal(PSJNodeType.Job, jobs.SelectedPSJData.NodeType);
            return jobs.SelectedPSJData;
        }

        /// <summary>Refreshes the tree, as the Refresh command does, and selects the job's node, which now holds its products.</summary>
        internal PSJData Refreshed(Job job)
        {
            Exec("Refresh");
            // Depth-first search over every tree node for the one whose tag has the job's UID;
            // First throws if the refreshed tree lacks it.
            TreeNode node = Descendants(jobs.PSJTree.Nodes.Cast<TreeNode>()).First(n => ((PSJData)n.Tag).UID == job.UID);
            Select(node);
            // After refresh the job node must hold its products as children.
            Assert.NotEmpty(jobs.SelectedPSJData.Children);
            return jobs.SelectedPSJData;
        }

        static IEnumerable<TreeNode> Descendants(IEnumerable<TreeNode> nodes)
        {
            // Pre-order: each node comes before its own descendants.
            return nodes.SelectMany(n => new[] { n }.Concat(Descendants(n.Nodes.Cast<TreeNode>())));
        }

        static IEnumerable<PSJData> Ancestors(PSJData node)
        {
            for (; node != null; node = node.Parent) yield return node;
        }

        static PSJData Find(PSJData node, string key)
        {
            // Depth-first by tree key; returns null when nothing in the subtree matches.
            if (node.GetTreeNodeKey() == key) return node;
            return node.Children.Select(c => Find(c, key)).FirstOrDefault(n => n != null);
        }

        void Select(TreeNode node)
        {
            jobs.PSJTree.SelectedNode = node;
        }

        void Exec(string command)
        {
            jobs.RootWorkItem.Commands[command].Execute();
            Application.DoEvents();
        }

        /// <summary>
        /// Static, so one shell, root work item, box list, footage text and principal serve every
        /// test instance and class.
        /// </summary>
        static ShellForm shell;
        static bribeLioWorkItem work;
        /// <summary>
        /// Also the lock that guards shell start-up; ImportTests reads it after each run.
        /// </summary>
        internal static readonly List<string> boxes = new List<string>();
        static string shownFootage;
        static System.Security.Principal.IPrincipal principal;

        /// <summary>
        /// Runs body in the main window of one shell for all the tests (the shell's start-up, logged in as the Administrator);
        /// its timer answers Yes to message boxes, noting their titles, and notes and closes the linear-footage dialog.
        /// </summary>
        internal void RunShell(Action body)
        {
            // Only the first caller starts the shell; later callers find it set and go straight to
            // the Invoke below.
            lock (boxes)
                if (shell == null)
                {
                    var ready = new ManualResetEvent(false);
                    // The application type is looked up by name in the shell's assembly and built
                    // with a non-public constructor allowed.
                    var app = (FormShellApplication<WorkItem, ShellForm>)Activator.CreateInstance(typeof(ShellForm).Assembly.GetType("MimeRia.Infrastructure.Shell.ShellApplication"), true);
                    // Counts login attempts, so the timer fills in the login form at most three
                    // times.
                    int logins = 0;
                    var thread = new Thread(() =>
                    {
                        // Created on the new thread, so its ticks run on the message loop that
                        // app.Run starts there, and also inside any modal loop on that thread.
                        var timer = new System.Windows.Forms.Timer { Interval = 100 };
                        timer.Tick += (s, e) =>
                        {
                            // A copy of OpenForms is walked because the branches close forms while
                            // iterating.
                            foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                                if (form is frmLogin && form.Visible && logins++ < 3)
                                {
                                    form.Controls["txtUserName"].Text = form.Controls["txtPassword"].Text = "Administrator";
                                    form.AcceptButton.PerformClick();
                                }
                                else if (form is TotalLinearFtgView && form.Visible)
                                {
                                    shownFootage = ((TotalLinearFtgView)form).LinearFootage;
                                    form.Close();
                                }
                                else if (form.Modal && !(form is frmLogin) && form.Visible)
                                {
                                    boxes.Add(form.Text);
                                    // Setting DialogResult on a modal form closes it with that
                                    // result.
                                    form.DialogResult = DialogResult.Yes;
                                }
                                else if (form is ShellForm && form.Visible && shell == null)
                                {
                                    work = app.RootWorkItem.Services.Get<bribeLioWorkItem>();
                                    principal = Thread.CurrentPrincipal;
                                    shell = (ShellForm)form;
                                    ready.Set();
                                }
                        };
                        timer.Start();
                        app.Run();
                    });
                    // Background, so the test process can end while the shell's loop still runs;
                    // WinForms needs the STA apartment.
                    thread.IsBackground = true;
                    thread.SetApartmentState(ApartmentState.STA);
                    thread.Start();
                    // Waits up to 120000 ms, two minutes, for the main window.
                    Assert.True(ready.WaitOne(120000), "The shell did not start.");
                }
            Exception error = null;
            // Invoke runs the body synchronously on the shell thread; its exception is caught
            // there and rethrown here with its original stack trace.
            shell.Invoke(new Action(() =>
            {
                try
                {
                    // Invoke runs the body with the calling thread's principal; the program's calls run with the one logged in.
                    Thread.CurrentPrincipal = principal;
                    jobs = work.WorkItems.Get<JobsWorkItem>("JobsWorkItem");
                    tree = jobs.Items.FindByType<JobsNavigationBarPresenter>().Single();
                    service = work.Services.Get<IJobDataService>();
                    boxes.Clear();
                    body();
                }
                catch (Exception ex) { error = ex; }
            }));
            if (error != null)
                ExceptionDispatchInfo.Capture(error).Throw();
        }
    }
}
