namespace MimeRia.Modules.Reports.Constants
{
    /// <summary>
    /// Topic strings must match exactly between publisher and subscriber, or the event is never
    /// delivered.
    /// </summary>
    public class EventTopicNames : Modules.Reports.Interface.Constants.EventTopicNames
    {
        #region IEvenTopicNames Members
        /// <summary>
        /// Event fired when Report data is changed.
        /// </summary>
        public const string ReportDataChanged = "topic://bribeLioEventBroker/ReportDataChanged";
        #endregion

    }
}
