/*
 * Adapts the application's business entities to a legacy cut-optimization facade and maps its
 * results back. OptimizeBatch groups a batch's products by job into legacy ProductEntity lists and
 * runs the facade's optimization. It then turns each default scenario's summary statistics,
 * validity and inventory consider list into BE.Scenario objects. The facade singleton is cached in
 * a field by OptimizeBatch, ProduceBatch and UndoBatch, and the scenario, manual-pattern and
 * commit methods read that cached field, so one of those three must have run first on the same
 * instance. OptimizeBatch also subscribes to the facade's scenario-created event; the handler
 * converts the new legacy key into a BE.Scenario and republishes it through the globally scoped
 * ScenarioCreatedViaMCP event.
 */
using System;
using System.Collections.Generic;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.CutServices;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using BE = MimeRia.Infrastructure.Interface.BusinessEntities;
using Microsoft.Practices.CompositeUI;
using Constants = MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Modules.CutOptimizer.Services
{
    public class CutServicesAdapterService : RenvoRaServicesAdapterService
    {
        /// <summary>
        /// Published through the CompositeUI event broker to subscribers anywhere under this topic
        /// name; it is raised only by RaiseScenarioCreatedViaMCP, which the facade-event handler
        /// calls.
        /// </summary>
        [EventPublication("ScenarioCreatedViaMCP", PublicationScope.Global)]
        public event EventHandler<ScenarioCreatedEventArgs> ScenarioCreatedViaMCP;

        /// <summary>
        /// Assigned only by OptimizeBatch, ProduceBatch and UndoBatch through
        /// CutServicesFacade.GetInstance, and null until one of them runs; every other facade-using
        /// member reads it as those calls left it.
        /// </summary>
        private CutServicesFacade cutServicesFacade;
        private RenvoRaConfigService cutConfigService;
        /// <summary>
        /// Injected by the CompositeUI container through this setter; GetScenarioSettings and
        /// CreatNewScenarioViaScenariosScreen read the backing field directly, so injection must
        /// happen before either runs.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get
            {
                return cutConfigService;
            }
            set
            {
                cutConfigService = value;
            }
        }
        #region RenvoRaServicesAdapterService Members
        public BE.ScenarioCollection OptimizeBatch(BE.Batch batch)
        {
            try
            {
                // Refreshes the cached facade; later calls such as CommitBatch and
                // LaunchManualCutPatternWindow depend on this assignment.
                cutServicesFacade = CutServicesFacade.GetInstance();
                if (cutServicesFacade != null)
                {
                    // Routes scenarios the facade reports as created to
                    // ScenarioCreatedViaMCP_Handler, which republishes them as business entities.
                    cutServicesFacade.ScenarioCreatedViaMCP += new EventHandler(ScenarioCreatedViaMCP_Handler);
                }
                Dictionary<string, List<ProductEntity>> hashtableProduct = BuildLegacyProductEntityHashtable(batch);
                cutServicesFacade.OptimizeBatch(batch.BatchScheduleDate, batch.BatchName, batch.CreationDate, hashtableProduct);
                // Read after the optimization run, so the statistics describe this batch's default
                // scenarios, keyed by product ID and cutting scenario.
                Dictionary<OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData> optimizationScenarioData = cutServicesFacade.GetScenarioSummaryStatisticsForAllDefaultScenarios();
                return BuildDefaultScenarioCollection(optimizationScenarioData, batch.ProductsInBatch);
            }
            catch (Exception ex)
            {
                // Any failure in the steps above, mapping included, surfaces as a
                // bribeLioException with message key MSG_OptimizeBatchFailed, carrying the
                // original exception.
                bribeLioException bribeLioException = new bribeLioException("MSG_OptimizeBatchFailed", ex);
                throw bribeLioException;
            }
        }
        /// <summary>
        /// Groups products by the string form of their JobID, keeping batch order within each job.
        /// For example, products with JobIDs 7, 7, 9 give key "7" with two entities and key "9"
        /// with one. An empty batch yields an empty dictionary.
        /// </summary>
        private Dictionary<string, List<ProductEntity>> BuildLegacyProductEntityHashtable(BE.Batch batch)
        {
            Dictionary<string, List<ProductEntity>> hashtableProduct = new Dictionary<string, List<ProductEntity>>();
            foreach (BE.Product product in batch.ProductsInBatch)
            {
                ProductEntity productEntity = MapProductBusinessEntityToLegacyProductEntity(product, batch.JobsInBatch);
                // The first product of a job creates that job's list, and later products append to
                // it.
                if (!hashtableProduct.ContainsKey(productEntity.JobID))
                {
                    List<ProductEntity> productCollection = new List<ProductEntity>();
                    hashtableProduct.Add(productEntity.JobID, productCollection);
                }
                hashtableProduct[productEntity.JobID].Add(productEntity);
            }
            return hashtableProduct;
        }
        private BE.ScenarioCollection BuildDefaultScenarioCollection(Dictionary<OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData> htScenarioSummaryStatistics, BE.ProductCollection productsInBatch)
        {
            BE.ScenarioCollection scenarioCollection = new BE.ScenarioCollection();
            foreach (OptimizerOutputManager.OptimizerOutputKey key in htScenarioSummaryStatistics.Keys)
            {
                ScenarioSummaryData singleScenarioSummaryData = null;
                // The keys come from this same dictionary, so this lookup succeeds for every key.
                if (htScenarioSummaryStatistics.TryGetValue(key, out singleScenarioSummaryData))
                {
                    string productName = GetProductNameFromProductId(key.ProductID);
                    BE.Scenario scenarioItem = MapScenarioSummaryDataToScenarioBusinessEntity(singleScenarioSummaryData, key, productName);
                    scenarioItem.ScenarioSettings = GetScenarioSettings(key, productName);
                    scenarioCollection.Add(scenarioItem);
                }
            }
            return scenarioCollection;
        }
        /// <summary>
        /// The header joins the product name and cutting scenario with two spaces, so "Stud" and
        /// scenario 3 give "Stud  3". BoardPreference is parsed from the DropLengthBacklash config
        /// value with Double.Parse, so a non-numeric value throws FormatException. Each call also
        /// queries the facade for the consider list.
        /// </summary>
        private BE.ScenarioSettings GetScenarioSettings(OptimizerOutputManager.OptimizerOutputKey key, string productName)
        {
            return new BE.ScenarioSettings()
            {
                ScenarioSettingsHeader = productName + "  " + key.CuttingScenario,
                BoardPreference = Double.Parse(cutConfigService.GetConfigValue(Constants.Configs.DropLengthBacklash.Name).NewValue),
                InventoryConsiderList = GetAvailableAndConsideredInventory(key)
            };
        }
        /// <summary>
        /// Lists all available inventory for the key's product, not only the pieces the scenario
        /// considered. Each entry is flagged and given a Used count by matching ProductItemID
        /// against the scenario's consider list. Both helpers scan the whole list, so the cost
        /// grows with available items times considered items.
        /// </summary>
        private BE.ProductLengthByLocationCollection GetAvailableAndConsideredInventory(OptimizerOutputManager.OptimizerOutputKey key)
        {
            Microsoft.VisualBasic.Collection legacyAvailableInventory = cutServicesFacade.GetAvailableInventoryForProduct(key.ProductID);
            Microsoft.VisualBasic.Collection legacyScenarioConsiderList = cutServicesFacade.GetConsiderListForScenario(key);
            BE.ProductLengthByLocationCollection inventoryConsiderList = new BE.ProductLengthByLocationCollection();
            foreach (Product legacyProduct in legacyAvailableInventory)
            {
                BE.ProductLengthByLocation productLengthByLocation = MapLegacyProductToProductLengthByLocation(legacyProduct);
                productLengthByLocation.IsConsidered = LegacyProductWasConsidered(legacyProduct, legacyScenarioConsiderList);
                // Used stays 0 for items that are absent from the consider list.
                productLengthByLocation.Used = GetUsedInventoryCountFromConsiderList(legacyProduct, legacyScenarioConsiderList);
                inventoryConsiderList.Add(productLengthByLocation);
            }
            return inventoryConsiderList;
        }
        /// <summary>
        /// Takes the first consider-list entry with the same ProductItemID and returns how much of
        /// its quantity was consumed: OriginalProductQty 10 and ProductQty 4 give 6. Returns 0 when
        /// nothing matches or the list is empty.
        /// </summary>
        private int GetUsedInventoryCountFromConsiderList(Product legacyProduct, Microsoft.VisualBasic.Collection scenarioConsiderList)
        {
            int used = 0;
            foreach (Product p in scenarioConsiderList)
            {
                if (p.ProductItemID == legacyProduct.ProductItemID)
                {
                    used = p.OriginalProductQty - p.ProductQty;
                    break;
                }
            }
            return used;
        }
        /// <summary>
        /// Membership is tested by ProductItemID only; location and length are not compared.
        /// </summary>
        private bool LegacyProductWasConsidered(Product legacyProduct, Microsoft.VisualBasic.Collection scenarioConsiderList)
        {
            foreach (Product p in scenarioConsiderList)
            {
                if (p.ProductItemID == legacyProduct.ProductItemID) { return true; }
            }
            return false;
        }
        /// <summary>
        /// Converts the numeric ProductID to a string to build the legacy key, and uses the cached
        /// facade field.
        /// </summary>
        public void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey)
        {
            string productName = GetProductNameFromProductId(scenarioKey.ProductID.ToString());
            OptimizerOutputManager.OptimizerOutputKey key = OptimizerOutputManager.OptimizerOutputKey.GetInstance(scenarioKey.ProductID.ToString(), scenarioKey.ScenarioID);
            cutServicesFacade.LaunchManualCutPatternWindow(key, productName);
        }
        /// <summary>
        /// The facade raises plain EventArgs, which are cast to ScenarioKeyEventArgs, so any other
        /// argument type throws InvalidCastException. With a null key the event is still raised,
        /// carrying a null scenario, so subscribers must handle null.
        /// </summary>
        private void ScenarioCreatedViaMCP_Handler(object sender, EventArgs args)
        {
            BE.Scenario newScenario = null;
            ScenarioKeyEventArgs scenarioKeyArgs = (ScenarioKeyEventArgs)args;
            if (scenarioKeyArgs.Key != null)
            {
                OptimizerOutputManager.OptimizerOutputKey key = scenarioKeyArgs.Key;
                newScenario = BuildNewScenario(key);
                string productName = GetProductNameFromProductId(key.ProductID);
                // Settings are built the same way as for default scenarios, including the
                // two-space header.
                newScenario.ScenarioSettings = GetScenarioSettings(key, productName);
            }
            RaiseScenarioCreatedViaMCP(new ScenarioCreatedEventArgs(newScenario));
        }
        /// <summary>
        /// Fetches the statistics for this single scenario and maps them; ScenarioSettings is left
        /// for the caller to fill.
        /// </summary>
        private BE.Scenario BuildNewScenario(OptimizerOutputManager.OptimizerOutputKey newLegacyScenarioKey)
        {
            BE.Scenario scenarioItem = new BE.Scenario();
            ScenarioSummaryData singleScenarioSummaryData = cutServicesFacade.GetScenarioSummaryStatisticsForIndividualScenario(newLegacyScenarioKey);
            string productName = GetProductNameFromProductId(newLegacyScenarioKey.ProductID);
            scenarioItem = MapScenarioSummaryDataToScenarioBusinessEntity(singleScenarioSummaryData, newLegacyScenarioKey, productName);
            return scenarioItem;
        }
        /// <summary>
        /// Product names come from the facade, so this also needs the cached field to be set.
        /// </summary>
        private string GetProductNameFromProductId(string productId)
        {
            return cutServicesFacade.GetProductNameFromProductId(productId);
        }
        /// <summary>
        /// Saves the requested board preference as the DropLengthBacklash config before creating
        /// the scenario. These steps run outside the try, so a save failure is not wrapped, and the
        /// saved value remains even if creation then fails. Only inventory entries marked
        /// IsConsidered are passed to the facade.
        /// </summary>
        public BE.Scenario CreatNewScenarioViaScenariosScreen(BE.Scenario newScenario)
        {
            BE.Scenario scenarioItem = null;
            Microsoft.VisualBasic.Collection selectedProducts = GetProductsFromScenarioSettings(newScenario.ScenarioSettings);
            cutConfigService.GetConfigValue(Constants.Configs.DropLengthBacklash.Name).NewValue = newScenario.ScenarioSettings.BoardPreference.ToString();
            cutConfigService.SaveAllConfigs();
            try
            {
                // The facade returns the new scenario's legacy key, which drives every lookup
                // below.
                OptimizerOutputManager.OptimizerOutputKey legacyScenarioKey = cutServicesFacade.CreatNewScenarioViaScenariosScreen(newScenario.ProductID.ToString(), newScenario.ScenarioSettings.BoardPreference, selectedProducts);
                scenarioItem = BuildNewScenario(legacyScenarioKey);
                // The caller's settings are reused, then their consider list is replaced with the
                // facade's view of the new scenario and the header is rewritten.
                scenarioItem.ScenarioSettings = newScenario.ScenarioSettings;
                scenarioItem.ScenarioSettings.InventoryConsiderList = GetAvailableAndConsideredInventory(legacyScenarioKey);
                // Uses a single space here, unlike the two-space header from GetScenarioSettings;
                // ScenarioID comes from the newly created key.
                scenarioItem.ScenarioSettings.ScenarioSettingsHeader = String.Format("{0} {1}", scenarioItem.ProductName, scenarioItem.ScenarioID);
            }
            catch (Exception ex)
            {
                bribeLioException bribeLioException = new bribeLioException("MSG_CreateScenarioFailed", ex);
                throw bribeLioException;
            }
            return scenarioItem;
        }
        /// <summary>
        /// Entries with IsConsidered false are dropped, and an empty consider list gives an empty
        /// collection. Items are added without collection keys, so repeated entries are all kept.
        /// </summary>
        private Microsoft.VisualBasic.Collection GetProductsFromScenarioSettings(BE.ScenarioSettings scenarioSettings)
        {
            Microsoft.VisualBasic.Collection selectedProducts = new Microsoft.VisualBasic.Collection();
            foreach (BE.ProductLengthByLocation location in scenarioSettings.InventoryConsiderList)
            {
                if (location.IsConsidered)
                {
                    Product product = MapProductLengthByLocationToLegacyProduct(location);
                    selectedProducts.Add(product, null, null, null);
                }
            }
            return selectedProducts;
        }
        /// <summary>
        /// Protected virtual so derived classes can intercept the publication; does nothing when no
        /// subscriber is attached.
        /// </summary>
        protected virtual void RaiseScenarioCreatedViaMCP(ScenarioCreatedEventArgs eventArgs)
        {
            if (ScenarioCreatedViaMCP != null)
            {
                ScenarioCreatedViaMCP(this, eventArgs);
            }
        }
        #endregion
        #region Business Entities To Legacy Business Objects Methods
        /// <summary>
        /// Copies fields one to one with three exceptions. JobID becomes a string, the grouping key
        /// used by BuildLegacyProductEntityHashtable. JobName fills both MaterialListName and Job.
        /// OutfeedOptimization goes through EntityHelper.ConvertToOpfeedOptimization.
        /// </summary>
        private ProductEntity MapProductBusinessEntityToLegacyProductEntity(BE.Product product, BE.JobCollection jobsInBatch)
        {
            ProductEntity productEntity = new ProductEntity();
            productEntity.ProductId = product.ProductID;
            productEntity.Product = product.ProductName;
            productEntity.Quantity = product.ProductQuantity;
            productEntity.TotLinFtg = product.LinearFootage;
            productEntity.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(product.OutfeedOptimization);
            productEntity.JobID = product.JobID.ToString();
            productEntity.SiteName = product.SiteName;
            productEntity.IsCuttable = product.IsCuttable;
            productEntity.Level = product.Level;
            productEntity.ProjectGroup = product.ProjectGroup;
            productEntity.MaterialListName = product.JobName;
            productEntity.Job = product.JobName;
            BE.JobCollection jobs = (BE.JobCollection)jobsInBatch.FindBy("JobID", product.JobID);
            return productEntity;
        }
        /// <summary>
        /// ProductID is parsed back from the key's string with Int32.Parse, so a non-integer ID
        /// throws. IsValid is a separate facade query for each scenario, and every other figure is
        /// copied from the summary data.
        /// </summary>
        private BE.Scenario MapScenarioSummaryDataToScenarioBusinessEntity(ScenarioSummaryData singleScenarioSummaryData, OptimizerOutputManager.OptimizerOutputKey key, string productName)
        {
            return new BE.Scenario()
            {
                ProductID = Int32.Parse(key.ProductID),
                ScenarioID = key.CuttingScenario,
                ProductName = productName,
                InventoryPieces = singleScenarioSummaryData.InventoryPieceCount,
                CutPieces = singleScenarioSummaryData.CutPieceCount,
                CutLength = singleScenarioSummaryData.TotalCutLength,
                CutPercentage = singleScenarioSummaryData.TotalCutPercent,
                WastePieces = singleScenarioSummaryData.WastePieceCount,
                WasteLength = singleScenarioSummaryData.TotalWasteLength,
                WastePercentage = singleScenarioSummaryData.TotalWastePercent,
                DropsPieces = singleScenarioSummaryData.DropPieceCount,
                DropsLength = singleScenarioSummaryData.TotalDropLength,
                DropsPercentage = singleScenarioSummaryData.TotalDropPercent,
                BlockingPieces = singleScenarioSummaryData.BPPieceCount,
                BlockingLength = singleScenarioSummaryData.TotalBPLength,
                BlockingPercentage = singleScenarioSummaryData.TotalBPPercent,
                PrepullPieces = singleScenarioSummaryData.PrepullPieceCount,
                PrepullLength = singleScenarioSummaryData.TotalPrepullLength,
                PrepullPercentage = singleScenarioSummaryData.TotalPrepullPercent,
                IsValid = cutServicesFacade.IsScenarioValid(key)
            };
        }
        /// <summary>
        /// IsConsidered starts false; GetAvailableAndConsideredInventory sets it and Used
        /// afterwards.
        /// </summary>
        private BE.ProductLengthByLocation MapLegacyProductToProductLengthByLocation(Product legacyProduct)
        {
            return new BE.ProductLengthByLocation()
            {
                Allocated = legacyProduct.Allocated,
                DecimalLength = legacyProduct.DecimalLength,
                InStock = legacyProduct.InStock,
                IsConsidered = false,
                LengthDescription = legacyProduct.LengthDescription,
                LengthUOM = legacyProduct.LengthUOM,
                Location = legacyProduct.Location,
                OriginalProductQuantity = legacyProduct.OriginalProductQty,
                ProductDescription = legacyProduct.ProductDescription,
                ProductId = legacyProduct.ProductID,
                ProductItemId = legacyProduct.ProductItemID,
                ProductSKU = legacyProduct.ProductSKU,
                Quantity = legacyProduct.ProductQty,
                UnitSize = legacyProduct.UnitSize
            };
        }
        /// <summary>
        /// Inverse of MapLegacyProductToProductLengthByLocation for the shared fields; IsConsidered
        /// and Used have no legacy counterpart and are not carried over.
        /// </summary>
        private Product MapProductLengthByLocationToLegacyProduct(BE.ProductLengthByLocation productLengthByLocation)
        {
            return new Product()
            {
                Allocated = productLengthByLocation.Allocated,
                DecimalLength = productLengthByLocation.DecimalLength,
                InStock = productLengthByLocation.InStock,
                LengthDescription = productLengthByLocation.LengthDescription,
                LengthUOM = productLengthByLocation.LengthUOM,
                Location = productLengthByLocation.Location,
                OriginalProductQty = productLengthByLocation.OriginalProductQuantity,
                ProductDescription = productLengthByLocation.ProductDescription,
                ProductID = productLengthByLocation.ProductId,
                ProductItemID = productLengthByLocation.ProductItemId,
                ProductSKU = productLengthByLocation.ProductSKU,
                ProductQty = productLengthByLocation.Quantity,
                UnitSize = productLengthByLocation.UnitSize
            };
        }
        #endregion
        #region Scenario and Batch Commmit code
        /// <summary>
        /// Converts each selected key into a legacy key with the same product ID, as a string, and
        /// the same scenario ID. Selection order is kept, and no collection keys are assigned.
        /// </summary>
        private Microsoft.VisualBasic.Collection MapSelectedScenarioKeys(List<StructScenarioKey> selectedScenarios)
        {
            Microsoft.VisualBasic.Collection legacyScenarioKeys = new Microsoft.VisualBasic.Collection();
            foreach (StructScenarioKey key in selectedScenarios)
            {
                legacyScenarioKeys.Add(OptimizerOutputManager.OptimizerOutputKey.GetInstance(key.ProductID.ToString(), key.ScenarioID), null, null, null);
            }
            return legacyScenarioKeys;
        }
        /// <summary>
        /// Failures are rethrown as a bribeLioException with MSG_CommitBatchFailed. A null facade
        /// field causes a failure here too.
        /// </summary>
        public void CommitBatch(System.Collections.Generic.List<StructScenarioKey> selectedScenarios)
        {
            try
            {
                // Uses the cached facade field rather than calling GetInstance.
                cutServicesFacade.CommitBatch(MapSelectedScenarioKeys(selectedScenarios));
            }
            catch (Exception ex)
            {
                throw new bribeLioException("MSG_CommitBatchFailed", ex);
            }
        }
        #endregion
        #region Produce and Undo Batch code
        /// <summary>
        /// Refreshes the cached facade and reports failure through UpdateResult instead of
        /// throwing. Success gives Result true with an empty message; failure gives Result false
        /// with "Produce Batch Failed " followed by the exception message.
        /// </summary>
        public BE.UpdateResult ProduceBatch(int batchID)
        {
            BE.UpdateResult UR = new BE.UpdateResult();
            try
            {
                cutServicesFacade = CutServicesFacade.GetInstance();
                cutServicesFacade.ProduceBatch(batchID);
                UR.Result = true;
                UR.Message = string.Empty;
            }
            catch (Exception ex)
            {
                UR.Result = false;
                UR.Message = "Produce Batch Failed " + ex.Message  ;
            }
            return UR;
        }
        /// <summary>
        /// Follows the same pattern as ProduceBatch, including refreshing the cached facade field,
        /// with the message prefix "Undo Batch Failed ".
        /// </summary>
        public BE.UpdateResult UndoBatch(int batchID)
        {
            BE.UpdateResult UR = new BE.UpdateResult();
            try
            {
                cutServicesFacade = CutServicesFacade.GetInstance();
                cutServicesFacade.UndoBatch(batchID);
                UR.Result = true;
                UR.Message = string.Empty;
            }
            catch (Exception ex)
            {
                UR.Result = false;
                UR.Message = "Undo Batch Failed " + ex.Message  ;
            }
            return UR;
        }
        #endregion
        #region GetProductUnitSize
        /// <summary>
        /// Calls GetInstance directly and leaves the cached field unchanged, so it does not depend
        /// on OptimizeBatch having run.
        /// </summary>
        public int GetProductUnitSize(int productID)
        {
            return CutServicesFacade.GetInstance().GetProductUnitSize(productID);
        }

      
        #endregion
    }
}
