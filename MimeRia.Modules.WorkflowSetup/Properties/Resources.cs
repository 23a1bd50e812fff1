/*
 * Gives typed access to three bitmaps in the module's embedded resources through one
 * ResourceManager created on first use.
 */
using System.Drawing;
using System.Resources;

namespace MimeRia.Modules.WorkflowSetup.Properties
{
    /// <summary>The module's images (Resources.resx).</summary>
    internal static class Resources
    {
        private static ResourceManager resourceManager;

        internal static ResourceManager ResourceManager
        {
            get { return resourceManager ?? (resourceManager = new ResourceManager("MimeRia.Modules.WorkflowSetup.Properties.Resources", typeof(Resources).Assembly)); }
        }

        /// <summary>
        /// GetObject returns null for a name the resources lack, and the cast passes that null on.
        /// </summary>
        internal static Bitmap Relationship { get { return (Bitmap)ResourceManager.GetObject("Relationship"); } }
        internal static Bitmap Process_remove { get { return (Bitmap)ResourceManager.GetObject("Process_remove"); } }
        internal static Bitmap Print { get { return (Bitmap)ResourceManager.GetObject("Print"); } }
    }
}
