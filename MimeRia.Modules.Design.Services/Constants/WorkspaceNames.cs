/*
 * Makes the shared infrastructure workspace name constants available under this module's
 * namespace.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.Design.Services.Constants
{
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
