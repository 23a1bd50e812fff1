/*
 * Sets up a module at startup: it builds the shell menus for one name, registers a child work item
 * under a string key, and creates four views inside that child. AddViews reaches the child through
 * WorkflowWorkItem, so AddWorkItems must run before it.
 */
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI;

using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.WorkflowSetup
{
    public class ModuleController : WorkItemController
    {

        public override void Run()
        {
            ExtendMenu();
            AddServices();
            AddWorkItems();
            ExtendToolStrip();
            AddViews();
        }

        void AddWorkItems()
        {
            WorkItem.WorkItems.AddNew<WorkflowSetupWorkItem>("WorkflowSetupWorkItem");
        }
        public WorkflowSetupWorkItem WorkflowWorkItem
        {
            // Looks the child up on every access; the key must match the one used in AddWorkItems.
            get { return WorkItem.WorkItems.Get<WorkflowSetupWorkItem>("WorkflowSetupWorkItem"); }
        }
        void AddServices()
        {
        }

        void ExtendMenu()
        {
            WorkItem.ShellService.BuildAllMenus("WorkflowSetup");
        }

        void ExtendToolStrip()
        {
        }


        void AddViews()
        {
            // Each view is created in the child work item, not this controller's own, keyed by its
            // type name.
            WorkflowWorkItem.SmartParts.AddNew<OpenWorkflowDialog>("OpenWorkflowDialog");
            WorkflowWorkItem.SmartParts.AddNew<WorkflowSetup>("WorkflowSetup");
            WorkflowWorkItem.SmartParts.AddNew<ManageLookUpTables>("ManageLookUpTables");
            WorkflowWorkItem.SmartParts.AddNew<JobTypesView>("JobTypesView");
        }

    }
}
