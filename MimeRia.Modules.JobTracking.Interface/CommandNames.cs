/*
 * Empty subclass; module code reaches inherited command-name members through this namespace.
 */
namespace MimeRia.Modules.JobTracking.Interface.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {

    }
}
