namespace MimeRia.Modules.Jobs.Interface.Constants
{
    /// <summary>
    /// Command names used by the jobs module.
    /// </summary>
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {
    }
}
