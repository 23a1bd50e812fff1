using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.ObjectBuilder;


namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>
    /// The permission name controls whether the shell loads this module.
    /// </summary>
    [ModulePermission("CutOptimizerModule")]
    public class Module : ModuleInit
    {
        // Constructor with dependency injection declaration
        // if we omit the ServiceDependency attribute, the RootWorkItem will be search in the descendants items
        // only. Using this attribute makes the RootWorkItem be in the container and thus injected directly.
        WorkItem _rootWorkItem;

        /// <summary>
        /// Marks which constructor ObjectBuilder uses when it creates the module.
        /// </summary>
        [InjectionConstructor]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;
        }

        public override void Load()
        {
            base.Load();

            // Instantiate only the controller for controlling this module
            ControlledWorkItem<ModuleController> workItem =
                _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            // Run builds services, toolbar, work items, menus and views; the child work item stays
            // attached to the root.
            workItem.Controller.Run();
        }
    }
}
