/*
 * Adds no members of its own, so this module's namespace reuses the infrastructure base class's
 * command names.
 */
namespace MimeRia.Modules.WorkflowSetup.Interface.Constants
{
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
