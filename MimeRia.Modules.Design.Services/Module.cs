/*
 * Defines the CompositeUI module entry point for the design services. It stores the injected root
 * work item, and its Load only runs the base module loading.
 */
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Design.Services
{
    public class Module : ModuleInit
    {
        private WorkItem _rootWorkItem;

        /// <summary>
        /// The module loader builds the module through this constructor and passes in the root work
        /// item as a service dependency.
        /// </summary>
        [InjectionConstructor]
        public Module([ServiceDependency]WorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;
        }

        public override void Load()
        {
            base.Load();
        }
    }
}
