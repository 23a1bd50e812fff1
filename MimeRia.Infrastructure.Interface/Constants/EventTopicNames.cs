namespace MimeRia.Infrastructure.Interface.Constants
{
   public class EventTopicNames
   {
      public const string StatusUpdate = "StatusUpdate";
            public const string BatchAltered                   = "topic://bribeLioEventBroker/BatchAltered";
      public const string LaunchOptimizationScenarios    = "topic://bribeLioEventBroker/LaunchOptimizationScenarios";
      public const string AddJobToBatchFromJobsModule    = "topic://bribeLioEventBroker/AddJobToBatchFromJobsModule";
      public const string AddJobToBatchFromCutModule     = "topic://bribeLioEventBroker/AddJobToBatchFromCutModule";
      public const string AddProductToBatchFromJobsModule= "topic://bribeLioEventBroker/AddProductToBatchFromJobsModule";
      public const string AddProductToBatchFromCutModule = "topic://bribeLioEventBroker/AddProductToBatchFromCutModule";
      public const string ClearBatch                     = "topic://bribeLioEventBroker/ClearBatch";
      /// <summary>
      /// This topic has no broker prefix.
      /// </summary>
      public const string ScenarioCreatedViaMCP          = "ScenarioCreatedViaMCP";
      public const string OneOrMoreJobsClosed            = "topic://bribeLioEventBroker/OneOrMoreJobsClosed";
      public const string JobClosed                      = "topic://bribeLioEventBroker/JobClosed";
      public const string JobDeleted                     = "topic://bribeLioEventBroker/JobDeleted";
      public const string JobRemovedFromBatch            = "topic://bribeLioEventBroker/JobRemovedFromBatch";
      public const string BatchCommitted                 = "topic://bribeLioEventBroker/BatchCommitted";
      public const string ConfigValuesChanged            = "topic://bribeLioEventBroker/ConfigValuesChanged";
      public const string RefreshJobtreeAfterUndo        = "topic://bribeLioEventBroker/RefreshJobtreeAfterUndo";

      /// <summary>
      /// The value ends in EntitySaved, not in the constant's own name.
      /// </summary>
      public const string JobManagerEntitySaved          = "topic://bribeLioEventBroker/EntitySaved";
      public const string JobManagerNodeSelected         = "topic://bribeLioEventBroker/JobManagerNodeSelected";

      public const string EditMaterialListClick          = "topic://bribeLioEventBroker/EditMaterialListClick";

      public const string SaveJobProcessCollection       = "topic://bribeLioEventBroker/SaveJobProcessCollection";
      public const string JobProcessCollectionChanged    = "topic://bribeLioEventBroker/JobProcessCollectionChanged";
      public const string CheckForDirtyJobProcesses = "topic://bribeLioEventBroker/CheckForDirtyJobProcesses";

      public const string RefreshTracking = "topic://bribeLioEventBroker/RefreshTracking";
   }
}
