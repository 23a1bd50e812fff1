using System;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Users.Interface.Constants;
using MimeRia.Modules.Users.Views;

namespace MimeRia.Modules.Users
{
    /// <summary>Registers the Users services, builds the module's User Manager menu item and adds the user manager work item; that item's command opens its dialog.</summary>
    public class ModuleController : WorkItemController
    {
        private UserManagerWorkItem userManagerWorkItem;

        public override void Run()
        {
            WorkItem.RegisterService.RegisterAllServices("Users");
            WorkItem.ShellService.BuildAllMenus("Users");
            userManagerWorkItem = WorkItem.WorkItems.AddNew<UserManagerWorkItem>("UserManagerWorkItem");
        }

        [CommandHandler(CommandNames.UserManager)]
        public void OnUserManager(object sender, EventArgs e)
        {
            // The dialogs are made once, in the user manager work item, where the views find them by type.
            if (userManagerWorkItem.SmartParts.FindByType<FrmUserManager>().Count == 0)
            {
                userManagerWorkItem.SmartParts.AddNew<FrmUserProperties>();
                userManagerWorkItem.SmartParts.AddNew<FrmGroupProperties>();
                userManagerWorkItem.SmartParts.AddNew<FrmAddUserToGroup>();
                userManagerWorkItem.SmartParts.AddNew<FrmAddGroupToUser>();
                userManagerWorkItem.SmartParts.AddNew<FrmUserManager>();
            }
            userManagerWorkItem.SmartParts.FindByType<FrmUserManager>()[0].ShowDialog();
        }
    }
}
