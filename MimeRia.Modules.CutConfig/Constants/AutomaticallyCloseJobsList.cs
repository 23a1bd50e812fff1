/*
 * Enumerates the options for closing jobs automatically, each carrying a display text through
 * DescriptionAttribute.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Modules.CutConfig.Constants
{
    public enum AutomaticallyCloseJobsList
    {
        #region AutomaticallyClose

        /// <summary>
        /// Never is value 0, so it is the enum's default.
        /// </summary>
        [DescriptionAttribute("Never")]
        Never,
        [DescriptionAttribute("After Batch Optimized")]
        AfterBatchOptimized,
        [DescriptionAttribute("After Workflow Completed")]
        AfterWorkflowCompleted

        #endregion
    }
}
