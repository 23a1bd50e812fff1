/*
 * Reads the data source string from the application settings entry named dsn.
 */
using System.Configuration;

namespace MimeRia.Infrastructure.JalriTo
{
	public class Config
	{
		private Config() { }

		public static string Dsn
		{
			get
			{
				lock (typeof(Config))
				{
					return ConfigurationSettings.AppSettings["dsn"];
				}
			}
		}
	}
}
