/*
 * Exposes the infrastructure workspace names under this module's namespace, adding none.
 */
namespace MimeRia.Modules.CutConfig.Interface.Constants
{
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
