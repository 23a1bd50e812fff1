/*
 * Builds, loads, lists, optimizes, commits, produces and undoes cut batches, and keeps the
 * workflow process statuses of the jobs in those batches in step with each change. Batch work
 * itself is handed to the injected optimizer persistence service. After a commit, undo or produce,
 * the jobs are fetched again, and their matching JobProcess entries get a new status name and an
 * Update action. They are then saved through the workflow service, wrapped in one Site. All
 * collaborators arrive through ServiceDependency property setters, so they must be injected before
 * any method is called. ProduceBatch holds a lock on the batch and always releases it in a finally
 * block.
 */
#region Using Directives
using System;
using System.Text;
using System.Collections;
using System.Collections.Generic;
using System.Security.Principal;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using Services = MimeRia.Modules.CutOptimizer.Interface.Services;

using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;

using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Configuration;
using Microsoft.VisualBasic;

using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;

using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Modules.CutOptimizer.Interface.Services;

using Constants = MimeRia.Infrastructure.Interface.Constants;
using Site = MimeRia.Infrastructure.Interface.BusinessEntities.Site;
using SiteCollection = MimeRia.Infrastructure.Interface.BusinessEntities.SiteCollection;
using BusinessConstants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using ProcessStatusEnum = MimeRia.Modules.SharedServices.Services.Interface.Constants.ProcessStatusEnum;
using MimeRia.Infrastructure.Library.Helper;

#endregion

namespace MimeRia.Modules.CutOptimizer.Services
{
    public class CutOptimizerService : RenvoRaOptimizerService
    {
        #region Private Members

        /// <summary>
        /// Backing field for the injected persistence service, which does the batch, job and
        /// scenario storage work for nearly every public method here.
        /// </summary>
        private RenvoRaOptimizerPersistenceService cutOptimizerPersistenceService;
        private RenvoRaConfigService cutConfigService;
        /// <summary>
        /// Set-only injected collaborators: authzService answers the operation permission checks,
        /// jobDataService reloads and closes jobs, and workflowService loads and saves job
        /// processes.
        /// </summary>
        private IiLevelAuthorizationService authzService;
        IJobDataService jobDataService;
        IWorkflowService workflowService;
        #endregion

        #region Constructor
        #endregion

        #region Service imports
        /// <summary>
        /// Filled by CompositeUI dependency injection when the service is built; a null here makes
        /// every delegating method throw.
        /// </summary>
        [ServiceDependency]
        public RenvoRaOptimizerPersistenceService CutOptimizerPersistenceService
        {
            get
            {
                return cutOptimizerPersistenceService;
            }
            set
            {
                cutOptimizerPersistenceService = value;
            }
        }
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

        [ServiceDependency]
        public IiLevelAuthorizationService AuthzService
        {
            set { authzService = value; }
        }

        [ServiceDependency]
        public IJobDataService JobDataService
        {
            set { jobDataService = value; }
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { workflowService = value; }
        }
        #endregion

        #region RenvoRaOptimizerService Methods

        /// <summary>
        /// Creates a new, empty batch with the configured production name
        /// and the status New.
        /// </summary>
        /// <returns>Batch</returns>
        public Batch CreateNewBatch()
        {
            // The batch starts named after the ProductionName config value, with creation and
            // schedule dates set to now and empty job and product collections.
            Batch batch = new Batch();
            batch.BatchName = cutConfigService.GetConfigValue(Constants.Configs.ProductionName.Name).NewValue;
            batch.CreationDate = System.DateTime.Now;
            batch.BatchStatus = BusinessConstants.SYREVANBatchStatus.GetInstance();
            batch.BatchScheduleDate = System.DateTime.Now;
            // The status object must be assigned before SelectedItem can be set on it; otherwise
            // this line would dereference null.
            batch.BatchStatus.SelectedItem = BusinessConstants.SYREVANBatchStatus.New;
            batch.JobsInBatch = new JobCollection();
            batch.ProductsInBatch = new ProductCollection();
            return batch;
        }

        /// <summary>
        /// GetBatch - Gets the batch for BatchID selected by user.
        /// </summary>
        public Batch GetBatch(int BatchID)
        {
            Batch batch = cutOptimizerPersistenceService.GetBatch(BatchID);

            // A missing batch or one already Produced is treated as stale data. The status is
            // compared through BatchStatus.ToString() against the Produced description.
            if (batch == null || batch.BatchStatus.ToString() == BusinessConstants.SYREVANBatchStatus.Produced.Description)
            {
                throw new bribeLioException("MSG_BatchDataStale");
            }
            // Fills LengthDescription on each product of the loaded batch in place before it is
            // returned.
            ConvertLinearFtg(batch.ProductsInBatch);
            return batch;
        }

