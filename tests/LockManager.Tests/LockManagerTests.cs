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
        static OptifabLock TakeLock(string session)
        {
            Util.SetUserId("1", session);
            return LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn).GetLock(LockResource.MaterialList, 2101);
        }

        [Fact]
        public void ALockOfAnotherSessionIsListedAndOnceDeletedIsFreeToTake()
        {
            Assert.True(TakeLock("9102").Success);

            // The root work item with the shell's services and menus, then the module loaded as the module loader does.
            var root = new WorkItem();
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
            root.Services.AddNew<bribeLioShellService, IiLevelShellService>().BuildAllMenus("Shell");
            ((ModuleInit)root.Items.AddNew(typeof(Module), null)).Load();

            Assert.Equal("Lock Manager...", ((ToolStripMenuItem)root.UIExtensionSites["Administrative tools"].Cast<object>().Last()).Text);
            bribeLioWorkItem work = root.Services.Get<bribeLioWorkItem>();
            var view = (LockManagerView)work.SmartParts["LockManagerView"];
            LockManagerViewPresenter presenter = work.Items.FindByType<LockManagerViewPresenter>().Single();
            var grid = (UltraGrid)view.Controls["grdLocks"];

            presenter.RefreshData(view, EventArgs.Empty);
            DataRow listed = ((DataTable)grid.DataSource).Select("TableName = 'MaterialList' AND ParameterKey = 2101").Single();
            Assert.Equal(new object[] { "Administrator", 9102, Environment.MachineName, false },
                new[] { listed["UserName"], listed["SessionID"], listed["ComputerName"], listed["IsInBatch"] });

            // The administrator answers Yes to the confirmation box.
            var yes = new Timer { Interval = 50 };
            yes.Tick += (s, e) => { foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Text == "Lock Manager").ToArray()) box.DialogResult = DialogResult.Yes; };
            yes.Start();
            presenter.DeleteData(view, new LockIDEventArgs(new ArrayList { listed["LockID"] }));
            yes.Dispose();
            Assert.Empty(((DataTable)grid.DataSource).Select("ParameterKey = 2101"));
            Assert.True(TakeLock("9103").Success);
        }
    }
}
