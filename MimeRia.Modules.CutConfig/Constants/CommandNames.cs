/*
 * Re-exposes the shared command name constants under this module's namespace by inheriting them
 * unchanged.
 */
using MimeRia.Modules.CutConfig.Interface.Constants;

namespace MimeRia.Modules.CutConfig.Constants
{
    public class CommandNames : Interface.Constants.CommandNames
    {
    }
}
