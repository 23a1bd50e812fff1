/*
 * Makes the shared infrastructure command name constants available under this module's namespace.
 */
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.Design.Services.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
