using System;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.Services;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        /// <summary>The folder the program runs from, without a closing separator.</summary>
        public static string GetApplicationDirectory()
        {
            return AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/', '\\');
        }

        /// <summary>The bribeLioAppSettings of bribeLioConfigSettings.xml.</summary>
        public static bribeLioAppSettings GetAppSettings()
        {
            return new bribeLioConfigService().GetConfig().bribeLioAppSettings;
        }
    }
}
