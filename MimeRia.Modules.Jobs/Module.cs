using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Modules.Jobs
{
     /// <summary>
     /// The module loads only for users holding the JobManagerModule permission.
     /// </summary>
     [ModulePermission("JobManagerModule")]
	public class Module : ModuleInit
	{
		private WorkItem _rootWorkItem;

		/// <summary>
		/// Creates a new instance of Module Init.
		/// 
		/// Note: The root work item is injected into this module.  
		/// When deployed, the CAB will create the root work item for you.
		/// </summary>
		/// <param name="rootWorkItem"></param>
		[InjectionConstructor]
		public Module([ServiceDependency] WorkItem rootWorkItem)
		{
			// The root work item is kept so Load can add the module's controller under it.
			_rootWorkItem = rootWorkItem;    
		}

		/// <summary>
		/// Handles loading of the module.
		/// </summary>
		public override void Load()
		{
            // Each load adds a new controlled work item and runs its controller.
            base.Load();           
			// Get or Create a new module controller. 
			ControlledWorkItem<ModuleController> controller = _rootWorkItem.WorkItems.AddNew
                <ControlledWorkItem<ModuleController>>();

			// Initialize and start the module controller.
			controller.Controller.Run();
		}
	}
}