        /// <summary>
        /// Get Available Jobs that could be used to 
        /// construct a batch.
        /// </summary>
        /// <returns>Jobs that could be constructed in a batch</returns>
        public JobCollection GetAvailableJobs()
        {
            return cutOptimizerPersistenceService.GetAvailableJobs();
        }

        public JobCollection GetJobs(List<int> jobIDs)
        {
            return cutOptimizerPersistenceService.GetJobs(jobIDs);
        }


        /// <summary>
        /// Get a product members list for a given jobids list.
        /// </summary>
        /// <param name="SelectedJobIDs">Array List.</param>
        public ProductCollection GetAvailableProductsForSelectedJobIDs(ArrayList SelectedJobIDs)
        {
            // The persistence layer may return products that are already batched; they are dropped
            // below.
            ProductCollection products = cutOptimizerPersistenceService.GetAvailableProductsForSelectedJobIDs(SelectedJobIDs);

            // Conversion runs first and edits the products in place; the filter then builds a new
            // collection that holds only unbatched items.
            products = ConvertLinearFtg(products);
            products = FilterOutBatchedProducts(products);

            return products;
        }

        /// <summary>
        /// UserAuthorizedForNewBatch - checks the authorization
        /// of the credentials of the user .
        /// </summary>
        public bool UserAuthorizedForNewBatch()
        {
            // The permission is looked up by the fixed operation name NewBatch.
            return authzService.IsOperationAuthorized("NewBatch");
        }

        private ProductCollection ConvertLinearFtg(ProductCollection availableProducts)
        {
            foreach (Product pro in availableProducts)
            {
                // LinearFootage is taken as millimeters, converted to inches, and that number is
                // formatted as text by StringDimenConvert. For example, 304.8 mm becomes 12 inches
                // before it is formatted.
                pro.LengthDescription = StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(UnitConversion.GetInstance().Convert((double)pro.LinearFootage, UOM.millimeter.Name, UOM.inch.Name).ToString());
            }
            return availableProducts;
        }

        private ProductCollection FilterOutBatchedProducts(ProductCollection availableProducts)
        {
            // Returns a new collection, so the input is left unchanged; an empty input gives an
            // empty result.
            ProductCollection newProducts = new ProductCollection();
            foreach (Product pro in availableProducts)
            {
                if (!pro.IsBatched)
                {
                    newProducts.Add(pro);
                }
            }
            return newProducts;
        }

        public ScenarioCollection OptimizeBatch(Batch batch)
        {
            try
            {
                // Exceptions of the persistence call propagate to the caller.
                return cutOptimizerPersistenceService.OptimizeBatch(batch);
            }
            catch (bribeLioException ex)
            {
                throw ex;
            }
        }

        public void LaunchManualCutPatternWindow(StructScenarioKey scenarioKey)
        {
            cutOptimizerPersistenceService.LaunchManualCutPatternWindow(scenarioKey);
        }

        public Scenario CreatNewScenarioViaScenariosScreen(Scenario newScenario)
        {
            try
            {
                return cutOptimizerPersistenceService.CreatNewScenarioViaScenariosScreen(newScenario);
            }
            catch (bribeLioException ex)
            {
                throw ex;
            }
        }
        //Show all batches which not produced
        public BatchCollection GetAllBatches()
        {
            // Keeps only batches whose selected status description is not Produced, preserving
            // their order.
            BatchCollection BatchCollection = cutOptimizerPersistenceService.GetAllBatches();
            BatchCollection UnProducedBatchCollection = new BatchCollection();
            string BatchStatus;
            foreach (Batch batch in BatchCollection)
            {
                BatchStatus = batch.BatchStatus.SelectedItem.Description.ToString();
                if (BatchStatus != BusinessConstants.SYREVANBatchStatus.Produced.Description.ToString())
                {
                    UnProducedBatchCollection.Add(batch);
                }
            }
            return UnProducedBatchCollection;
        }
        //method to commit batch
        public void CommitBatch(Batch CommittedBatch, List<StructScenarioKey> selectedScenarios)
        {
            try
            {
                // Only the selected scenario keys go to persistence. Process statuses are updated
                // only after the commit returns without throwing.
                cutOptimizerPersistenceService.CommitBatch(selectedScenarios);
                UpdateBatchProcessStatusAfterCommitBatch(CommittedBatch);
            }
            catch (Exception exception)
            {
                throw exception;
            }
        }

