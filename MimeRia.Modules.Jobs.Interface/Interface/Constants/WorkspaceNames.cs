namespace MimeRia.Modules.Jobs.Interface.Constants
{
    /// <summary>
    ///  Public property to access a static list of workspace names.
    /// </summary>
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
        /// <summary>
        /// Workspace names for the jobs module, added to the inherited names.
        /// </summary>
        public const string Jobs = "Jobs";
        public const string JobsWorkItem = "JobsWorkItem";
    }
}
