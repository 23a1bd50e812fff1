using System.Drawing;
using System.Resources;

namespace MimeRia.Modules.JobScheduling.Properties
{
    /// <summary>The schedule's images (Resource1.resx): process status blocks and the batch block.</summary>
    internal class Resource1
    {
        private static ResourceManager resourceMan;

        internal static ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new ResourceManager("MimeRia.Modules.JobScheduling.Properties.Resource1", typeof(Resource1).Assembly);
                return resourceMan;
            }
        }

        internal static Bitmap StatusCompleted { get { return (Bitmap)ResourceManager.GetObject("StatusCompleted"); } }
        internal static Bitmap StatusReady { get { return (Bitmap)ResourceManager.GetObject("StatusReady"); } }
        internal static Bitmap StatusNotReady { get { return (Bitmap)ResourceManager.GetObject("StatusNotReady"); } }
        internal static Bitmap GreenBck { get { return (Bitmap)ResourceManager.GetObject("GreenBck"); } }
    }
}