        protected void UpdateBatchProcessStatusAfterCommitBatch(Batch CommittedBatch)
        {
            // The jobs are read again by ID, so each job's State reflects the commit rather than
            // the copy held in the batch.
            JobCollection jobs = GetBatchJobs(CommittedBatch);

            foreach (Job job in jobs)
            {
                // A job in state Complete gets its Batch/Optimize processes marked Completed; any
                // other state marks them InProgress.
                if (AllJobProductsHaveBeenOptimized(job))
                {
                    UpdateJobsOptimizeProcessStateToCompleted(job);
                }
                else
                {
                    UpdateJobsOptimizeProcessStateToInProgress(job);
                }
            }
            
            // The result of the save is not checked here; a batch with no jobs makes the save
            // return a false result without calling the workflow service.
            SaveUpdatedProcesses(jobs);
        }

        protected void UpdateBatchProcessStatusAfterUndoBatch(Batch UndoneBatch)
        {
            JobCollection jobs = GetBatchJobs(UndoneBatch);

            foreach (Job job in jobs)
            {
                // NoJobProductsHaveBeenOptimized is true for every state except InProgress, so
                // those jobs are set to NotStarted; InProgress jobs stay InProgress.
                if (NoJobProductsHaveBeenOptimized(job))
                {
                    UpdateJobsOptimizeProcessStateToNotStarted(job);
                }
                else
                {
                    UpdateJobsOptimizeProcessStateToInProgress(job);
                }
            }
            
            SaveUpdatedProcesses(jobs);
        }

        protected JobCollection GetBatchJobs(Batch batch)
        {
            // Job IDs are gathered in batch order, duplicates included, and the jobs are fetched
            // fresh from persistence.
            List<int> jobIDs = new List<int>();

            foreach (Job job in batch.JobsInBatch)
            {
                jobIDs.Add(job.JobID);
            }

            return this.CutOptimizerPersistenceService.GetJobs(jobIDs);
        }

        protected bool AllJobProductsHaveBeenOptimized(Job job)
        {
            // Only JobState.Complete counts as fully optimized.
            if (job.State == BusinessConstants.JobState.Complete)
            {
                return true;
            }

            return false;
        }

        protected bool NoJobProductsHaveBeenOptimized(Job job)
        {
            // Returns false only for JobState.InProgress; every other state, Complete included,
            // returns true.
            if (job.State == BusinessConstants.JobState.InProgress)
            {
                return false;
            }

            return true;
        }

        protected void UpdateJobsOptimizeProcessStateToCompleted(Job JobToUpdate)
        {
            // Reloading the processes also replaces the job's JobProcessCollection, which is what
            // SaveUpdatedProcesses later writes out.
            List<JobProcess> BatchOptimizeProcessesToUpdate = GetJobsOptimizeProcesses(JobToUpdate);

            UpdateJobProcessState(BatchOptimizeProcessesToUpdate, ProcessStatusEnum.Completed);
        }

        protected void UpdateJobsOptimizeProcessStateToInProgress(Job JobToUpdate)
        {
            List<JobProcess> BatchOptimizeProcessesToUpdate = GetJobsOptimizeProcesses(JobToUpdate);

            UpdateJobProcessState(BatchOptimizeProcessesToUpdate, ProcessStatusEnum.InProgress);
        }

        protected void UpdateJobsOptimizeProcessStateToNotStarted(Job JobToUpdate)
        {
            List<JobProcess> BatchOptimizeProcessesToUpdate = GetJobsOptimizeProcesses(JobToUpdate);

            UpdateJobProcessState(BatchOptimizeProcessesToUpdate, ProcessStatusEnum.NotStarted);
        }

        protected List<JobProcess> GetJobsOptimizeProcesses(Job job)
        {
            // Overwrites the job's process collection with the workflow service's current list,
            // then picks out the Batch/Optimize entries.
            job.JobProcessCollection = workflowService.GetJobProcesses(job);

            List<JobProcess> myJobProcessByBatchOptimize = job.JobProcessCollection.FindAll(IsBatchOptimizeProcess);
            return myJobProcessByBatchOptimize;
        }

