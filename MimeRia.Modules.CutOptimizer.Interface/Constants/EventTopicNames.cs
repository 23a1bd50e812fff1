namespace MimeRia.Modules.CutOptimizer.Interface.Constants
{
    /// <summary>
    /// Defines the event topic names made available by the Cut Optimizer module.
    /// </summary>
    public class EventTopicNames : MimeRia.Infrastructure.Interface.Constants.EventTopicNames
    {
        /// <summary>
        /// Subscribers match on this exact topic string, so publisher and subscribers must use this
        /// constant rather than a copy of the text.
        /// </summary>
        public const string ScenarioCollectionAltered = "topic://bribeLioEventBroker/ScenarioCollectionAltered";
    }
}
