/*
 * Event broker topic URIs added to the inherited set; a publisher and its subscribers match only
 * on the identical string.
 */
namespace MimeRia.Modules.CutOptimizer.Constants
{
    public class EventTopicNames : MimeRia.Modules.CutOptimizer.Interface.Constants.EventTopicNames
    {
        public const string BatchNavigationItemClicked = "topic://bribeLioEventBroker/BatchNavigationItemClicked";
        public const string RefreshBatchDetail = "topic://bribeLioEventBroker/RefreshBatchDetail";
    }
}