        protected void UpdateJobProcessState(List<JobProcess> ProcessesToUpdate, ProcessStatusEnum UpdatedState)
        {
            // First pass writes the enum's description as the status name.
            ProcessesToUpdate.ForEach(delegate(JobProcess Process)
            {
                Process.ProcessStatus.ProcessStatusName = bribeLioUtility.GetEnumDescription(UpdatedState);
            });

            // Second pass flags each entry for Update so the save persists it; an empty list
            // leaves everything untouched.
            ProcessesToUpdate.ForEach(delegate(JobProcess Process)
            {
                Process.EntityAction = EntityAction.Update;
            });
        }

        protected bool IsBatchOptimizeProcess(JobProcess Process)
        {
            // Exact, case-sensitive match on the process name Batch/Optimize.
            return Process.Process.ProcessName.Equals("Batch/Optimize");
        }

        /// <summary>
        /// removes product material for locations that are not allowed, those are outfeed in this case
        /// </summary>
        public void FilterOutInvalidInventoryLocations(ScenarioCollection Scenarios)
        {
            foreach (Scenario scenario in Scenarios)
            {
                // Removes, per scenario, every inventory entry whose location is one of the two
                // excluded config locations; entries at other locations remain.
                scenario.ScenarioSettings.InventoryConsiderList.RemoveAll(ProductHasInvalidLocation);
            }
        }

        private bool ProductHasInvalidLocation(ProductLengthByLocation productItem)
        {
            // Both config values are read again for every item tested. An item is removed when its
            // Location equals either value exactly.
            string prepullingOutfeedValue = cutConfigService.GetConfigValue(Constants.Configs.PrepullingOutfeed.Name).NewValue.ToString();
            string cutOutputLocationValue = cutConfigService.GetConfigValue(Constants.Configs.CutOutputLocation.Name).NewValue.ToString();
            return productItem.Location == prepullingOutfeedValue
                || productItem.Location == cutOutputLocationValue;
        }

        //method to produce batch status
        public UpdateResult ProduceBatch(Batch batch)
        {
            UpdateResult updateResult = null;
            // The batch lock must be obtained first; without it nothing is produced and
            // MSG_BatchLockFailed is thrown.
            OptifabLock lockObject = cutOptimizerPersistenceService.GetLockOnBatch(batch);
            if (lockObject.Success)
            {
                try
                {
                    // When the produce result is false, the process update steps are skipped, the
                    // lock is released, and that result is returned at the end.
                    updateResult = cutOptimizerPersistenceService.ProduceBatch(batch);

                    if (updateResult.Result)
                    {
                        // Replaces batch.JobsInBatch with freshly loaded jobs, keeping only those
                        // that have a process collection; the caller's batch object is changed.
                        PopulateJobsInBatchProcessCollection(batch);
                        // Cutting processes take their status from each reloaded job's State.
                        UpdateCuttingProcess(batch.JobsInBatch);
                        // If no jobs remain after the filter, this result is false and automatic
                        // job closing is skipped.
                        UpdateResult result = SaveUpdatedProcesses(batch.JobsInBatch);

                        // Jobs are closed automatically only when the process save succeeded and
                        // the AutomaticallyCloseJobs setting equals the
                        // AfterWorkflowCompleted option.
                        if (result.Result && CutConfigService.GetConfigValue(Constants.Configs.AutomaticallyCloseJobs.Name).NewValue.Equals(Modules.CutConfig.Constants.AutomaticallyCloseJobsList.AfterWorkflowCompleted.ToString()))
                        {
                            // Receives the reloaded, filtered job list so closing decisions use
                            // current workflow data.
                            jobDataService.UpdateJobStatusBasedOnWorkflowCompletionStatus(batch.JobsInBatch);
                        }
                        
                        return updateResult;
                    }
                }
                catch(Exception ex)
                {
                    updateResult = new UpdateResult();
                    updateResult.Result = false;
                    updateResult.Message = "failed to produce the batch";
                    throw ex;
                }
                finally
                {
                    // Runs on success, on a false result and on an exception, so the lock is never
                    // kept.
                    cutOptimizerPersistenceService.ReleaseLock(lockObject);
                }
            }
            else
            {
                updateResult = new UpdateResult();
                updateResult.Result = lockObject.Success;
                updateResult.Message = lockObject.Message;
                throw new bribeLioException("MSG_BatchLockFailed", "produced");
            }
            return updateResult;

        }

