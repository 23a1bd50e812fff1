/*
 * Exposes the infrastructure command names under this module's namespace, adding none.
 */
namespace MimeRia.Modules.CutConfig.Interface.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
