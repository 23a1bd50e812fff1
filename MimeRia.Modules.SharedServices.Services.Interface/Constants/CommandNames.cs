/*
 * Makes the infrastructure CommandNames members reachable under this module's namespace through
 * inheritance.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
