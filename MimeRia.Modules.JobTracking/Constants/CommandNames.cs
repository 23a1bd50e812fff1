/*
 * Command name strings for the job tracking context menus, added to those inherited from the
 * interface assembly's CommandNames; each constant's value equals its own name.
 */
using MimeRia.Modules.JobTracking.Interface.Constants;

namespace MimeRia.Modules.JobTracking.Constants
{
    public class CommandNames : MimeRia.Modules.JobTracking.Interface.Constants.CommandNames
    {
        public class ContextMenu
        {
            public const string TrackingTreeSelectAll = "TrackingTreeSelectAll";
            public const string TrackingTreeDeSelectAll = "TrackingTreeDeSelectAll";
            public const string ProcessTrackingGridExpandAll = "ProcessTrackingGridExpandAll";
            public const string ProcessTrackingGridCollapseAll = "ProcessTrackingGridCollapseAll";
        }
    }
}
