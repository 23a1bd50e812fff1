namespace MimeRia.Modules.CutOptimizer.Interface.Constants
{
    /// <summary>
    /// Workspace names
    /// </summary>
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {

    }
}
