/*
 * String keys naming job and tree-node error conditions. Each constant's value equals its own
 * name.
 */
namespace MimeRia.Modules.Jobs.Interface.Constants
{
    public class ExceptionMessageIDs
    {
        public const string JobDeletedAlready = "JobDeletedAlready";
        public const string JobManagerReadError = "JobManagerReadError";
        public const string JobMovedFromSite = "JobMovedFromSite";
        public const string EntityMoved = "EntityMoved";
        public const string CannotBeDeleted = "CannotBeDeleted";
        public const string NodeDeletedAlready = "NodeDeletedAlready";
        public const string NodeMoved = "NodeMoved";
        public const string SelectedNodeStale = "SelectedNodeStale";
    }
}
