/*
 * Re-exposes the inherited workspace name constants in this namespace, adding none.
 */
namespace MimeRia.Modules.SharedServices.Services.Constants
{
    public class WorkspaceNames : Interface.Constants.WorkspaceNames
    {
    }
}
