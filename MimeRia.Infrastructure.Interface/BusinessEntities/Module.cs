/*
 * CompositeUI module class: ObjectBuilder calls the InjectionConstructor with the root WorkItem
 * and the config service, which it stores in fields, and Load only runs the base ModuleInit
 * loading.
 */
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Services;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [ModulePermission("BusinessEntityModule")]
    public class Module : ModuleInit
    {
        private WorkItem _rootWorkItem;
        private IiLevelConfigService _configService;

        [InjectionConstructor()]
        public Module([ServiceDependency] WorkItem rootWorkItem,
                       [ServiceDependency] IiLevelConfigService configService)
        {
            _rootWorkItem = rootWorkItem;
            _configService = configService;
        }

        public override void Load()
        {
            base.Load();
        }


    }
}
