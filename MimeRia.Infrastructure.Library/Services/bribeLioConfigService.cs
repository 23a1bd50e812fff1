/*
 * Deserializes the XML settings file from the program's base directory on the first GetConfig call
 * and hands back that same object on every later call. The message box, register, shell and
 * validation services read their messages, services, UI elements and rules from it.
 */
using System;
using System.IO;
using System.Xml.Serialization;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>Reads bribeLioConfigSettings.xml beside the program once, through the schema classes.</summary>
    public partial class bribeLioConfigService : IiLevelConfigService
    {
        private bribeLioConfigSettings config;

        public bribeLioConfigSettings GetConfig()
        {
            // A missing or malformed file throws here and leaves config null, so the next call
            // reads the file again.
            if (config == null)
                using (Stream stream = File.OpenRead(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, bribeLioConstants.ConfigFilePath)))
                    config = (bribeLioConfigSettings)new XmlSerializer(typeof(bribeLioConfigSettings)).Deserialize(stream);
            return config;
        }
    }
}
