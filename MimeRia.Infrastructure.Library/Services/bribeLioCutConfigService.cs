using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// The cut configuration being edited: one entry per setting key (or Configs field name), its
    /// NewValue and NewDefaultValue first taken from the user's settings (ConfigValueFacade).
    /// </summary>
    public partial class bribeLioCutConfigService : RenvoRaConfigService
    {
        private readonly Dictionary<string, CutConfigValue> values = new Dictionary<string, CutConfigValue>();

        public CutConfigValue GetConfigValue(string name)
        {
            CutConfigValue value;
            var item = MimeRia.Infrastructure.Interface.Constants.Configs.ISFT.MatchString(name);
            if (item != null) name = item.Name;
            if (!values.TryGetValue(name, out value))
            {
                ConfigValue setting = ConfigValueFacade.GetInstance().GetConfigValue(name);
                value = CutConfigValue.GetInstance();
                value.NewName = setting.Key;
                value.NewValue = setting.Value;
                value.NewDefaultValue = setting.DefaultValue;
                values.Add(name, value);
            }
            return value;
        }
    }
}
