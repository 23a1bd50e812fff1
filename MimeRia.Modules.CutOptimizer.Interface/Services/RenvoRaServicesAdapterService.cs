/*
 * Contract for optimizing batches, committing and producing results, and looking up product unit
 * sizes.
 */
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer.Interface.Services
{
    public interface RenvoRaServicesAdapterService
    {
        ScenarioCollection OptimizeBatch(Batch batch);

        void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey);

        Scenario CreatNewScenarioViaScenariosScreen(Scenario newScenario);

        void CommitBatch(List<StructScenarioKey> selectedScenarios);

        /// <summary>
        /// Takes a batch ID rather than a Batch object, as UndoBatch does below.
        /// </summary>
        UpdateResult ProduceBatch(int batchID);

        UpdateResult UndoBatch(int batchID);

        /// <summary>
        /// Returns an int for one product ID.
        /// </summary>
        int GetProductUnitSize(int productID);
    }
}
