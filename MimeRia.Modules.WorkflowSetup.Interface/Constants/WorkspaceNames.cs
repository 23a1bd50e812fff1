/*
 * Adds no members of its own, so this module's namespace reuses the infrastructure base class's
 * workspace names.
 */
namespace MimeRia.Modules.WorkflowSetup.Interface.Constants
{
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
