/*
 * Lets any code element carry one string key, fixed by the constructor and read back through Key.
 */
using System;
using System.Linq;

namespace MimeRia.Modules.CutConfig.Interface
{
    [AttributeUsage(AttributeTargets.All)]
    public class ConfigKeyAttribute:Attribute
    {
        private string key = string.Empty;
        public ConfigKeyAttribute(string key)
        {
            this.key = key;
        }

        public string Key
        {
            get { return key; }
        }
    }
}
