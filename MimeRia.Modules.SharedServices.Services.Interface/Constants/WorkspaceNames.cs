/*
 * Makes the infrastructure WorkspaceNames members reachable under this module's namespace through
 * inheritance.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public class WorkspaceNames: MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
