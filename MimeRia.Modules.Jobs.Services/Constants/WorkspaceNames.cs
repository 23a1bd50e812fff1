/*
 * Inherits everything from the shared infrastructure workspace names and adds no members.
 */
namespace MimeRia.Modules.Jobs.Services.Constants
{
    public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
    {
    }
}
