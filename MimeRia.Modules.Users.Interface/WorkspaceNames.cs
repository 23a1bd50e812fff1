/*
 * Adds nothing to the infrastructure base; inherited static members are reachable through this
 * type.
 */
using MimeRia.Infrastructure.Interface.Constants;



namespace MimeRia.Modules.Users.Interface.Constants
{
    public class WorkspaceNames : Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
