/*
 * Sets up the lock manager module inside its own work item: Run registers the module's services,
 * builds its menus, extends the tool strip and adds the lock manager view, in that order.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Configuration;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Utility;
using System.Windows.Forms;
using MimeRia.Modules.LockManager;
using MimeRia.Infrastructure.Interface;
 

namespace MimeRia.Modules.LockManager
{
	public class ModuleController : WorkItemController 
	{
		public override void Run()
		{
			AddServices();
            ExtendMenu();
			ExtendToolStrip();
            AddViews();
        }

		#region Private Methods

		private void AddServices()
		{
            WorkItem.RegisterService.RegisterAllServices("LockManager");
        }

		private void ExtendMenu()
		{
			WorkItem.ShellService.BuildAllMenus ("LockManager");
		}

		private void ExtendToolStrip()
		{
		}

        private void AddViews()
        {
            // AddNew builds the view through the work item, so its dependencies are injected, and
            // registers it under the ID "LockManagerView".
            WorkItem.SmartParts.AddNew<LockManagerView>("LockManagerView");
        }

        #endregion
	}
}
