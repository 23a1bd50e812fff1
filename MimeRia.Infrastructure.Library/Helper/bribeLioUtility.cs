using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Reflection;
using System.Xml.Serialization;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Library.Helper
{
    /// <summary>What the login form and the process filters remember between runs, kept per user.</summary>
    public class UserSettings
    {
        public string LastLoginUserName { get; set; }
        public string LastLoginPassword { get; set; }
        public string DBServerName { get; set; }
        public bool IsRememberPasswordChecked { get; set; }
        /// <summary>The ProcessIDs that the schedule's and the tracking's process filters leave unchecked.</summary>
        public List<int> ScheduleUncheckedProcesses { get; set; } = new List<int>();
        public List<int> TrackingUncheckedProcesses { get; set; } = new List<int>();
    }

    public static partial class bribeLioUtility
    {
        private static bribeLioWorkItem levelWorkItem;

        /// <summary>The root work item service, set by the shell once it is added.</summary>
        public static void SetLevelWorkItem(bribeLioWorkItem workItem)
        {
            levelWorkItem = workItem;
        }

        public static bribeLioWorkItem GetiLevelWorkItem()
        {
            return levelWorkItem;
        }

        /// <summary>The member's Description text, else its name.</summary>
        public static string GetEnumDescription(Enum value)
        {
            FieldInfo field = value.GetType().GetField(value.ToString());
            DescriptionAttribute description = field == null ? null : (DescriptionAttribute)Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute));
            return description == null ? value.ToString() : description.Value;
        }

        private static string UserSettingsFile
        {
            get { return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MimeRia", "UserSettings.xml"); }
        }

        /// <summary>The saved settings, or empty ones before the first login.</summary>
        public static UserSettings GetUserSettings()
        {
            if (!File.Exists(UserSettingsFile))
                return new UserSettings();
            using (Stream stream = File.OpenRead(UserSettingsFile))
                return (UserSettings)new XmlSerializer(typeof(UserSettings)).Deserialize(stream);
        }

        public static void SaveUserSettings(UserSettings settings)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(UserSettingsFile));
            using (Stream stream = File.Create(UserSettingsFile))
                new XmlSerializer(typeof(UserSettings)).Serialize(stream, settings);
        }

        /// <summary>Points the appSettings dsn at the given database server (its Data Source part); an empty name keeps it.</summary>
        public static void ConfigureConnectionString(string serverName)
        {
            if (string.IsNullOrEmpty(serverName))
                return;
            SqlConnectionStringBuilder dsn = new SqlConnectionStringBuilder(ConfigurationManager.AppSettings["dsn"]);
            if (dsn.DataSource != serverName)
            {
                dsn.DataSource = serverName;
                ResetConnectionString(dsn.ConnectionString);
            }
        }

        /// <summary>Sets the appSettings dsn (in the program's config file) to the given connection string.</summary>
        public static void ResetConnectionString(string connectionString)
        {
            if (ConfigurationManager.AppSettings["dsn"] == connectionString)
                return;
            Configuration config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);
            config.AppSettings.Settings.Remove("dsn");
            config.AppSettings.Settings.Add("dsn", connectionString);
            config.Save(ConfigurationSaveMode.Modified);
            ConfigurationManager.RefreshSection("appSettings");
            // Mono's RefreshSection keeps the configuration it read at start; drop it so the next read sees the file.
            object system = typeof(ConfigurationManager).GetField("configSystem", BindingFlags.Static | BindingFlags.NonPublic)?.GetValue(null);
            system?.GetType().GetField("cfg", BindingFlags.Instance | BindingFlags.NonPublic)?.SetValue(system, null);
        }
    }
}
