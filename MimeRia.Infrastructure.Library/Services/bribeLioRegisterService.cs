using System;
using System.IO;
using System.Reflection;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Adds the services that bribeLioConfigSettings.xml lists for a module, in file order: each
    /// InstanceClass (from ClassPhysicalPath) is built and registered as its InterfaceType (from
    /// InterfacePhysicalPath) in the work item named WorkItemId, else in the root work item. Paths
    /// are assembly files beside the program; without one the type is looked for in the loaded assemblies.
    /// </summary>
    public class bribeLioRegisterService : IiLevelRegisterService
    {
        private readonly WorkItem rootWorkItem;
        private readonly IiLevelConfigService configService;

        [InjectionConstructor]
        public bribeLioRegisterService([ServiceDependency] WorkItem rootWorkItem, [ServiceDependency] IiLevelConfigService configService)
        {
            this.rootWorkItem = rootWorkItem;
            this.configService = configService;
        }

        public void RegisterAllServices(string moduleName)
        {
            foreach (Service service in configService.GetConfig().bribeLioServices)
            {
                if (service.ModuleName != moduleName)
                    continue;
                Type interfaceType = LoadType(service.InterfaceType, service.InterfacePhysicalPath);
                WorkItem workItem = string.IsNullOrEmpty(service.WorkItemId) ? rootWorkItem : FindWorkItem(rootWorkItem, service.WorkItemId) ?? rootWorkItem;
                if (workItem.Services.Get(interfaceType) == null)
                    workItem.Services.AddNew(LoadType(service.InstanceClass, service.ClassPhysicalPath), interfaceType);
            }
        }

        private static Type LoadType(string typeName, string assemblyFile)
        {
            if (!string.IsNullOrEmpty(assemblyFile))
                return Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, assemblyFile)).GetType(typeName, true);
            Type type = Type.GetType(typeName);
            foreach (Assembly assembly in AppDomain.CurrentDomain.GetAssemblies())
                type = type ?? assembly.GetType(typeName);
            if (type == null)
                throw new TypeLoadException("The service type " + typeName + " is in no loaded assembly.");
            return type;
        }

        internal static WorkItem FindWorkItem(WorkItem parent, string id)
        {
            WorkItem found = parent.WorkItems.Get(id);
            if (found != null)
                return found;
            foreach (var child in parent.WorkItems)
                if ((found = FindWorkItem(child.Value, id)) != null)
                    return found;
            return null;
        }
    }
}
