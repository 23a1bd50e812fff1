/*
 * Contract for the data side of the optimizer: loading batches, jobs and products, running
 * optimization, committing, producing and undoing batches, and taking locks. Jobs and products are
 * fetched by ID list or by job and product ID. Updates report back through UpdateResult.
 */
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Modules.CutOptimizer.Interface.Services
{
    public interface RenvoRaOptimizerPersistenceService
    {
        Batch GetBatch(int batchID);

        BatchCollection GetAllBatches();

        JobCollection GetAvailableJobs();

        JobCollection GetJobs(List<int> jobIDs);

        ProductCollection GetAvailableProductsForSelectedJobIDs(System.Collections.ArrayList selectedJobIDs);

        ScenarioCollection OptimizeBatch(Batch batch);

        /// <summary>
        /// Takes only scenario keys, while the optimizer service's CommitBatch also takes the
        /// batch.
        /// </summary>
        void CommitBatch(List<StructScenarioKey> selectedScenarios);

        void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey);

        UpdateResult ProduceBatch(Batch batch);

        Scenario CreatNewScenarioViaScenariosScreen(Scenario newScenario);

        UpdateResult UndoBatch(Batch batch);

        void BatchClosed(Batch batch);

        ProductCollection GetProductForBundleCount(int JobID, int ProductID);

        UpdateResult UpdateBatch(Batch batch);

        /// <summary>
        /// Gives the same OptifabLock type that ReleaseLock takes, so a lock from here can be
        /// passed straight back.
        /// </summary>
        OptifabLock GetLockOnBatch(Batch batch);

        void ReleaseLock(OptifabLock aLock);
    }
}
