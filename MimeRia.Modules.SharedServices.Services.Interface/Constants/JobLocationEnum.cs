/*
 * Lists eleven job locations, each with a Description label: Basement and four floors come first,
 * then the other categories.
 */
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Modules.SharedServices.Services.Interface.Constants
{
    public enum JobLocationEnum
    {
        [Description("Basement")]
        Basement,
        [Description("First Floor")]
        FirstFloor,
        [Description("Second Floor")]
        SecondFloor,
        [Description("Third Floor")]
        ThirdFloor,
        [Description("Fourth Floor")]
        FourthFloor,
        /// <summary>
        /// Values are implicit, from 0 for Basement through 10 for Misc, so inserting a member
        /// mid-list shifts every later value.
        /// </summary>
        [Description("Loose Lumber")]
        LooseLumber,
        [Description("Other")]
        Other,
        [Description("Steel")]
        Steel,
        [Description("Stairs")]
        Stairs,
        [Description("Trusses")]
        Trusses,
        [Description("Misc")]
        Misc
    }
}
