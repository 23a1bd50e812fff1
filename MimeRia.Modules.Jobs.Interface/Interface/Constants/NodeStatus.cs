/*
 * Outcome of IJobDataService.IsMovedOrDeleted for a tree node.
 */
namespace MimeRia.Modules.Jobs.Interface.Constants
{
    public enum NodeStatus
    {
        Moved,
        Deleted,
        UnChanged
    }
}
