/*
 * Adds nothing to the shared interface workspace name constants it inherits.
 */
namespace MimeRia.Modules.Reports.Constants
{
    public class WorkspaceNames : Modules.Reports.Interface.Constants.WorkspaceNames
    {
    }
}
