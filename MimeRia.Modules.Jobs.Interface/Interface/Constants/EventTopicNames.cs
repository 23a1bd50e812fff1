namespace MimeRia.Modules.Jobs.Interface.Constants
{
    /// <summary>
    ///  Public property to access a static list of event names to be used for establishing cross module communication.
    ///  Any and all subscribers need to have a reference to the module interface in which these events are defined.
    /// </summary>
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
    }
}
