/*
 * Module entry point, gated by the TrackingModule permission: on load it creates a child work item
 * under the root work item and runs its ModuleController, which builds the module's UI.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI.Commands;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.UIElements;

namespace MimeRia.Modules.JobTracking
{
    [ModulePermission("TrackingModule")]
    public class Module : ModuleInit
    {
        WorkItem _rootWorkItem;

        [InjectionConstructor]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;
        }

        public override void Load()
        {
            base.Load();
            // The controller is created with the child work item, so Run works within that work
            // item.
            ControlledWorkItem<ModuleController> childWorkItem = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            childWorkItem.Controller.Run();
        }
    }
}
