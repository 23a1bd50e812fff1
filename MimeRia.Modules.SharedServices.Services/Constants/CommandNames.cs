/*
 * Re-exposes the inherited command name constants in this namespace, adding none.
 */
namespace MimeRia.Modules.SharedServices.Services.Constants
{
    public class CommandNames : Interface.Constants.CommandNames
    {
    }
}
