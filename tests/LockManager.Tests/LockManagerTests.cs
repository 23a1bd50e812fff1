/*
 * Builds a bare root work item with command adapters, a main menu site and the shell's services,
 * loads the lock manager module into it as the module loader does, and checks its lock grid
 * against locks taken by other sessions. TakeLock switches the current session through
 * Util.SetUserId and takes a MaterialList lock on one key; each test uses its own keys and
 * sessions. Tests then refresh the view or open it by its menu command, drive its buttons or
 * presenter, and let a WinForms timer answer Yes to the module's "Lock Manager" confirmation
 * boxes.
 */
using System;
using System.Collections;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.LockManager;
using MimeRia.Modules.LockManager.Services;
using Xunit;

namespace LockManager.Tests
{
    [Collection("db")]
    public class LockManagerTests
    {
        /// <summary>
        /// item defaults to 2101; the delete test passes 2104 and 2105 so its rows stay apart from
        /// that one.
        /// </summary>
        static OptifabLock TakeLock(string session, int item = 2101)
        {
            Util.SetUserId("1", session);
            return LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn).GetLock(LockResource.MaterialList, item);
        }

        readonly WorkItem root = new WorkItem();
        readonly bribeLioWorkItem work;
        readonly LockManagerView view;
        readonly LockManagerViewPresenter presenter;
        readonly UltraGrid grid;

        public LockManagerTests()
        {
            // The root work item with the shell's services and menus, then the module loaded as the module loader does.
            var adapters = new CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(ToolStripItemCommandAdapter));
            root.Services.Add<ICommandAdapterMapService>(adapters);
            var sites = new UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new ToolStripUIAdapterFactory());
            root.Services.Add<IUIElementAdapterFactoryCatalog>(sites);
            root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            root.Services.AddNew<bribeLioMessageBoxService, IiLevelMessageBoxService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
            // Builds the shell menus; the module's "Lock Manager..." item is later found as the
            // last entry of the Administrative tools site.
            root.Services.AddNew<bribeLioShellService, IiLevelShellService>().BuildAllMenus("Shell");
            ((ModuleInit)root.Items.AddNew(typeof(Module), null)).Load();

            // The module's view and presenter are reached through this work item after the module
            // has loaded.
            work = root.Services.Get<bribeLioWorkItem>();
            view = (LockManagerView)work.SmartParts["LockManagerView"];
            presenter = work.Items.FindByType<LockManagerViewPresenter>().Single();
            grid = (UltraGrid)view.Controls["grdLocks"];
        }

        /// <summary>Opened by its menu command with two locks of other sessions: Delete with no lock picked deletes none, also after Refresh; a picked lock is deleted.</summary>
        [Fact]
        public void DeleteDeletesOnlyThePickedLock()
        {
            Assert.True(TakeLock("9104", 2104).Success);
            Assert.True(TakeLock("9105", 2105).Success);
            int[] listed = null;
            // The grid's rows for keys 2104 and 2105 only, sorted, so other locks in the table do
            // not change the result.
            int[] Listed() => ((DataTable)grid.DataSource).Select("ParameterKey IN (2104, 2105)").Select(r => Convert.ToInt32(r["ParameterKey"])).OrderBy(k => k).ToArray();
            // The confirmation box is answered Yes.
            var yes = new Timer { Interval = 50 };
            yes.Tick += (s, e) => { foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Text == "Lock Manager").ToArray()) box.DialogResult = DialogResult.Yes; };
            yes.Start();
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                // Waits until the command has shown the view; stopping the timer makes the clicks
                // below run once.
                if (!view.Visible) return;
                timer.Stop();
                ((Button)view.Controls.Find("btnDelete", true)[0]).PerformClick();
                ((Button)view.Controls.Find("btnRefresh", true)[0]).PerformClick();
                ((Button)view.Controls.Find("btnDelete", true)[0]).PerformClick();
                // Taken after two deletes with no lock picked, around a refresh: both locks must
                // still be listed.
                listed = Listed();
                // Picks only the row for 2104, so the next Delete must leave 2105.
                grid.Rows.Single(r => Convert.ToInt32(r.Cells["ParameterKey"].Value) == 2104).Selected = true;
                ((Button)view.Controls.Find("btnDelete", true)[0]).PerformClick();
                view.Close();
            };
            timer.Start();
            // The timer's ticks drive the view that this command shows; the timers are disposed
            // once it returns.
            work.Commands["LockManager"].Execute();
            timer.Dispose();
            yes.Dispose();
            Assert.Equal(new[] { 2104, 2105 }, listed);
            Assert.Equal(new[] { 2105 }, Listed());
        }

        [Fact]
        public void ALockOfAnotherSessionIsListedAndOnceDeletedIsFreeToTake()
        {
            Assert.True(TakeLock("9102").Success);
            Assert.Equal("Lock Manager...", ((ToolStripMenuItem)root.UIExtensionSites["Administrative tools"].Cast<object>().Last()).Text);
            presenter.RefreshData(view, EventArgs.Empty);
            // The grid's table must hold exactly one row for MaterialList key 2101, the lock taken
            // by session 9102.
            DataRow listed = ((DataTable)grid.DataSource).Select("TableName = 'MaterialList' AND ParameterKey = 2101").Single();
            Assert.Equal(new object[] { "Administrator", 9102, Environment.MachineName, false },
                new[] { listed["UserName"], listed["SessionID"], listed["ComputerName"], listed["IsInBatch"] });

            // The administrator answers Yes to the confirmation box.
            var yes = new Timer { Interval = 50 };
            yes.Tick += (s, e) => { foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Text == "Lock Manager").ToArray()) box.DialogResult = DialogResult.Yes; };
            yes.Start();
            // Deletes by the row's LockID as the view would pass it; the timer answers the
            // confirmation Yes.
            presenter.DeleteData(view, new LockIDEventArgs(new ArrayList { listed["LockID"] }));
            yes.Dispose();
            Assert.Empty(((DataTable)grid.DataSource).Select("ParameterKey = 2101"));
            // Another session, 9103, can now take the same key.
            Assert.True(TakeLock("9103").Success);
        }
    }
}
