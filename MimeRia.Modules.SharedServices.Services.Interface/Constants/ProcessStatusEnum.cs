/*
 * Lists four process states, each with a Description label, declared as NotStarted (0), Waiting
 * (1), InProgress (2) and Completed (3).
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public enum ProcessStatusEnum
    {
        [Description("Not Started")]
        NotStarted,
        [Description("Waiting")]
        Waiting,
        [Description("In Progress")]
        InProgress,
        [Description("Completed")]
        Completed
    }
}
