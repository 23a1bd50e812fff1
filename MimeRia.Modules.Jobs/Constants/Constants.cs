using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Jobs.Interface.Services;

namespace MimeRia.Modules.Jobs.Constants
{
    /// <summary>
    /// This class consolidates all command names specific to this module.
    /// </summary>
    public class CommandNames : Interface.Constants.CommandNames
    {
        /// <summary>
        /// Command name used to load the JobsManager
        /// </summary>
        public const string JobClick = "JobClick";
        /// <summary>
        /// Command name used for opening the DefineBundles Workspace (not a form)
        /// </summary>
        public const string DefineBundles = "DefineBundles";
    }

    /// <summary>
    /// This class consolidates all event topic names specific to this module.
    /// </summary>
    public class EventTopicNames : Interface.Constants.EventTopicNames
    {
    }

    /// <summary>
    /// Holds no names of its own; it exposes the shared interface names under this namespace.
    /// </summary>
    public class UIExtensionSiteNames : Interface.Constants.UIExtensionSiteNames
    {
    }

    /// <summary>
    /// DefineBundles is also a command name, but the workspace is registered under the separate id
    /// "DefineBundlesAdaptor".
    /// </summary>
    public class WorkspaceNames : Interface.Constants.WorkspaceNames
    {
        /// <summary>
        /// Command name used for opening the DefineBundles Workspace (not a form)
        /// </summary>
        public const string DefineBundles = "DefineBundlesAdaptor";
    }
}
