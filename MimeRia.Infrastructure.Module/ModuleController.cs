/*
 * Sets up this module's work item when Run is called. Run performs its setup steps in a fixed
 * order: services first, then the menu and tool strip extensions, then views. Anything AddServices
 * registers is therefore in place before the user interface steps run.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Utility;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Module.Services;

namespace MimeRia.Infrastructure.Module
{
    public class ModuleController : WorkItemController
    {
        public override void  Run()
        {
            AddServices();
 	        ExtendMenu();
            ExtendToolStrip();
            AddViews();
        }

        private void AddServices()
        {
        }

        private void ExtendMenu()
        {
        }

        private void ExtendToolStrip()
        {
        }

        private void AddViews()
        {
        }
    }
}
