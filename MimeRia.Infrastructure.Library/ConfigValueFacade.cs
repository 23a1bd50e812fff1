using System.Collections.Generic;
using System.Xml;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.PersistenceManager.ConfigManager;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// The logged-in user's settings: the document stored with the user (ConfigXmlValues rows of
    /// key, value and default), else the defaults of Configs; a setting is asked for by its key
    /// (Configs.X.Name) or by its Configs field name.
    /// </summary>
    public class ConfigValueFacade
    {
        public delegate void RefreshGlobalSetting_Delegate();

        private static readonly ConfigValueFacade instance = new ConfigValueFacade();
        private readonly Dictionary<string, ConfigValue> values = new Dictionary<string, ConfigValue>();

        public static ConfigValueFacade GetInstance()
        {
            return instance;
        }

        public XmlDataDocument DataDocument { get; private set; }

        /// <summary>What RefreshAllGlobalSetting calls once settings that others keep copies of have changed.</summary>
        public RefreshGlobalSetting_Delegate RefreshGlobalSetting { get; set; }

        public void LoadConfig()
        {
            XmlDataDocument document = new ConfigPersistenceManager().GetCurrentUserConfig();
            if (document == null)
            {
                ConfigXmlValues defaults = new ConfigXmlValues();
                for (var items = Configs.ISFT.Enumerator(); items.MoveNext(); )
                {
                    ISFT item = (ISFT)items.Current;
                    defaults.ConfigValue.AddConfigValueRow(item.Name, item.Tag as string, item.Tag as string);
                }
                defaults.AcceptChanges();
                document = new XmlDataDocument(defaults);
            }
            DataDocument = document;
            SynchronizeXMLDataDocumentWithNewRootConfigValue();
        }

        /// <summary>Takes the values anew from DataDocument (after it was changed).</summary>
        public void SynchronizeXMLDataDocumentWithNewRootConfigValue()
        {
            values.Clear();
            foreach (ConfigXmlValues.ConfigValueRow row in ((ConfigXmlValues)DataDocument.DataSet).ConfigValue)
            {
                ConfigValue value = new ConfigValue();
                value.Key = value.FullPathKey = row.Key;
                value.Value = row.Value;
                value.DefaultValue = row.DefaultValue;
                values[row.Key] = value;
            }
        }

        /// <summary>The setting of that key or Configs field name; one the document lacks has its Configs default.</summary>
        public ConfigValue GetConfigValue(string name)
        {
            if (DataDocument == null)
                LoadConfig();
            ISFT item = Configs.ISFT.MatchString(name);
            // A setting is also asked for by its path (its Description).
            for (var items = Configs.ISFT.Enumerator(); item == null && items.MoveNext(); )
                if (((ISFT)items.Current).Description == name) item = (ISFT)items.Current;
            string key = item == null ? name : item.Name;
            ConfigValue value;
            if (!values.TryGetValue(key, out value))
            {
                value = new ConfigValue();
                value.Key = value.FullPathKey = key;
                for (var items = Configs.ISFT.Enumerator(); items.MoveNext(); )
                    if (((ISFT)items.Current).Name == key)
                        value.Value = value.DefaultValue = ((ISFT)items.Current).Tag as string;
                values[key] = value;
            }
            return value;
        }

        public void RefreshAllGlobalSetting()
        {
            if (RefreshGlobalSetting != null)
                RefreshGlobalSetting();
        }
    }
}
