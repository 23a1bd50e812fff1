/*
 * Module entry point loaded by the composite UI host. The root WorkItem is injected through the
 * constructor. Load creates a child ControlledWorkItem and runs its ModuleController, which sets
 * up the module's services, menus, work item and views.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.CutConfig;
using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Modules.CutConfig.Constants;

namespace MimeRia.Modules.CutConfig
{
    public class Module : ModuleInit
    {
        WorkItem _rootWorkItem;

        /// <summary>
        /// InjectionConstructor tells ObjectBuilder to use this constructor and supply the root
        /// WorkItem as a service dependency.
        /// </summary>
        [InjectionConstructor]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;        
        }

        /// <summary>
        /// Creates, starts, and runs the main module controller.
        /// </summary>
        public override void Load()
        {
            base.Load();

            // AddNew builds the child, adds it to the root's WorkItems and creates its
            // ModuleController.
            ControlledWorkItem<ModuleController> moduleWorkItem
                = this._rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
                       
            moduleWorkItem.Controller.Run();
        }
    }
}
