/*
 * Enumerates the seven days of the week.
 */
namespace MimeRia.Modules.CutConfig.Constants
{
    public enum FirstDayOfWeekList
    {
        #region FirstDayOfWeek

        /// <summary>
        /// Sunday is 0 through Saturday 6, the same numbering as System.DayOfWeek.
        /// </summary>
        Sunday,
        Monday,
        Tuesday,
        Wednesday,
        Thursday,
        Friday,
        Saturday,

        #endregion FirstDayOfWeek

    }
}
