/*
 * Empty subclass; module code reaches inherited workspace-name members through this namespace.
 */
namespace MimeRia.Modules.JobTracking.Interface.Constants
{
    public class WorkspaceNames: MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
