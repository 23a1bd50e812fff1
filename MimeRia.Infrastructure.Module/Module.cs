/*
 * Loads the module by creating a child work item with a ModuleController under the injected root
 * work item and running that controller. The permission name on the attribute is also one of the
 * module names checked in the login service's policy filter.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Module
{
    /// <summary>
    /// Marks the module with the permission name "LoginModule", which the login policy filter
    /// checks for a Load value of false.
    /// </summary>
    [ModulePermission("LoginModule")]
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

            // The controlled work item is added to the root work item's children, so it has access
            // to the root's services.
            ControlledWorkItem<ModuleController>
                controllableWorkItem = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            controllableWorkItem.Controller.Run();
        }
    }
}
