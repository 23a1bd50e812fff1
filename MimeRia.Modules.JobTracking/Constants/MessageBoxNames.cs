/*
 * Message box name key for a failed process filter save.
 */
namespace MimeRia.Modules.JobTracking.Constants
{
    public class MessageBoxNames
    {
        public const string UnableToSaveProcessFilter = "UnableToSaveProcessFilter";
    }
}
