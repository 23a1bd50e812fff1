/*
 * Module entry point: ObjectBuilder builds it through the marked constructor and injects the
 * bribeLioWorkItem service, which Load later uses to register services.
 */
using Microsoft.Practices.CompositeUI;

using MimeRia.Modules.SharedServices.Services;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.SharedServices.Services
{
    public class Module : ModuleInit
    {
        private bribeLioWorkItem _rootWorkItem;

        [InjectionConstructor]
        public Module([ServiceDependency]bribeLioWorkItem rootWorkItem)
        {
            _rootWorkItem = rootWorkItem;
        }

        public override void Load()
        {
            base.Load();
            // Runs only after base.Load and passes the fixed "SharedServices" argument.
            _rootWorkItem.RegisterService.RegisterAllServices("SharedServices");
        }
    }
}
