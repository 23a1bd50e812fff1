/*
 * Module entry point, gated by the InventoryModule permission attribute. The root work item is
 * injected at construction, and Load adds a ControlledWorkItem<ModuleController> child to it and
 * runs that controller, which builds the inventory UI.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.Inventory.Constants;

namespace MimeRia.Modules.Inventory
{
    [ModulePermission("InventoryModule")]
    public class Module : ModuleInit
    {
        private WorkItem _rootWorkItem;

        [InjectionConstructor]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;
        }

        public override void Load()
        {
            base.Load();
            ControlledWorkItem<ModuleController> controlledWorkItem = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            controlledWorkItem.Controller.Run();
        }
    }
}
