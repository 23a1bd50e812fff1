namespace MimeRia.Modules.CutOptimizer.Interface.Constants
{
    /// <summary>
    /// Command names
    /// </summary>
    /// <remarks>
    /// In this class all the command names for any screens which belong to this module must be declared.
    /// These Properties names are then be accessed by other classes throughout the application to get the actual value of the commandname.
    /// </remarks>
    public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
    {

    }
}
