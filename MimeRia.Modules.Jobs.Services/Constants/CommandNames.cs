/*
 * Inherits everything from the shared infrastructure command names and adds no members.
 */
namespace MimeRia.Modules.Jobs.Services.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
