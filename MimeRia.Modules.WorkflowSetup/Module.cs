using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;


using MimeRia.Infrastructure.Interface;


using System.Windows.Forms;


namespace MimeRia.Modules.WorkflowSetup
{
    public class Module : ModuleInit  
    { 
        private WorkItem _rootWorkItem; 
 
        /// <summary>
        /// The root work item is supplied by ObjectBuilder as a service dependency when the module
        /// is created.
        /// </summary>
        [InjectionConstructor]  
        public Module(
            [ServiceDependency]  WorkItem rootWorkItem) 
        { 
            this._rootWorkItem = rootWorkItem; 
        } 

        /// <summary> 
        /// The Load method is used to extend the base shell in 
        /// whichever ways are defined by specific modules 
        /// </summary> 
        public override void Load() 
        { 
            base.Load();
            // Each load adds a new child work item under the root, and its controller then builds
            // this module's menus, work items and views.
            ControlledWorkItem<ModuleController> newWorkItem = _rootWorkItem.WorkItems.AddNew<ControlledWorkItem<ModuleController>>();
            newWorkItem.Controller.Run();


        }  
    }
}
