/*
 * Empty subclass of the infrastructure WorkspaceNames; inventory code gets its inherited members
 * unchanged.
 */
namespace MimeRia.Modules.Inventory.Interface.Constants
{
    public class WorkspaceNames : Infrastructure.Interface.Constants.WorkspaceNames
    {
        public WorkspaceNames()
        { 
        }
    }
}
