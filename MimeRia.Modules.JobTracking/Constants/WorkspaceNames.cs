/*
 * Exposes the interface assembly's workspace names under this module's namespace.
 */
namespace MimeRia.Modules.JobTracking.Constants
{
    public class WorkspaceNames : MimeRia.Modules.JobTracking.Interface.Constants.WorkspaceNames
    {
    }
}
