/*
 * Contract the optimizer screens use for batch work: creating and loading batches, choosing jobs
 * and products, optimizing, committing, producing, undoing and closing. It mirrors most of the
 * persistence contract, but adds batch creation, two user-permission checks and inventory
 * filtering, and has no lock methods.
 */
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer.Interface.Services
{
    public interface RenvoRaOptimizerService
    {
        /// <summary>
        /// Unlike the persistence contract, this interface can start a batch.
        /// </summary>
        Batch CreateNewBatch();

        Batch GetBatch(int batchID);

        BatchCollection GetAllBatches();

        JobCollection GetAvailableJobs();

        JobCollection GetJobs(List<int> jobIDs);

        ProductCollection GetAvailableProductsForSelectedJobIDs(System.Collections.ArrayList selectedJobIDs);

        ScenarioCollection OptimizeBatch(Batch batch);

        /// <summary>
        /// Takes the batch as well as the selected keys, unlike the persistence and adapter
        /// versions.
        /// </summary>
        void CommitBatch(Batch CommittedBatch, List<StructScenarioKey> selectedScenarios);

        void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey);

        UpdateResult ProduceBatch(Batch batch);

        Scenario CreatNewScenarioViaScenariosScreen(Scenario newScenario);

        UpdateResult UndoBatch(Batch batch);

        void BatchClosed(Batch Batch);

        ProductCollection GetProductForBundleCount(int JobID, int ProductID);

        /// <summary>
        /// Returns a plain yes or no, with no reason given.
        /// </summary>
        bool UserAuthorizedForNewBatch();

        /// <summary>
        /// Returns nothing, so callers see its effect only through the collection passed in or
        /// other state.
        /// </summary>
        void FilterOutInvalidInventoryLocations(ScenarioCollection Scenarios);

        UpdateResult UpdateBatch(Batch batch);

        bool UserAuthorizedForCloseJob();
    }
}
