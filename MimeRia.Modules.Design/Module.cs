using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Design
{
    public class Module : ModuleInit
    {
        private WorkItem _rootWorkItem;

		/// <summary>
		/// Initializes a new instance of the Module class
		/// </summary>
		/// <param name="rootWorkItem">The root work item.</param>
		/// <remarks>
		/// The <see cref="T:Microsoft.Practices.ObjectBuilder.InjectionConstructor"/> 
		/// attribute indicates to the constructor builder that it should be used for the creation of the class.
		/// </remarks>
        [InjectionConstructor()]
        public Module([ServiceDependency] WorkItem rootWorkItem)
        {
            // The root work item is kept until Load, which needs it.
            _rootWorkItem = rootWorkItem;
        }

        /// <summary>
        /// Adds this module's controlled work item under the root work item. Its controller then
        /// registers services, work items and views.
        /// </summary>
        public override void Load()
        {
            base.Load();
            ControlledWorkItem<ModuleController> moduleWorkItem = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            moduleWorkItem.Controller.Run();
        }
    }
}
