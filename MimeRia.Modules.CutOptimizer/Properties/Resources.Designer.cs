namespace MimeRia.Modules.CutOptimizer.Properties {
    /// <summary>The module's images (Properties/Resources.resx).</summary>
    internal class Resources {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (resourceMan == null)
                    resourceMan = new global::System.Resources.ResourceManager("MimeRia.Modules.CutOptimizer.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static System.Drawing.Bitmap CutOptimizer {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("CutOptimizer"); }
        }
    }
}
