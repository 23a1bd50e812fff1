/*
 * Re-exposes the shared workspace name constants under this module's namespace by inheriting them
 * unchanged.
 */
using MimeRia.Modules.CutConfig.Interface.Constants;

namespace MimeRia.Modules.CutConfig.Constants
{
    public class WorkspaceNames : Interface.Constants.WorkspaceNames
    {
    }
}
