/*
 * Reads jobs, products and batches (production runs) from the job manager and the ORM DataManager
 * and maps them into business entities for the cut optimizer. It also guards batch operations with
 * locks from the OptiFab lock manager. Before a batch is optimized or undone, it builds a
 * Hashtable whose keys are LockResourceName strings and whose values are lists of project grouping
 * UIDs and product item IDs, and asks the lock manager for one lock over all of them. It then
 * compares the Version numbers the caller holds with the stored ones, and releases the lock with
 * OutOfDateError if any differ. Renaming a batch moves its saw-file folder first and then writes
 * the new name and path to the database, moving the folder back if that write does not commit. The
 * injected config service must be set before jobs are read, because GetAvailableJobs and GetJobs
 * read the look-back months from it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using Microsoft.Practices.CompositeUI;
using Microsoft.VisualBasic;
using MimeRia.Infrastructure.CutServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.JalriTo;
using ProjectGroupingCollection = MimeRia.Infrastructure.JalriTo.ProjectGroupingCollection;
using ProjectGrouping = MimeRia.Infrastructure.JalriTo.ProjectGrouping;
using Site = MimeRia.Infrastructure.JalriTo.Site;
using Project = MimeRia.Infrastructure.JalriTo.Project;
using Product = MimeRia.Infrastructure.Interface.BusinessEntities.Product;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using OrmLib;

namespace MimeRia.Modules.CutOptimizer.Services
{
    /// <summary>
    /// Works through two injected services and a per-instance product-info cache. Lock-taking
    /// methods and their release must be called on the same batch contents, because release
    /// rebuilds the resource set from the batch.
    /// </summary>
    public class CutOptimizerPersistenceService : RenvoRaOptimizerPersistenceService, RenvoRaOptimizerLock
    {
        /// <summary>
        /// Each member's ToString() is used as a key in the lock-resource Hashtable, so renaming a
        /// member changes the key the lock manager receives.
        /// </summary>
        public enum LockResourceName
        {
            ProjectGrouping,
            TJProductItem,
            NonTJProductItem,
            ProductionRun
        }

        /// <summary>
        /// Set as the message on a lock or result when a stored Version no longer matches the
        /// caller's copy, or when GetLockOnBatch finds no jobs for the batch.
        /// </summary>
        private static string OutOfDateError = "Action failed.  Data is outdated.  Click OK to refresh the data and try again";
        /// <summary>
        /// Returned by UpdateBatchInDb when CommitAll throws.
        /// </summary>
        private static string dbError = "Action failed due to database error. Try again";
        private RenvoRaConfigService cutconfigService;
        private RenvoRaServicesAdapterService cutServicesAdapterService;

        /// <summary>
        /// Cache keyed by product ID string with ProductInfor values. It is filled on first lookup
        /// and never cleared, so entries live as long as this service instance.
        /// </summary>
        private Hashtable ht;
        private JobFullname jobNodeFullPath = JobFullname.GetInstance();
        /// <summary>
        /// Shared mapping object; the CutConfigService setter gives it the config service and
        /// rebuilds its initial mapping.
        /// </summary>
        private BundlePanelMappingUtil bundleMapping = BundlePanelMappingUtil.GetInstance();

        #region Services

        public CutOptimizerPersistenceService()
        {
            // Created here so GetProductRootIDAndProductDescription can call Contains on its first
            // use without a null test.
            ht = new Hashtable();
        }


        /// <summary>
        /// The CompositeUI container injects the config service through this setter.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get
            { return cutconfigService; }
            set
            {
                // Every assignment also hands the new config service to the bundle mapping and
                // calls CreateInitMapping(false). The mapping is therefore rebuilt each time this
                // property is set, and it reads from whatever service was last assigned.
                cutconfigService = value;
                bundleMapping.ConfigServive = cutconfigService;
                bundleMapping.CreateInitMapping(false);
            }
        }



        /// <summary>
        /// All optimize, commit, produce, undo and scenario calls in this class are forwarded to
        /// this adapter.
        /// </summary>
        [ServiceDependency]
        public RenvoRaServicesAdapterService CutServicesAdapterService
        {
            get
            {
                return cutServicesAdapterService;
            }
            set
            {
                cutServicesAdapterService = value;
            }
        } 
        #endregion
         #region Public Method
        /// <summary>
        /// Loads every job newer than the look-back cutoff from the job manager and maps each
        /// JobEntity into a Job.
        /// </summary>
        public JobCollection GetAvailableJobs()
        {
            JobCollection jobEntityCol = new JobCollection();
            // The cutoff must be set on this collection before PopulateData for the date filter to
            // apply.
            JobEntityCollection jobMgrJobCol = new JobEntityCollection(string.Empty);
            string lookBackMonths = cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewValue;
            // When the configured value is null or whitespace, the default is used and written
            // back into NewValue so later reads find it set. int.Parse throws if neither value
            // holds an integer.
            if ((lookBackMonths == null) || lookBackMonths.Trim().Length == 0)
            {
                lookBackMonths = cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewDefaultValue;
                cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewValue = lookBackMonths;
            }

            // The month count is negated to move backwards. For example, "6" gives a cutoff of now
            // minus six months.
            jobMgrJobCol.CutOffDate = (DateTime.Now).AddMonths((int.Parse(lookBackMonths)) * -1);
            jobMgrJobCol.PopulateData();

            foreach (JobEntity job in jobMgrJobCol.JobEntities)
            {
                // JobID is parsed from a string. JobName comes from MaterialListName, ShipDate
                // from DeliveryDate and JobNumber from AltJob.
                Job jobEntity = new Job();
                jobEntity.JobID = int.Parse(job.JobID);
                // Status text must match a JobState member name, otherwise Enum.Parse throws
                // ArgumentException.
                jobEntity.State = (JobState)Enum.Parse(typeof(JobState), job.Status.ToString());
                jobEntity.Site = job.Site;
                jobEntity.UID = job.Uid;
                jobEntity.ParentID = job.ParentID;
                jobEntity.Project = job.Project;
                jobEntity.JobName = job.MaterialListName;
                jobEntity.ShipDate = job.DeliveryDate;
                jobEntity.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization);
                jobEntity.PlanLevel = job.PlanLevel;
                jobEntity.JobNumber = job.AltJob;
                jobEntity.Version = job.Version;
                jobEntity.ParentID = job.ParentID;
                jobEntityCol.Add(jobEntity);
            }

            return jobEntityCol;
        }

        /// <summary>
        /// Retrieves the specified jobIDs
        /// If either duplicate or non existant job ID are sent they are ignored
        /// </summary>
        public JobCollection GetJobs(List<int> jobIDs)
        {
            // Uses the same look-back load as GetAvailableJobs and then filters it, so a requested
            // ID older than the cutoff is also left out. Results follow the job manager's order,
            // not the order of jobIDs.
            JobCollection jobEntityCol = new JobCollection();
            JobEntityCollection jobMgrJobCol = new JobEntityCollection(string.Empty);
            string lookBackMonths = cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewValue;
            if ((lookBackMonths == null) || lookBackMonths.Trim().Length == 0)
            {
                lookBackMonths = cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewDefaultValue;
                cutconfigService.GetConfigValue(Configs.JobsLookbackMonths.Name).NewValue = lookBackMonths;
            }

            jobMgrJobCol.CutOffDate = (DateTime.Now).AddMonths((int.Parse(lookBackMonths)) * -1);
            jobMgrJobCol.PopulateData();

            foreach (JobEntity job in jobMgrJobCol.JobEntities)
            {
                //only add jobs with the specified IDs
                if (jobIDs.Contains(int.Parse(job.JobID)))
                {
                    // Each jobs entry is built with the same field mapping as GetAvailableJobs.
                    Job jobEntity = new Job();
                    jobEntity.JobID = int.Parse(job.JobID);
                    jobEntity.State = (JobState)Enum.Parse(typeof(JobState), job.Status.ToString());
                    jobEntity.Site = job.Site;
                    jobEntity.UID = job.Uid;
                    jobEntity.Project = job.Project;
                    jobEntity.JobName = job.MaterialListName;
                    jobEntity.ShipDate = job.DeliveryDate;
                    jobEntity.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization);
                    jobEntity.PlanLevel = job.PlanLevel;
                    jobEntity.JobNumber = job.AltJob;
                    jobEntity.Version = job.Version;
                    jobEntity.ParentID = job.ParentID;
                    jobEntityCol.Add(jobEntity);
                }
            }
            return jobEntityCol;
        }

        /// <summary>
        /// Loads one production run along a fetch path that includes its work orders, batched
        /// details, material lists, sites, projects and project groupings. GetBatchJobCollection
        /// and GetBatchProductCollection walk that graph. Returns null when no run has this ID.
        /// </summary>
        public Batch GetBatch(int BatchID)
        {
            Batch batchEntity = new Batch();
            DataManager dm = new DataManager(Config.Dsn);
            // The criteria are cleared so that the only filter is the run ID.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, BatchID);
            ProductionRun pr = dm.GetProductionRun(FetchPath.ProductionRun.WorkOrder.BatchedMaterialListDetail.MaterialListDetail.MaterialList.Site.Project.ProjectGrouping);
            if (pr == null)
                return null;

            batchEntity.BatchID = pr.ProductionRunID;
            batchEntity.BatchName = pr.ProductionRunName;
            batchEntity.Version = (int)pr.Version;
            // The numeric production status is turned into a status object by
            // GetSYREVANBatchStatus.
            batchEntity.BatchStatus = GetSYREVANBatchStatus((int)pr.ProductionStatus);
            batchEntity.CreationDate = (DateTime)pr.ProductionDateTime;
            batchEntity.BatchScheduleDate = (DateTime)pr.BatchScheduleDate;
            // Jobs and products are derived from the fetched graph, so they reflect what is stored
            // for the run, not what a caller last held.
            batchEntity.JobsInBatch = GetBatchJobCollection(pr);
            batchEntity.ProductsInBatch = GetBatchProductCollection(pr);
            batchEntity.BatchFilePath = pr.ProductionFilePath;

            return batchEntity;
        }

        /// <summary>
        /// Builds one product list across the given job IDs, in job order, with each job's products
        /// populated by ProductEntityCollection. An empty list returns an empty collection. Items
        /// must be boxed ints, otherwise the foreach cast throws InvalidCastException.
        /// </summary>
        public ProductCollection GetAvailableProductsForSelectedJobIDs(ArrayList SelectedJobIDs)
        {
            ProductCollection productEntityCol = new ProductCollection();

            if (SelectedJobIDs.Count > 0)
            {
                foreach (int jobID in SelectedJobIDs)
                {
                    ProductEntityCollection productCol = new ProductEntityCollection(jobID.ToString());
                    productCol.PopulateSelectedData();
                    if (productCol != null)
                    {
                        foreach (ProductEntity product in productCol.Entities)
                        {
                            Product productEntity = new Product();
                            // Numeric product IDs are replaced by their root ID and label from the
                            // cached lookup. The replacement is written into the source
                            // ProductEntity as well as the new Product.
                            if (IsTJProduct(product.ProductId))
                            {
                                string prodID = string.Empty;
                                string prodLabel = string.Empty;
                                GetProductRootIDAndProductDescription(product.ProductId, out prodID, out prodLabel);

                                product.ProductId = prodID;
                                product.Product = prodLabel;
                            }
                            productEntity.ProductID = product.ProductId;
                            productEntity.ProductName = product.Product;
                            productEntity.ProductQuantity = product.Quantity;
                            productEntity.LinearFootage = product.TotLinFtg;
                            productEntity.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(product.OutfeedOptimization);
                            productEntity.JobID = int.Parse(product.JobID);
                            productEntity.SiteName = product.SiteName;
                            productEntity.JobName = product.MaterialListName;
                            // Products read here are always marked as not batched.
                            productEntity.IsBatched = false;
                            productEntity.IsCuttable = product.IsCuttable;
                            productEntity.Level = product.Level;
                            productEntity.ProjectGroup = product.ProjectGroup;
                            productEntityCol.Add(productEntity);
                        }
                    }
                }
            }
            return productEntityCol;
        }


        /// <summary>
        /// Locks the resources of the batch and runs the optimization for it
        /// </summary>
        /// <returns>The scenarios of the optimized batch</returns>
        public ScenarioCollection OptimizeBatch(Batch batch)
        {

            // The lock is taken before optimizing. On success it stays held after this method
            // returns, and the caller must end it with BatchClosed.
            OptifabLock lk = GetLock(batch);

            ScenarioCollection scenarioCol = null;
            if (lk.Success)
            {
                try
                {
                    scenarioCol = cutServicesAdapterService.OptimizeBatch(batch);
                }
                catch (bribeLioException e)
                {
                    //release lock when the optimization fails
                    BatchClosed(batch);
                    throw e;
                }
            }
            else
            {
          
                // The lock's own message, such as OutOfDateError, is not passed on; the caller
                // gets the message key with the word "optimized".
                bribeLioException ex = new bribeLioException("MSG_BatchLockFailed", "optimized");
                throw ex;
            }
            return scenarioCol;
        }

        /// <summary>
        /// release lock when batch is closed
        /// </summary>
        public void BatchClosed(Batch batch)
        {
            // Builds the resource set again from the batch's jobs and products and asks for the
            // lock once more. ReleaseLock then frees it only if that request succeeded.
            ReleaseLock(GetLock(batch));
        }


        /// <summary>
        /// Collects three resource lists from the batch: project grouping UIDs for its jobs, and
        /// item IDs for numeric and non-numeric products. These go into one Hashtable, and
        /// GetCutLock requests them together and checks job versions.
        /// </summary>
        public OptifabLock GetLock(Batch batch)
        {
            Hashtable lockResourceIds = new Hashtable();
            ArrayList prjGrps = null;
            ArrayList nonTJSupplierSeriesCol = null;
            

            JobCollection selJobCol = batch.JobsInBatch;
            ProductCollection selProductCol = batch.ProductsInBatch;
            ArrayList selJobIDs = GetJobUIDs(selJobCol);//get UID from projectGrouping, not JobID!
            // Splits product IDs into numeric IDs and the rest. The rest are used as supplier
            // series values when non-numeric product items are looked up.
            GetProductIDs(selProductCol, out prjGrps, out nonTJSupplierSeriesCol);
            ArrayList selTJProductItemIDs = GetTJProductItemIDs(prjGrps);
            ArrayList selNonTJProductItemIDs = GetNonTJProductItemIDs(nonTJSupplierSeriesCol);

            // Hashtable.Add throws on a duplicate key; each key is added once here. No
            // ProductionRun key is included, unlike in GetLockOnBatch.
            lockResourceIds.Add(LockResourceName.ProjectGrouping.ToString(), selJobIDs); //selected jobs in batch
            lockResourceIds.Add(LockResourceName.TJProductItem.ToString(), selTJProductItemIDs);
            lockResourceIds.Add(LockResourceName.NonTJProductItem.ToString(), selNonTJProductItemIDs);

            // The returned lock can be unsuccessful either because the lock manager refused it or
            // because a job's version was stale.
            OptifabLock cutlock = GetCutLock(selJobCol, lockResourceIds);
            return cutlock;
        }

        /// <summary>
        /// Null or unsuccessful locks are ignored, so callers can pass back whatever a Get*Lock
        /// method returned.
        /// </summary>
        public void ReleaseLock(OptifabLock aLock)
        {
            if ((aLock != null) && aLock.Success)
            {
                // A lock manager is obtained from the factory by name and DSN on each call; no
                // instance is kept between calls.
                ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
                lockMgr.ReleaseLock(aLock);
            }
        }

        /// <summary>
        /// Displayes the manual cut pattern window for the selected scenario and cut pattern combination
        /// </summary>
        public void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey)
        {
            // The adapter opens the window for the given scenario key.
            cutServicesAdapterService.LaunchManualCutPatternWindow(scenarioKey);
        }

        /// <summary>
        /// Saves the new scenario created in reoptimized or step mode to the database
        /// </summary>
        /// <param name="newScenario"></param>
        /// <returns>The saved scenario</returns>
        public Scenario CreatNewScenarioViaScenariosScreen(Scenario newScenario)
        {
            try
            {
               // The saved scenario comes back from the adapter, and its exceptions reach the
               // caller.
               return cutServicesAdapterService.CreatNewScenarioViaScenariosScreen(newScenario);
            }
            catch (bribeLioException ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Sends the chosen scenario keys to the adapter. Any exception reaches the caller.
        /// </summary>
        public void CommitBatch(List<StructScenarioKey> selectedScenarios)
        {
            try
            {
                cutServicesAdapterService.CommitBatch(selectedScenarios);
            }
            catch (Exception e)
            {
                throw e;
            }
        } 

        #endregion


        #region private methods
        /// <summary>
        /// Returns distinct JobIDs as strings in first-seen order. This is the form passed to the
        /// ChildID IN criterion.
        /// </summary>
        private ArrayList GetJobIDs(JobCollection jobCol)
        {
            ArrayList selJobIDs = new ArrayList();
            foreach (Job job in jobCol)
            {
                if (!selJobIDs.Contains(job.JobID.ToString()))
                    selJobIDs.Add(job.JobID.ToString());
            }
            return selJobIDs;
        }

        /// <summary>
        /// Fetches project grouping rows whose ChildID is one of the jobs' IDs and whose ImageIndex
        /// equals Images.Job, so only job nodes of the grouping are returned.
        /// </summary>
        private ProjectGroupingCollection GetSelectedProjectGroupingCol(JobCollection jobCol)
        {
            DataManager dm = new DataManager(Config.Dsn);
            ArrayList selJobIDs = GetJobIDs(jobCol);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, selJobIDs, MatchType.In);
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)Images.Job);
            ProjectGroupingCollection prjCol = dm.GetProjectGroupingCollection();
            return prjCol;
        }

        /// <summary>
        /// check if a product is TJ or not
        /// For TJProduct, the product number is like 1883309 (Numbers)
        /// For CDProduct, the product number is something like IP/Ply/SS/CR&amp;CB-2/24/32
        /// </summary>
        private bool IsTJProduct(string prodID)
        {
            // Information.IsNumeric accepts any string it can read as a number, including signed
            // or decimal forms, so all of those take the numeric-product path. A null ID gives
            // false.
            if (Information.IsNumeric(prodID))
                return true;
            return false;
        }


        /// <summary>
        /// Maps the jobs' IDs to their project grouping UIDs, deduplicated as strings. A job with
        /// no matching grouping row adds nothing, so its grouping is not locked.
        /// </summary>
        private ArrayList GetJobUIDs(JobCollection jobCol)
        {
            ArrayList selJobUIDs = new ArrayList();
            ProjectGroupingCollection prjCol = GetSelectedProjectGroupingCol(jobCol);

            foreach (ProjectGrouping prjg in prjCol)
            {
                if (!selJobUIDs.Contains(prjg.Uid.ToString()))
                    selJobUIDs.Add(prjg.Uid.ToString());
            }
            return selJobUIDs;
        }

        //get TJProductIDs and NonTJ ProductIDs from selSPDProductList
        private void GetProductIDs(ProductCollection prodCol, out ArrayList TJProductIDs, out ArrayList NonTJSupplierSeriesList)
        {
            // Both lists are always created, so callers get empty lists rather than nulls for an
            // empty product collection.
            TJProductIDs = new ArrayList();
            NonTJSupplierSeriesList = new ArrayList();

            foreach (Product prod in prodCol)
            {
                // Each ID lands in exactly one list, at most once.
                if (IsTJProduct(prod.ProductID))
                {
                    if (!TJProductIDs.Contains(prod.ProductID))
                        TJProductIDs.Add(prod.ProductID);
                }
                else
                {
                    if (!NonTJSupplierSeriesList.Contains(prod.ProductID))
                        NonTJSupplierSeriesList.Add(prod.ProductID);
                }
            }
        }

        /// <summary>
        /// Finds non-numeric product items whose SupplierSeries is one of the given values and
        /// whose Location contains "Sche" by LIKE match. It returns their ProductItemIDs as
        /// strings.
        /// </summary>
        private ArrayList GetNonTJProductItemIDs(ArrayList supplierSeriesList)
        {
            DataManager dm = new DataManager(Config.Dsn);
            ArrayList NonTJProductItemIDs = new ArrayList();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, supplierSeriesList, MatchType.In);
            dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location, "%Sche%", MatchType.Like);
            NonTJProductItemCollection npiCol = dm.GetNonTJProductItemCollection();
            foreach (NonTJProductItem npi in npiCol)
            {
                if (!NonTJProductItemIDs.Contains(npi.ProductItemID))
                    NonTJProductItemIDs.Add(npi.ProductItemID.ToString());
            }
            return NonTJProductItemIDs;
        }

        /// <summary>
        /// Finds numeric-product items with one of the given ProductIDs and a Location containing
        /// "Sche". It returns distinct ProductItemIDs as strings.
        /// </summary>
        private ArrayList GetTJProductItemIDs(ArrayList tjproductIDs)
        {
            DataManager dm = new DataManager(Config.Dsn);
            ArrayList TJProductItemIDs = new ArrayList();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, tjproductIDs, MatchType.In);
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, "%Sche%", MatchType.Like);
            TJProductItemCollection tjpiCol = dm.GetTJProductItemCollection();
            foreach (TJProductItem tjpi in tjpiCol)
            {
                if (!TJProductItemIDs.Contains(tjpi.ProductItemID.ToString()))
                    TJProductItemIDs.Add(tjpi.ProductItemID.ToString());
            }
            return TJProductItemIDs;
        }

        /// <summary>
        /// Requests the lock over all resources and, if granted, compares each job's Version with
        /// its project grouping's stored Version, found by ChildID. The first mismatch releases the
        /// lock, clears Success and sets OutOfDateError. For example, a job loaded at Version 3
        /// whose grouping was since committed at Version 4 makes the whole lock fail.
        /// </summary>
        private OptifabLock GetCutLock(JobCollection jobCol, Hashtable resource)
        {
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock cutlock = lockMgr.GetLock(resource);
            if (cutlock.Success)
            {
                ProjectGroupingCollection prjCol = GetSelectedProjectGroupingCol(jobCol);
                foreach (Job s in jobCol)
                {
                    ProjectGrouping p = prjCol.FindByChildID(s.ChildID);
                    if (s.Version != (int)p.Version)
                    {
                        lockMgr.ReleaseLock(cutlock);
                        cutlock.Success = false;
                        cutlock.Message = OutOfDateError;
                        return cutlock;
                    }
                }
            }
            return cutlock;
        }

        /// <summary>
        /// Returns the root product ID and label for a product ID. Only the first request for an ID
        /// calls Util.GetProductInfor; later requests reuse the stored ProductInfor.
        /// </summary>
        private void GetProductRootIDAndProductDescription(string productID, out string rootProductID, out string productDescription)
        {
            ProductInfor p = null;
            if (!ht.Contains(productID))
            {
                p = MimeRia.Infrastructure.JalriTo.Util.GetProductInfor(productID);
                ht.Add(productID, p);
            }
            p = (ProductInfor)ht[productID];
            rootProductID = p.RootProductID;
            productDescription = p.ProductLabel;
        }

        /// <summary>
        /// Calls Read for every job first, and then tests the same Job objects for PartialBatched.
        /// Only those jobs are passed to UpdateJobProcessHelp. When none qualify, the preset result
        /// with Result false is returned.
        /// </summary>
        private UpdateResult UpdateJobProcess(JobCollection jobs)
        {
            UpdateResult updateResult = new UpdateResult();
            updateResult.Result = false;
            updateResult.Message = "All jobs in this batch are partially bacthed";
            //jobs needed to be batched
            JobPersistenceManager jpm = new JobPersistenceManager();
            JobCollection tmpJobs = new JobCollection();
            foreach (Job job in jobs)
            {
                jpm.Read(job);
            }
            foreach (Job job in jobs)
            {
                if (job.State == JobState.PartialBatched)
                    tmpJobs.Add(job);
            }
            if (tmpJobs.Count > 0)
                return UpdateJobProcessHelp(tmpJobs);
            return updateResult;

        }

        /// <summary>
        /// Looks up the "Completed" process status row, loads the project groupings and workflow
        /// assignments for the given job IDs, and marks each Cutting/Cutting process assignment
        /// with that status. It then raises every grouping's Version by one and commits everything
        /// with one CommitAll. Finally it copies the new versions back into the Job objects.
        /// </summary>
        private UpdateResult UpdateJobProcessHelp(JobCollection jobs)
        {
            UpdateResult updateResult = new UpdateResult();
            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessStatus.Columns.ProcessStatusName, "Completed");
            MimeRia.Infrastructure.JalriTo.ProcessStatus ps = dm.GetProcessStatus();

            List<int> selJobIDs = new List<int>();
            foreach (Job job in jobs)
            {
                selJobIDs.Add(job.JobID);
            }


            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)Images.Job);
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, selJobIDs, MatchType.In);
            ProjectGroupingCollection prjCol = dm.GetProjectGroupingCollection();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobID, selJobIDs, MatchType.In);

            // The fetch path loads the process assignment chain so that the property navigation
            // below has its rows.
            JobToWorkflowAssignmentCollection jtwaCol = dm.GetJobToWorkflowAssignmentCollection(FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process);
            foreach (JobToWorkflowAssignment jtwa in jtwaCol)
            {
                foreach (ConcreteJobToProcessAssignment conjtwa in jtwa.ConcreteJobToProcessAssignments)
                {
                    MimeRia.Infrastructure.JalriTo.ProcessGroup s = conjtwa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup;
                    MimeRia.Infrastructure.JalriTo.Process p = conjtwa.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process;
                    // Both the process group name and the process name must equal "Cutting" for
                    // the status to change.
                    if (s.ProcessGroupName == "Cutting" && p.ProcessName == "Cutting")
                        conjtwa.ProcessStatus = ps;
                }
            }
            foreach (ProjectGrouping p in prjCol)
            {
                // Raising the grouping Version makes any holder of the old value fail the version
                // check in GetCutLock. For example, 7 becomes 8 once committed.
                p.Version += 1;
            }
            try
            {
                // The status changes and version bumps are saved together by this one commit.
                dm.CommitAll();
                //update job in job collection
                foreach (Job job in jobs)
                {
                    // Looked up by JobID because the groupings were queried with JobIDs as
                    // ChildID. After this a job holds the committed version, so its own next lock
                    // check passes.
                    job.Version = (int)prjCol.FindByChildID(job.JobID).Version;
                    foreach (JobProcess jp in job.JobProcessCollection)
                    {
                        if (jp.ProcessGroup.ProcessGroupName == "Cutting" && jp.Process.ProcessName == "Cutting")
                        {
                            MimeRia.Infrastructure.Interface.BusinessEntities.ProcessStatus pStatus = new MimeRia.Infrastructure.Interface.BusinessEntities.ProcessStatus();
                            pStatus.ProcessStatusID = ps.ProcessStatusID;
                            pStatus.ProcessStatusName = ps.ProcessStatusName;
                        }

                    }
                }
                updateResult.Result = true;
                updateResult.Message = "";
            }
            catch (System.Data.SqlClient.SqlException) { updateResult.Result = false; updateResult.Message = "UpdateProcessStatus failed due to database error"; }
            catch (Exception) { updateResult.Result = false; updateResult.Message = "UpdateProcessStatus failed due to system error"; }
            return updateResult;

        }

        /// <summary>
        /// Returns every production run with no filter, filling only header fields. JobsInBatch and
        /// ProductsInBatch stay unset, unlike in GetBatch.
        /// </summary>
        public BatchCollection GetAllBatches()
        {
            BatchCollection batches = new BatchCollection();
            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.Clear();
            ProductionRunCollection prCol = dm.GetProductionRunCollection();
            foreach (ProductionRun pr in prCol)
            {
                Batch b = new Batch();
                b.BatchID = pr.ProductionRunID;
                b.BatchName = pr.ProductionRunName;
                b.CreationDate = (DateTime)pr.ProductionDateTime;
                b.BatchStatus = GetSYREVANBatchStatus((int)pr.ProductionStatus);
                b.Version = (int)pr.Version;
                b.BatchScheduleDate = (DateTime)pr.BatchScheduleDate;
                b.BatchFilePath = pr.ProductionFilePath;
                batches.Add(b);
            }
            return batches;
        }

        /// <summary>
        /// Gets the status object from GetInstance and selects the item that matches the numeric
        /// production status.
        /// </summary>
        private SYREVANBatchStatus GetSYREVANBatchStatus(int productionStatus)
        {
            SYREVANBatchStatus status = SYREVANBatchStatus.GetInstance();
            status.SetSelectedItem(productionStatus);
            return status;
        }

        /// <summary>
        /// Builds one Job per batched material list detail from the fetched graph. Whether several
        /// details of one material list collapse into one entry depends on how
        /// JobCollection.Contains compares Job objects.
        /// </summary>
        private JobCollection GetBatchJobCollection(ProductionRun pr)
        {
            JobCollection jobFullCol = new JobCollection();
            foreach (WorkOrder wo in pr.WorkOrders)
            {
                foreach (BatchedMaterialListDetail bmld in wo.BatchedMaterialListDetails)
                {
                    MaterialList ml = bmld.MaterialListDetail.MaterialList;
                    Site s = bmld.MaterialListDetail.MaterialList.Site;
                    Project p = bmld.MaterialListDetail.MaterialList.Site.Project;
                    ProjectGrouping prjGroup = bmld.MaterialListDetail.MaterialList.Site.Project.ProjectGrouping;
                    Job jobFull = new Job();
                    // The job's ID is the material list ID, and its state and status are parsed
                    // from the material list's stored text.
                    jobFull.JobID = ml.MaterialListID;
                    jobFull.Project = p.ProjectName;
                    jobFull.Site = s.SiteName;
                    jobFull.JobName = ml.MaterialListName;
                    jobFull.State = (JobState)Enum.Parse(typeof(JobState), ml.State.ToString());
                    jobFull.ShipDate = (DateTime)ml.DeliveryDateTime;
                    jobFull.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(ml.OutfeedOptimization);
                    jobFull.Status = bribeLioUtility.ParseEnum<MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status>(ml.Status);
                    jobFull.PlanLevel = ml.PlanLevel;
                    jobFull.JobNumber = ml.AltJobNo;
                    if (!jobFullCol.Contains(jobFull))
                        jobFullCol.Add(jobFull);
                }

            }
            return jobFullCol;

        }

        /// <summary>
        /// Aggregates the batch's material list details into one Product per product ID. Details
        /// are visited in ascending detail-ID order, so the lowest-numbered detail supplies the
        /// product name. Quantities and lengths are added only for details whose piece function is
        /// Job or Prepull.
        /// </summary>
        private ProductCollection GetBatchProductCollection(ProductionRun pr)
        {
            ProductCollection batchProductCol = new ProductCollection();
            Hashtable ProductHT = new Hashtable();
            foreach (WorkOrder wo in pr.WorkOrders)
            {
                foreach (BatchedMaterialListDetail bw in wo.BatchedMaterialListDetails.SortByMaterialListDetailID(SortDirection.Ascending))
                {
                    MaterialListDetail ml = bw.MaterialListDetail;
                    Product p = new Product();
                    p.ProductName = ml.ProductDescription;
                    p.ProductID = ml.ProductID;
                    // The first detail for a product ID stores its new Product; later details find
                    // that entry instead.
                    if (!ProductHT.Contains(p.ProductID.ToString()))
                    {
                        ProductHT.Add(p.ProductID.ToString(), p);

                    }

                    // Points p at the stored instance so that the sums below accumulate on one
                    // object per product ID.
                    p = (Product)ProductHT[p.ProductID.ToString()];



                    if (ml.PieceFunction.Equals(PieceFunctionTypes.Job.Description()) || ml.PieceFunction.Equals(PieceFunctionTypes.Prepull.Description()))
                    {
                        // For example, details of one product with quantity 4 and length 10.5,
                        // then quantity 2 and length 12, give ProductQuantity 6 and LinearFootage
                        // and DecimalLength of 42 + 24 = 66. Both fields hold the same
                        // length-times-quantity sum.
                        p.ProductQuantity += (int)ml.ProductQuantity;

                        p.DecimalLength += (decimal)ml.DecimalLength * (decimal)(int)ml.ProductQuantity;
                        p.LinearFootage += (((decimal)ml.DecimalLength) * (decimal)((int)ml.ProductQuantity));
                    }
                }
            }

            // Hashtable.Values has no defined order, so the returned products are not sorted.
            foreach (Product p in ProductHT.Values)
            {
                batchProductCol.Add(p);
            }

            return batchProductCol;
        }

        public UpdateResult ProduceBatch(Batch batch)
        {

            // Only the batch ID is sent to the adapter; no lock is taken here.
            return cutServicesAdapterService.ProduceBatch(batch.BatchID);
        }
        /// <summary>
        /// Takes the batch-wide lock from GetLockOnBatch, has the adapter undo the batch, and then
        /// releases the lock. If the lock is refused, an exception with the word "undone" is thrown
        /// and nothing is undone.
        /// </summary>
        public UpdateResult UndoBatch(Batch batch)
        {
            UpdateResult updateresult = null;

            OptifabLock lk = GetLockOnBatch(batch);

            if (lk.Success)
            {
                updateresult = cutServicesAdapterService.UndoBatch(batch.BatchID);
            }
            else
            {
                updateresult = new UpdateResult();
                updateresult.Result = lk.Success;
                updateresult.Message = lk.Message;
                throw new bribeLioException("MSG_BatchLockFailed", "undone");
            }

            ReleaseLock(lk);

            return updateresult;
        }




        #region "Undo Batch"

        /// <summary>
        /// Rebuilds the batch's lock resources from what is stored for the production run rather
        /// than from the caller's lists. It includes the run itself, the job groupings, and every
        /// product item of its numeric and non-numeric products. It then acquires the lock and
        /// confirms that the caller's batch Version still matches the stored run.
        /// </summary>
        public OptifabLock GetLockOnBatch(Batch batch)
        {
            OptifabLock lk;
            DataManager dm = new DataManager(Config.Dsn);

            // The caller's JobsInBatch is replaced with placeholder jobs built from the stored job
            // IDs, and their UID and Version are filled in further down.
            batch.JobsInBatch = new JobCollection();

            ProductionRunMgr mgr = new ProductionRunMgr(Config.Dsn);

            //get the job ids and product ids of the production batch
            Hashtable hJobIDProdIDs = mgr.GetAllJobIdsAndProductIds(batch.BatchID);
            // No stored job IDs means there is nothing current to undo. The failed lock is
            // returned without contacting the lock manager.
            if (hJobIDProdIDs.Count == 0)
            {
                lk = new OptifabLock();
                lk.Success = false;
                lk.Message = OutOfDateError;
                return lk;
            }

            Hashtable lockResourceIds = new Hashtable();
            ArrayList jobIds = new ArrayList();
            ArrayList prodIds = new ArrayList();
            ArrayList SupplierSeries = new ArrayList();

            ArrayList prodIdList = null;

            // Keys are job IDs as strings; each value is an ArrayList of product ID strings for
            // that job.
            foreach (string JobID in hJobIDProdIDs.Keys)
            {
                jobIds.Add(JobID);
                //products related to the job id 
                prodIdList = (ArrayList)hJobIDProdIDs[JobID];

                foreach (string prodID in prodIdList)
                {  

                    //item for lock
                    if (Util.IsTJProduct(prodID))
                    {
                        //look for unique TJ products and place them in an arraylist
                        if (!prodIds.Contains(prodID))
                        {
                            prodIds.Add(prodID);
                        }
                    }
                    else
                    {

                        //find non-TJ products and add them to the lock resources
                        if (!SupplierSeries.Contains(prodID))
                        {
                            SupplierSeries.Add(prodID);
                        }

                    }


                }

                Job jobRow = new Job();
                // The placeholder carries only ChildID, parsed from the string key. Duplicate
                // detection relies on JobCollection.Contains.
                jobRow.ChildID = Convert.ToInt32(JobID);

                if (!batch.JobsInBatch.Contains(jobRow))
                {
                    batch.JobsInBatch.Add(jobRow);
                }

            }


            ArrayList idArray = new ArrayList();
            idArray.Add(batch.BatchID);
            // The ProductionRun key is always present, so the batch row is locked even when every
            // other list is empty.
            lockResourceIds.Add(LockResourceName.ProductionRun.ToString(), idArray);

            if (jobIds.Count > 0)
            {
                JobCollection jobCol = new JobCollection();

                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, jobIds, MatchType.In);
                dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, (int)Images.Job, MatchType.Exact);
                //from projectgrouping
                ProjectGroupingCollection jobFullCol = dm.GetProjectGroupingCollection();
                // The list is cleared and refilled with grouping UIDs, so the ProjectGrouping key
                // holds UIDs, as it does in GetLock.
                jobIds.Clear();
                foreach (ProjectGrouping projG in jobFullCol)  
                {
                    
                        jobIds.Add(projG.Uid);
                        // set uid and version of the matching job
                        foreach (Job jRow in batch.JobsInBatch)
                        {
                            if ((jRow.JobID == projG.ChildID))
                            {
                                jRow.UID = projG.Uid;
                                jRow.Version = (int)projG.Version;
                                break;
                            }
                        } 

    
                }


                // The key is only added when the run has job IDs; otherwise the lock request has
                // no ProjectGrouping entry.
                lockResourceIds.Add(LockResourceName.ProjectGrouping.ToString(), jobIds);
            }

            //products

            if (prodIds.Count > 0)
            {
                dm.QueryCriteria.Clear();
                // Unlike GetTJProductItemIDs, there is no Location filter here, so every item of
                // each product is locked.
                dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, prodIds, MatchType.In);
                TJProductItemCollection TJProductItemCol = dm.GetTJProductItemCollection();


                ArrayList itemIds = new ArrayList();

                foreach (TJProductItem prodItem in TJProductItemCol)
                {
                    itemIds.Add(prodItem.ProductItemID);
                }

                lockResourceIds.Add(LockResourceName.TJProductItem.ToString(), itemIds);

            }

            if (SupplierSeries.Count > 0)
            {

                dm.QueryCriteria.Clear();
                // There is no Location filter here either, so every item of each supplier series
                // is locked.
                dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, SupplierSeries, MatchType.In);
                NonTJProductItemCollection nonTJProductItemCol = dm.GetNonTJProductItemCollection();
                ArrayList itemIds = new ArrayList();


                foreach (NonTJProductItem nonTJProdItem in nonTJProductItemCol)
                {
                    itemIds.Add(nonTJProdItem.ProductItemID);
                }

                lockResourceIds.Add(LockResourceName.NonTJProductItem.ToString(), itemIds);
            }

            //right lock manager to get lock
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);

            //GET THE LOCKS
            lk = lockMgr.GetLock(lockResourceIds);


            if (lk.Success)
            {
                // With the lock held, the run is read again. A missing run, or a Version differing
                // from the batch's (for example batch 2 against stored 3), releases the lock and
                // returns OutOfDateError.
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, batch.BatchID);
                ProductionRun prodRun = dm.GetProductionRun();
                if ((prodRun == null) || (batch.Version != (int)prodRun.Version))
                {

                    lockMgr.ReleaseLock(lk);
                    lk.Success = false;
                    lk.Message = OutOfDateError;
                    return lk;
                }
            }

            return lk;

        } 
        #endregion
        #region UpdateBatch


        /// <summary>
        /// Chooses one of three paths. A changed name moves the saw-file folder and then writes the
        /// database. Otherwise a changed schedule date writes only the database. With neither
        /// change, it returns success without touching storage. A date change made together with a
        /// rename is saved on the rename path, since UpdateBatchInDb writes both fields.
        /// </summary>
        public virtual UpdateResult UpdateBatch(Batch batch)
        {
            UpdateResult updateResult = new UpdateResult();

            if (UpdatingBatchName(batch))
            {
                // The stored ProductionFilePath is the folder that is moved; the folder must
                // exist, or the rename is refused.
                string ArchivedBatchDirectory = GetArchivedBatchDirectory(batch);

                if (ArchivedBatchDirectoryExistsOnFileSystem(ArchivedBatchDirectory))
                {
                    // The folder is moved before the database write, and the finally block below
                    // undoes the move when the write does not commit.
                    updateResult = UpdateBatchDirectoryName(batch);

                    if (updateResult.Result)
                    {
                        // BatchFilePath must hold the new folder before UpdateBatchInDb, because
                        // that method stores it.
                        batch.BatchFilePath = GetNewBatchFileDirectoryName(batch);

                        bool committed = false;
                        // committed stays false when UpdateBatchInDb throws a lock or stale-data
                        // exception, so finally moves the folder back before the exception
                        // continues to the caller.
                        try
                        {
                            updateResult = UpdateBatchInDb(batch);
                            committed = updateResult.Result;
                        }
                        finally
                        {
                            if (!committed)
                            {
                                // The database still holds the old path, so the folder goes back there.
                                MoveBatchDirectory(batch.BatchFilePath, ArchivedBatchDirectory);
                                batch.BatchFilePath = ArchivedBatchDirectory;
                            }
                        }
                    }
                }
                else
                {
                    updateResult.Result = false;
                    updateResult.Message = "Saw file for this batch cannot be found. \n"
                                        + "Saw file is required to change batch name. \n"
                                        + "Batch name cannot be changed at this time";
                }
            }
            else if (UpdatingBatchScheduledDate(batch))
            {
                updateResult = UpdateBatchInDb(batch);
            }
            else
            {
                // With no name or date change, nothing is written and the update counts as
                // successful.
                updateResult.Result = true;
            }
            return updateResult;
        }

        /// <summary>
        /// Compares the stored run name with the batch's name using string.Equals, which is
        /// ordinal, so a change of letter case alone counts as a rename. A missing run gives false.
        /// </summary>
        protected virtual bool UpdatingBatchName(Batch batch)
        {
            bool UpdateBatchName;

            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, batch.BatchID);
            ProductionRun prodRun = dm.GetProductionRun();
            if (prodRun == null)
            {
                return false;
            }

			if (prodRun.ProductionRunName.Equals(batch.BatchName))
			{
				UpdateBatchName = false;
			}
			else
			{
				UpdateBatchName = true;
			}
            return UpdateBatchName;
        }

        /// <summary>
        /// Compares the run's ProductionDateTime with batch.BatchScheduleDate, and any difference
        /// counts as a change. A missing run gives false.
        /// </summary>
        protected virtual bool UpdatingBatchScheduledDate(Batch batch)
        {
            bool UpdateBatchScheduledDate;

            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, batch.BatchID);
            ProductionRun prodRun = dm.GetProductionRun();
            if (prodRun == null)
            {
                return false;
            }

            if (!prodRun.ProductionDateTime.Equals(batch.BatchScheduleDate))
            {
                UpdateBatchScheduledDate = true;
            }
            else
            {
                UpdateBatchScheduledDate = false;
            }
            return UpdateBatchScheduledDate;
        }

        /// <summary>
        /// Locks the single ProductionRun resource for the batch, re-reads the run, checks Version,
        /// and writes the schedule date, name and path with the version raised by one. For example,
        /// stored and batch Version 5 become 6 after a successful commit. A stale version releases
        /// the lock and throws MSG_BatchDataStale. A refused lock throws MSG_BatchLockFailed.
        /// </summary>
        protected virtual UpdateResult UpdateBatchInDb(Batch batch)
        {
            UpdateResult updateResult = new UpdateResult();

            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            OptifabLock fLock = lockMgr.GetLock(LockResource.ProductionRun, batch.BatchID);
            if (fLock.Success)
            {
                //Update the ProductionRun Table with new Name and SawFileName

                DataManager dm = new DataManager(Config.Dsn);

                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, batch.BatchID);
                ProductionRun prodRun = dm.GetProductionRun();
                if (prodRun == null)
                {
                    updateResult.Result = false;
                    updateResult.Message = string.Empty;
                    return updateResult;
                }
                else if (batch.Version != (int)prodRun.Version)
                {
                    lockMgr.ReleaseLock(fLock);
                    updateResult.Result = false;
                    updateResult.Message = OutOfDateError;
                    throw new bribeLioException("MSG_BatchDataStale", "Update");
                }

                prodRun.BatchScheduleDate = batch.BatchScheduleDate;

                prodRun.ProductionRunName = batch.BatchName;
                prodRun.ProductionFilePath = batch.BatchFilePath;
                // Raising the stored version makes any other copy of this batch fail its next
                // version check.
                prodRun.Version += 1;

                try
                {
                    dm.CommitAll();
                    // The caller's copy is raised to match, so its next update passes the version
                    // check.
                    ++batch.Version;
                    updateResult.Result = true;
                }
                catch (Exception)
                {
                    updateResult.Result = false;
                    updateResult.Message = dbError;
                }
                finally
                {
                    // The lock is released whether or not the commit succeeds.
                    lockMgr.ReleaseLock(fLock);
                }
            }
            else
            {
                updateResult.Result = false;
                updateResult.Message = fLock.Message;
                throw new bribeLioException("MSG_BatchLockFailed", "Update");
            }
            return updateResult;
        }

        /// <summary>
        /// Moves the folder from the stored path to the path built from the batch's new name.
        /// Success or failure comes back from MoveBatchDirectory.
        /// </summary>
        protected virtual UpdateResult UpdateBatchDirectoryName(Batch batch)
        {
            UpdateResult updateResult = new UpdateResult();

            string ArchivedBatchDirectory = GetArchivedBatchDirectory(batch);
            string NewBatchDirectoryName = GetNewBatchFileDirectoryName(batch);

            updateResult = MoveBatchDirectory(ArchivedBatchDirectory, NewBatchDirectoryName);

            return updateResult;

        }

        /// <summary>
        /// Keeps the timestamp of the stored folder name and puts the batch's new name in front of
        /// it. For example, a stored path "...\Old &lt;stamp&gt;\" with the new name "Line2" gives
        /// "Line2 &lt;stamp&gt;" under the current output folder, ending in a backslash.
        /// </summary>
        protected virtual string GetNewBatchFileDirectoryName(Batch batch)
        {
            string ArchivedBatchDirectory = GetArchivedBatchDirectory(batch);

            string BatchDirectory = ExtractBatchDirectoryFromArchivedBatchDirectoryPath(ArchivedBatchDirectory);
            string BatchName = ExtractBatchNameFromBatchDirectory(BatchDirectory);
            string Timestamp = ExtractBatchTimestampFromBatchDirectory(BatchDirectory);

            string NewBatchDirectoryName = BuildBatchDirectoryName(batch.BatchName, Timestamp);

            string NewBatchFileDirectoryName = GetFullyQualifiedPathNameToNewBatchDirectory(NewBatchDirectoryName);

            return NewBatchFileDirectoryName;
        }

        /// <summary>
        /// Uses the configured reports directory plus the SawFile MainFolder when the configured
        /// directory exists. Otherwise it uses the application base directory plus MainFolder.
        /// </summary>
        public virtual string GetFullyQualifiedPathNameToNewBatchDirectory(string NewBatchDirectoryName)
        {
            string BvxOutputDirectoryFromConfig = GetBvxOutputDirectoryFromConfig();

            string NewBatchFileDirectoryName;

            if (BvxOutputDirectoryFromConfigExistsOnFileSystem(BvxOutputDirectoryFromConfig))
            {
                string SawFileOutputDirectory = GetSawFileOutputDirectory();

                NewBatchFileDirectoryName = BuildFullyQualifiedBatchDirectoryName(SawFileOutputDirectory, NewBatchDirectoryName);
            }
            else
            {
                string DefaultStellarOutputDirectory = GetDefaultStellarOutputDirectory();

                NewBatchFileDirectoryName = BuildFullyQualifiedBatchDirectoryName(DefaultStellarOutputDirectory, NewBatchDirectoryName);
            }

            // The trailing backslash matters: ExtractBatchDirectoryFromArchivedBatchDirectoryPath
            // takes the second-to-last segment after splitting on backslashes, so the stored path
            // must end with one for the batch folder to be found on the next rename.
            if (!NewBatchFileDirectoryName.EndsWith("\\"))
                NewBatchFileDirectoryName += "\\";

            return NewBatchFileDirectoryName;
        }

        protected virtual string GetSawFileOutputDirectory()
        {
            // The configured directory and the MainFolder setting are always joined with one
            // backslash.
            string SawFileOutputDirectory = GetBvxOutputDirectoryFromConfig() + "\\" + AppConfig.GetInstance().SawFile["MainFolder"];

            return SawFileOutputDirectory;
        }

        protected virtual string GetDefaultStellarOutputDirectory()
        {
            string DefaultStellarOutputDirectory = AppDomain.CurrentDomain.BaseDirectory + AppConfig.GetInstance().SawFile["MainFolder"];

            return DefaultStellarOutputDirectory;
        }

        protected virtual string GetBvxOutputDirectoryFromConfig()
        {
            // Reads the directory through the current work item's CutConfigService, not through
            // the injected cutconfigService field.
            string BvxOutputDirectoryFromConfig = bribeLioUtility.GetiLevelWorkItem().CutConfigService.
                GetConfigValue(Configs.ProductionReportsDirectory.Name).NewValue;

            return BvxOutputDirectoryFromConfig;
        }

        /// <summary>
        /// Copies the whole tree to the destination and then deletes the source recursively. Any
        /// exception is turned into Result false, with the exception message as the result message,
        /// instead of being thrown.
        /// </summary>
        protected virtual UpdateResult MoveBatchDirectory(string SourcePath, string DestinationPath)
        {
            UpdateResult updateResult = new UpdateResult();

            updateResult.Result = true;
            try
            {
                //moving the folder is slow, so copy it and then delete the source
                DirectoryInfo DirectoryToBeCopied = new DirectoryInfo(SourcePath);
                DirectoryInfo DestinationDir = new DirectoryInfo(DestinationPath);
                CopyDirectory(DirectoryToBeCopied, DestinationDir);
                DirectoryToBeCopied.Delete(true);

            }
            catch (Exception e)
            {
                updateResult.Result = false;
                updateResult.Message = e.Message;
            }
            return updateResult;
        }

        /// <summary>
        /// Creates the destination if missing, copies the files at this level, and then recurses
        /// into each subfolder under a folder of the same name.
        /// </summary>
        protected virtual void CopyDirectory(DirectoryInfo diSourceDir,DirectoryInfo diDestDir)
        {
            if (!diDestDir.Exists)
           {
               diDestDir.Create();
           }
           FileInfo[] files = diSourceDir.GetFiles();
           foreach (FileInfo fi in files)
           {
               // CopyTo without overwrite throws IOException when the destination file already
               // exists; MoveBatchDirectory reports that as a failed result.
               fi.CopyTo(Path.Combine(diDestDir.FullName, fi.Name));
           }
           DirectoryInfo[] dirs = diSourceDir.GetDirectories();
           foreach (DirectoryInfo dir in dirs)
           {
               CopyDirectory(dir, new DirectoryInfo(Path.Combine(diDestDir.FullName, dir.Name)));
           }

        }

        protected virtual bool ArchivedBatchDirectoryExistsOnFileSystem(string ArchivedBatchDirectoryPath)
        {
            // Directory.Exists returns false rather than throwing for a null, empty or invalid
            // path.
            bool ArchivedBatchDirectoryExists = Directory.Exists(ArchivedBatchDirectoryPath);

            return ArchivedBatchDirectoryExists;
        }

        protected virtual bool BvxOutputDirectoryFromConfigExistsOnFileSystem(string BvxOutputDirectoryFromConfig)
        {
            bool BvxOutputDirectoryFromConfigExists = Directory.Exists(BvxOutputDirectoryFromConfig);

            return BvxOutputDirectoryFromConfigExists;
        }

        /// <summary>
        /// Splits on backslashes and takes the second-to-last segment. For example, "C:\Out\Saw\Old
        /// &lt;stamp&gt;\" splits into [..., "Old &lt;stamp&gt;", ""], giving "Old &lt;stamp&gt;".
        /// A path with no backslash makes the index -1 and throws.
        /// </summary>
        public virtual string ExtractBatchDirectoryFromArchivedBatchDirectoryPath(string SawFileOutputPath)
        {
            string[] archivedBatchDirectoryValues = SawFileOutputPath.Split('\\');
            string BatchDirectory = archivedBatchDirectoryValues[archivedBatchDirectoryValues.Length - 2];

            return BatchDirectory;
        }

        public string ExtractBatchNameFromBatchDirectory(string BatchDirectory)
        {
            //readiness engine requires that we append the appropriate batch timestamp
            //to each batch directory name.
            //
            //Format: 
            //    {Batch Name} {Batch Timestamp}
            //    
            //Ex: "Batch_ID_138 2010-04-14 14.38.42

            string BatchTimestampFormat = "####-##-## ##.##.##";
            // The format string is used only for its length of 19. The name is everything before
            // the last 19 characters, trimmed. For example, "Line2 " plus a 19-character stamp
            // gives "Line2". A folder name shorter than 19 characters makes Substring throw.
            string BatchName = BatchDirectory.Substring(0, BatchDirectory.Length - BatchTimestampFormat.Length).Trim();

            return BatchName;
        }

        public string ExtractBatchTimestampFromBatchDirectory(string BatchDirectory)
        {
            string BatchTimestampFormat = "####-##-## ##.##.##";
            // The timestamp is the last 19 characters of the folder name.
            string BatchTimestamp = BatchDirectory.Substring(BatchDirectory.Length - BatchTimestampFormat.Length).Trim();

            return BatchTimestamp;
        }

        public string BuildBatchDirectoryName(string BatchName, string Timestamp)
        {
            // Joins the name and timestamp with one space, the form the two extractors above split
            // apart.
            string BatchDirectoryName = BatchName + ' ' + Timestamp;

            return BatchDirectoryName;
        }

        public string BuildFullyQualifiedBatchDirectoryName(string SawFileOutputPath, string NewBatchDirectoryName)
        {
            string FullyQualifiedBatchDirectoryName;

            // The separator is added only when the path lacks a trailing backslash, so the result
            // never has a doubled separator at the join.
            if (SawFileOutputPath.EndsWith("\\"))
            {
                FullyQualifiedBatchDirectoryName = SawFileOutputPath + NewBatchDirectoryName;
            }
            else
            {
                FullyQualifiedBatchDirectoryName = SawFileOutputPath + '\\' + NewBatchDirectoryName;
            }

            return FullyQualifiedBatchDirectoryName;
        }

        /// <summary>
        /// Expects the production run to exist, since its ProductionFilePath is read with no null
        /// test.
        /// </summary>
        protected virtual string GetArchivedBatchDirectory(Batch batch)
        {
            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductionRun.Columns.ProductionRunID, batch.BatchID);
            ProductionRun prodRun = dm.GetProductionRun();

            string SawFilePathForThisBatch = prodRun.ProductionFilePath;

            return SawFilePathForThisBatch;
        }
        #endregion
        #region GetProductForBundleCount
        /// <summary>
        /// Loads one material list with its details and returns a Product for each detail of the
        /// given product whose State is "Init", in stored detail order.
        /// </summary>
        public ProductCollection GetProductForBundleCount(int JobID, int ProductID)
        {
            DataManager dm = new DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, JobID);
            MaterialList ml = dm.GetMaterialList(FetchPath.MaterialList.MaterialListDetail);

            ProductCollection prodCollection = new ProductCollection();

            foreach (MaterialListDetail md in ml.MaterialListDetails)
            {
                // The stored product ID string is compared with the integer's text, so it must
                // match exactly. For example, "01883309" does not match 1883309.
                if (md.ProductID.Equals(ProductID.ToString()) && md.State.Equals("Init"))
                {
                    Product p = new Product();
                    p.IsBlocking = (bool)md.IsBlocking;
                    p.IsCuttable = (bool)md.IsCuttable;
                    p.BundleNumber = md.BundleNumber;
                    p.ProductID = md.ProductID;
                    p.ProductName = md.ProductDescription;
                    p.ProductQuantity = (int)md.ProductQuantity;
                    p.CutOrder = md.CutOrder;
                    p.DecimalLength = (decimal)md.DecimalLength;
                    p.JobID = (int)md.MaterialListID;
                    p.JobName = ml.MaterialListName;
                    p.LengthDescription = md.LengthDescription;
                    p.Level = ml.PlanLevel;
                    p.MaterialListDetailID = md.MaterialListDetailID;
                    p.MaterailListDetailRootID = (int)md.MaterialListDetailRootID;
                    p.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(md.OutfeedOptimization);
                    p.PlotLabel = md.PlotLabel;
                    p.PanelNumber = md.PanelNumber;
                    // The adapter is called once for each matching detail, each time with the same
                    // ProductID.
                    p.UnitSize = cutServicesAdapterService.GetProductUnitSize(ProductID);

                    prodCollection.Add(p);
                }
            }

            return prodCollection;
        }
        #endregion
        #endregion
         
    }
}
