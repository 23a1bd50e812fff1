/*
 * Exposes the module's compiled resources through one ResourceManager, created lazily from the
 * assembly holding this class.
 */
using System.Resources;

namespace MimeRia.Modules.CutConfig.Properties
{
    /// <summary>The module's resources (Resources.resx).</summary>
    internal static class Resources
    {
        private static ResourceManager resourceManager;

        internal static ResourceManager ResourceManager
        {
            // Built on the first read and reused after that.
            get { return resourceManager ?? (resourceManager = new ResourceManager("MimeRia.Modules.CutConfig.Properties.Resources", typeof(Resources).Assembly)); }
        }
    }
}