        private void PopulateJobsInBatchProcessCollection(Batch batch)
        {
            // An index loop is used because each element is replaced; a foreach variable cannot be
            // assigned back into the collection.
            for (int i = 0; i < batch.JobsInBatch.Count; i++)
            {
                Job job = batch.JobsInBatch[i];
                // The lookup key carries the job's ID, node type Job, UID and Version for
                // jobDataService.GetJob.
                PSJData psjData = new PSJData();
                psjData.PrimaryKey = job.JobID;
                psjData.NodeType = PSJNodeType.Job;
                psjData.UID = job.UID;
                psjData.Version = job.Version;

                batch.JobsInBatch[i] = jobDataService.GetJob(psjData);
            }

            JobCollection JobCollectionWithCuttingProcess = new JobCollection();

            // Jobs whose reloaded JobProcessCollection is null are dropped, which keeps
            // UpdateCuttingProcess from reading a null collection.
            foreach (Job job in batch.JobsInBatch)
            {
                if (job.JobProcessCollection != null)
                {
                    JobCollectionWithCuttingProcess.Add(job);
                }
            }
            batch.JobsInBatch = JobCollectionWithCuttingProcess;
        }

        private UpdateResult SaveUpdatedProcesses(JobCollection jobsInBatch)
        {
            // An empty job list returns a false result without calling the workflow service.
            if (jobsInBatch.Count == 0)
            {
                return new UpdateResult { Result = false, Message = "Jobs have job processes" };
            }

            // The workflow save takes a SiteCollection, so all jobs are placed in a single Site.
            SiteCollection siteData = new SiteCollection();
            Site site = new Site();
            site.JobCollection = jobsInBatch;
            siteData.Add(site);
            UpdateResult result = workflowService.SaveJobProcessCollection(siteData);
            return result;
        }

        private void UpdateCuttingProcess(JobCollection jobCollection)
        {
            foreach (Job job in jobCollection)
            {
                // Assumes JobProcessCollection is non-null; ProduceBatch guarantees this by
                // filtering in PopulateJobsInBatchProcessCollection first.
                List<JobProcess> JobCuttingProcesses = job.JobProcessCollection.FindAll(IsCuttingProcess);

                // Complete maps to Completed and InProgress to InProgress. Jobs in any other state
                // keep their cutting process status and are not flagged for update.
                if (job.State == BusinessConstants.JobState.Complete)
                {
                    JobCuttingProcesses.ForEach(delegate(JobProcess process)
                    {
                        process.ProcessStatus.ProcessStatusName = bribeLioUtility.GetEnumDescription(ProcessStatusEnum.Completed);
                        process.EntityAction = EntityAction.Update;
                    }
                    );
                }
                else if (job.State == BusinessConstants.JobState.InProgress)
                {
                    JobCuttingProcesses.ForEach(delegate(JobProcess process)
                    {
                        process.ProcessStatus.ProcessStatusName = bribeLioUtility.GetEnumDescription(ProcessStatusEnum.InProgress);
                        process.EntityAction = EntityAction.Update;
                    }
                            );
                }
            }
        }

        private bool IsCuttingProcess(JobProcess process)
        {
            // A process matches only when both its process name and its process group name are
            // exactly Cutting.
            return process.Process.ProcessName.Equals("Cutting") && process.ProcessGroup.ProcessGroupName.Equals("Cutting");
        }

        public void BatchClosed(Batch batch)
        {
            cutOptimizerPersistenceService.BatchClosed(batch);
        }

        public UpdateResult UndoBatch(Batch BatchToUndo)
        {
            // Process statuses are rolled back only when the undo reports success. The undo result
            // is returned, and the result of the process save is not reflected in it.
            UpdateResult undoResult = cutOptimizerPersistenceService.UndoBatch(BatchToUndo);

            if (undoResult.Result)
            {
                UpdateBatchProcessStatusAfterUndoBatch(BatchToUndo);
            }

            return undoResult;
        }

        public ProductCollection GetProductForBundleCount(int JobID, int ProductID)
        {
            // Delegates straight to persistence with the job and product IDs.
            return cutOptimizerPersistenceService.GetProductForBundleCount(JobID, ProductID);
        }

        public bool UserAuthorizedForCloseJob()
        {
            // This method checks that the user has the permission to edit the tool item associated with
            // single layer cutting.  Since the tool item is marked as editable in the settings, if the 
            // user has the EditToolItem permission, we assume that they should be able to close the job
            // also.
            return authzService.IsOperationAuthorized("EditToolItem");
        }

        public UpdateResult UpdateBatch(Batch batch)
        {
            // Delegates the batch update to persistence and returns its result unchanged.
            return cutOptimizerPersistenceService.UpdateBatch(batch);
        }

        #endregion
    }
}
