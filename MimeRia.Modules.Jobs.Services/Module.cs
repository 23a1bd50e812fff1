/*
 * Composite UI module initializer: the object builder injects the root work item through the
 * constructor, and Load later uses it to register services under "Jobs".
 */
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.Services;

namespace MimeRia.Modules.Jobs.Services
{
    public class Module : ModuleInit
    {
        private MimeRia.Infrastructure.Interface.bribeLioWorkItem _rootWorkItem;

        [InjectionConstructor]
        public Module(
            [ServiceDependency]
            MimeRia.Infrastructure.Interface.bribeLioWorkItem rootWorkItem)
            :
            base()
        {
            // Kept so that Load, which runs after construction, can reach the registrar.
            _rootWorkItem = rootWorkItem;
        }
        public override void Load()
        {
            base.Load();
            _rootWorkItem.RegisterService.RegisterAllServices("Jobs");
        }
    }

}
