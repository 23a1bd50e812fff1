/*
 * Holds string constants shared across the program: the name of the XML settings file and fixed
 * keys for toolbar, menu, the design module and load, commit, delete and save.
 */
namespace MimeRia.Infrastructure.Interface.Constants
{
    public class bribeLioConstants
    {
        #region constants

        public const string ConfigFilePath = "bribeLioConfigSettings.xml";

        public const string ToolBar = "ToolBar";

        public const string Menu = "Menu";

        public const string DesignModule = "Design";

        public const string Load = "Load";

        public const string CommitAll = "CommitAll";

        public const string Delete = "Delete";

        public const string Save = "Save";

        #endregion
    }
}
