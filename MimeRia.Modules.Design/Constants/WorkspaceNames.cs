/*
 * Inherits the interface WorkspaceNames class unchanged, adding no members of its own.
 */
using MimeRia.Modules.Design.Interface.Constants;

namespace MimeRia.Modules.Design.Constants
{
    public class WorkspaceNames : Interface.Constants.WorkspaceNames
    {
    }
}
