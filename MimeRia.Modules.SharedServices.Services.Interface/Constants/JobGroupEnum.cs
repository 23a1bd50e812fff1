/*
 * Lists five job groups, each with a Description label. Values run from 0 to 4 in declaration
 * order, so reordering the members renumbers them.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public enum JobGroupEnum
    {
        [Description("Floor")]
        Floor,

        [Description("Wall")]
        Wall,

        [Description("Roof")]
        Roof,

        [Description("Whole House")]
        WholeHouse,

        [Description("Misc")]
        Misc
    }
}
