/*
 * Defines the command names that the Reports module binds its handlers to, on top of the shared
 * interface constants.
 */
namespace MimeRia.Modules.Reports.Constants
{
    public class CommandNames : Modules.Reports.Interface.Constants.CommandNames
    {
        public const string Reports = "Reports";
        public const string DesignReports = "DesignReports";
    }
}
