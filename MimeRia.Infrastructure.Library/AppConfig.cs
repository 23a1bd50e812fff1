using System.Collections.Specialized;
using System.Configuration;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// Named lists of the program's config file: each property reads the section of its own name
    /// (a NameValueSectionHandler section of &lt;add key value&gt; entries); a missing section is empty.
    /// </summary>
    public class AppConfig
    {
        private static readonly AppConfig instance = new AppConfig();

        public static AppConfig GetInstance()
        {
            return instance;
        }

        public NameValueCollection XmlFilenames { get { return Section("XmlFilenames"); } }
        public NameValueCollection XmlDataLocations { get { return Section("XmlDataLocations"); } }
        public NameValueCollection ImportFileExtensions { get { return Section("ImportFileExtensions"); } }
        public NameValueCollection OpenDesignDrawingDialog { get { return Section("OpenDesignDrawingDialog"); } }
        public NameValueCollection AutoActions { get { return Section("AutoActions"); } }
        public NameValueCollection SawFile { get { return Section("SawFile"); } }
        public NameValueCollection WorkOrder { get { return Section("WorkOrder"); } }
        public NameValueCollection GetProductDepthWidth { get { return Section("ProductDepthWidth"); } }

        private static NameValueCollection Section(string name)
        {
            return ConfigurationManager.GetSection(name) as NameValueCollection ?? new NameValueCollection();
        }
    }
}
