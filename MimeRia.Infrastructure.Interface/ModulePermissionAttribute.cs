using System;

namespace MimeRia.Infrastructure.Interface
{
    /// <summary>
    /// Names the permission under which a module is loaded.
    /// </summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class ModulePermissionAttribute : Attribute
    {
        private readonly string moduleName;

        public ModulePermissionAttribute(string moduleName)
        {
            this.moduleName = moduleName;
        }

        public string ModuleName
        {
            get { return moduleName; }
        }
    }
}
