using System.Drawing;
using System.Resources;

namespace MimeRia.Modules.JobTracking.Properties
{
    /// <summary>The module's images (Resource.resx): the process status mark and the tab images, looked up by tab title.</summary>
    internal class Resource
    {
        private static ResourceManager resourceMan;

        internal static ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new ResourceManager("MimeRia.Modules.JobTracking.Properties.Resource", typeof(Resource).Assembly);
                return resourceMan;
            }
        }

        internal static Bitmap Diamond { get { return (Bitmap)ResourceManager.GetObject("Diamond"); } }
    }
}
