/*
 * Starts the lock manager module: the root work item is injected through the constructor, and Load
 * adds a child work item controlled by ModuleController to it and runs that controller.
 */
using Microsoft.Practices.CompositeUI; 
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface; 

namespace MimeRia.Modules.LockManager
{
    public class Module : ModuleInit
    {
        private WorkItem _rootWorkItem = null;

        #region Constructors
        [InjectionConstructor]	
		public Module([ServiceDependency]WorkItem rootWorkItem)
		{
			_rootWorkItem = rootWorkItem;
		}
		#endregion

		public override void Load()
		{
			base.Load ();

			ControlledWorkItem<ModuleController> moduleWorkItemController = 
				_rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>> ();
			moduleWorkItemController. Controller.Run ();
		}
    }
}
