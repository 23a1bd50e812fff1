using System;
using System.Collections;
using System.Collections.Generic;
using System.Text;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using MimeRia.Modules.Jobs.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.CutOptimizer.Constants;
using EntityConstants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

namespace MimeRia.Modules.CutOptimizer
{
    public class BatchDetailViewPresenter : bribeLioPresenterBase<IBatchDetailView>
    {
        #region Event declarations

        /// <summary>
        /// This event handler is used to fire event to Optimization module to apeensing batch to tab
        /// This event is used for create a tab for optimization screen and will bind tab with id
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/LaunchOptimizationScenarios", PublicationScope.Global)]
        public event EventHandler<OptimizationEventArguments> LaunchOptimizationScenarios;

        [EventPublication("topic://bribeLioEventBroker/BatchAltered", PublicationScope.Global)]
        public event EventHandler<EventArgs> BatchAltered;

        #endregion

        #region Overridden Methods

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        #endregion

        #region Fields
        private bool batchIsDirty;
        private RenvoRaOptimizerService cutOptimizerService;
        private IJobDataService jobService;
        private IExceptionHandlingService exceptionHandlingService;
        private RenvoRaConfigService cutConfigService;
        private bool hasBeenLoaded;
        private Batch currentBatch;
        private IWorkflowService workFlowService;
        private IiLevelAuthorizationService authzService;
        private ArrayList selectedJobIds = new ArrayList();
        private ArrayList selectedProductIds = new ArrayList();
        private JobCollection availableJobs = new JobCollection();
        private ProductCollection availableProducts = new ProductCollection();
        private ProductCollection productsInBatchDisplayOnlyCollection = new ProductCollection();
        #endregion

        #region Initialization

        /// <summary>
        /// Initializes a new instance of the <see cref="BatchDetailViewPresenter"/> class.
        /// </summary>
        /// <param name="bribelioWI">The bribelioWI.</param>
        public BatchDetailViewPresenter([ServiceDependency]bribeLioWorkItem bribelioWI)
        {
            bribelioWI.EventBrokerService.Subscribe("topic://bribeLioEventBroker/JobClosed", new EventBrokerHandler(this.JobClosed));
            bribelioWI.EventBrokerService.Subscribe("topic://bribeLioEventBroker/JobDeleted", new EventBrokerHandler(this.JobDeleted));
            bribelioWI.EventBrokerService.Subscribe("topic://bribeLioEventBroker/AddJobToBatchFromJobsModule", new AddJobToBatchDelegate(OnAddJobToBatch));
            bribelioWI.EventBrokerService.Subscribe("topic://bribeLioEventBroker/AddProductToBatchFromJobsModule", new AddProductToBatchDelegate(OnAddProductToBatch));
        }
        #endregion

        #region Properties

        public CutOptimizerWorkItem CutOptimizerWorkItem
        {
            get { return base.bribeLioWorkItem.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem"); }
        }

        public JobCollection AvailableJobs
        {
            get { return availableJobs; }
            set { availableJobs = value; }
        }

        public ProductCollection AvailableProducts
        {
            get { return availableProducts; }
            set { availableProducts = value; }
        }

        public Batch Batch
        {
            get { return currentBatch; }
            set { currentBatch = value; }
        }

        /// <summary>
        /// Gets or sets the cut optimizer service.
        /// </summary>
        /// <value>The cut optimizer service.</value>
        [ServiceDependency]
        public RenvoRaOptimizerService CutOptimizerService
        {
            get { return cutOptimizerService; }
            set { cutOptimizerService = value; }
        }

        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            get { return workFlowService; }
            set { workFlowService = value; }
        }
        /// <summary>
        /// Gets or sets the job service.
        /// </summary>
        /// <value>The job service.</value>
        [ServiceDependency]
        public IJobDataService JobService
        {
            get { return this.bribeLioWorkItem.Services.Get<IJobDataService>(); }
            set { jobService = value; }
        }

        /// <summary>
        /// Gets or sets the exeption handling service.
        /// </summary>
        /// <value>The exeption handling service.</value>
        [ServiceDependency]
        public IExceptionHandlingService ExceptionHandlingService
        {
            get { return exceptionHandlingService; }
            set { exceptionHandlingService = value; }
        }


        /// <summary>
        /// Sets the cut config service.
        /// </summary>
        /// <value>The cut config service.</value>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            set { cutConfigService = value; }
        }

        /// <summary>
        /// Gets or sets the authz service.
        /// </summary>
        /// <value>The authz service.</value>
        [ServiceDependency]
        public IiLevelAuthorizationService AuthzService
        {
            get { return authzService; }
            set { authzService = value; }
        }

        /// <summary>
        /// Gets a value indicating whether this instance has been loaded.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance has been loaded; otherwise, <c>false</c>.
        /// </value>
        public bool HasBeenLoaded
        {
            get { return hasBeenLoaded; }
            set { hasBeenLoaded = value; }
        }

        public ArrayList SelectedJobIds
        {
            get { return selectedJobIds; }
            set { selectedJobIds = value; }
        }
       
        public ArrayList SelectedProductIds
        {
            get { return selectedProductIds; }
            set { selectedProductIds = value; }
        }
        
        public ProductCollection ProductsInBatchDisplayOnlyCollection
        {
            get { return productsInBatchDisplayOnlyCollection; }
            set { productsInBatchDisplayOnlyCollection = value; }
        }

        public bool BatchIsDirty
        {
            get { return batchIsDirty; }
            set { batchIsDirty = value; }
        }

        private CommandState state;

        /// <summary>
        /// indicates the state of the batch
        /// </summary>
        public CommandState State
        {
            get { return state; }
            set { state = value; }
        }
        #endregion

        #region Event Handlers

        // When a job is closed from within CutMonitor, the job is no longer available
        // to be batched and should be removed from the batch
        public void JobClosed(object sender, EventBrokerArgs args)
        {
            RemoveJobFromBatch((int)args.Data);
        }

        // When a job is deleted from within JobMonitor, remove it from the
        // SelectedJobIds ArrayList
        public void JobDeleted(object sender, EventBrokerArgs args)
        {
            selectedJobIds.Remove((int)args.Data);
        }

        public void OnAddJobToBatch(object sender, JobIdEventArgs eventArgs)
        {
            initBatchAndAvailableProductsForJobModule(eventArgs.Id);

            // Add the Job to the batch
            AddEntireJobToBatch(eventArgs.Id);
            
            raiseBatchAlteredEvent();
        }

        public void OnAddProductToBatch(object sender, ProductIdEventArgs eventArgs)
        {
            initBatchAndAvailableProductsForJobModule(eventArgs.JobId);

            ///Method Expects the data in the following format "prodId,JobId"
            string prodAndJobId = eventArgs.ProdId + "," + eventArgs.JobId;

            // Add the Product to the batch
            AddProductToBatchById(prodAndJobId);

            raiseBatchAlteredEvent();
        }

        /// <summary>
        /// This method sets up the Batch and Jobs/Products Collections when 
        /// Job/Product functionality has been invoked from another module
        /// </summary>
        /// <param name="jobId"></param>
        private void initBatchAndAvailableProductsForJobModule(int jobId)
        {
            // When in the BatchCache tab in a multi-threaded situation, don't allow the JobDataService
            // to wipe out the currently loaded Batch
            if (!hasBeenLoaded || Batch.BatchStatus.SelectedItem != EntityConstants.SYREVANBatchStatus.New)
            {
                base.WorkItem.Commands["NewBatch"].Execute();
                hasBeenLoaded = true;
            }

            // If the job wasn't batched from the JobMonitor to here, we must refresh the jobs availabe
            // so it will be available and then select it
            if (JobIsNotInAvailableJobsGrid(jobId))
            {
                RefreshAvailableJobs();
            }

            // Products are fetched only the first time a job is requested. Otherwise a second add
            // of the same job would append duplicate products.
            if (AvailableProducts.FindBy("JobID", jobId).Count == 0)
            {
                ArrayList jobIds = new ArrayList();
                jobIds.Add(jobId);

                if (!selectedJobIds.Contains(jobId))
                {
                    selectedJobIds.Add(jobId);
                    ToggleCommandState(CommandState.JobsSelected);
                }

                GetAvailableProductsForSelectedJobIds(jobIds);
            }
        }

        private void raiseLaunchOptimizationScenariosEvent(Batch batch, ScenarioCollection scenarios)
        {
            if (LaunchOptimizationScenarios != null)
            {
                LaunchOptimizationScenarios(null, new OptimizationEventArguments(batch, scenarios));
            }
        }

        private void raiseBatchAlteredEvent()
        {
            if (BatchAltered != null)
            {
                BatchAltered(this, EventArgs.Empty);
            }
        }

        #endregion

        #region Public Methods

        public Batch GetNewBatch()
        {
            Batch = CutOptimizerService.CreateNewBatch();
            // Other modules are told to clear their batch selection whenever a new batch is
            // created.
            base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/ClearBatch", new EventArgs());

            return Batch;
        }

        public JobCollection GetAvailableJobs()
        {
            availableJobs = CutOptimizerService.GetAvailableJobs();
            SetJobStateIcons();
            return availableJobs;
        }

        private void SetJobStateIcons()
        {
            foreach (Job job in availableJobs)
            {
                job.ImageIcon = (System.Drawing.Image)bribeLioUtility.GetImageFromResx(job.State.ToString());
            }
        }

        /// <summary>
        /// Appends the fetched products to availableProducts rather than replacing them. Callers
        /// must clear the list first or pass only ids not yet loaded.
        /// </summary>
        public ProductCollection GetAvailableProductsForSelectedJobIds(ArrayList jobIds)
        {
            ProductCollection products = CutOptimizerService.GetAvailableProductsForSelectedJobIDs(jobIds);
            foreach (Product product in products)
            {
                availableProducts.Add(product);
            }
            /// available products to be filtered of the products already in the batch

            this.availableProducts = FilterOutProductsInCurrentBatch(this.availableProducts);
            return availableProducts;
        }

        /// <summary>
        /// This method filters availableProducts based on already present batch
        /// </summary>
        /// <param name="availableProducts">ProductCollection-all available products</param>
        /// <returns>ProductCollection-products not present in the batch</returns>
        internal ProductCollection FilterOutProductsInCurrentBatch(ProductCollection availableProducts)
        {
            ProductCollection productsNotPresent = new ProductCollection();
            ProductCollection productsInBatch = this.Batch.ProductsInBatch;

            bool contains = false;
            //iterate and get the external product

            foreach (Product externalprod in availableProducts)
            {
                //iterate and get the internal product
                foreach (Product internalProd in productsInBatch)
                {
                    //check JobID and ProdID
                    if (externalprod.JobID == internalProd.JobID &&
                        externalprod.ProductID == internalProd.ProductID)
                    {
                        contains = true;
                    }
                }
                if (!contains)
                {
                    productsNotPresent.Add(externalprod);
                }
                // The flag is reset for each available product, so one match does not hide the
                // next product.
                contains = false;
            }
            return productsNotPresent;
        }

        public Batch GetBatch(int BatchID)
        {
            return CutOptimizerService.GetBatch(BatchID);
        }

        /// <summary>
        /// This method checks that the batch data is still current, has the batch optimized and
        /// notifies the Scenario Presenter which in turn creates the new scenario group for this batch
        /// and fills it with the resulting scenario viewers.
        /// </summary>
        public void OptimizeBatch()
        {
            if (IsBatchDataFresh())
            {
                try
                {
                    // An empty batch name is replaced by the configured production name before
                    // optimizing.
                    if (String.IsNullOrEmpty(Batch.BatchName))
                    {
                        Batch.BatchName = cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.ProductionName.Name).NewValue;
                    }

                    ScenarioCollection scenarios = CutOptimizerService.OptimizeBatch(Batch);
                    raiseLaunchOptimizationScenariosEvent(Batch, scenarios);
                }
                catch (bribeLioException error)
                {
                    ExceptionHandlingService.HandleException(error);
                }
            }
        }

        /// <summary>
        /// Closes the selected jobs
        /// </summary>
        public void CloseSelectedJobs(JobCollection jobs)
        {
            try
            {
                
                // CloseJobs returns the jobs it could not lock. Their names are joined with ", "
                // into one message.
                JobCollection failedToLockedJobs = JobService.CloseJobs(jobs);

                if (failedToLockedJobs.Count > 0)
                {
                    StringBuilder jobNames = new StringBuilder();

                    foreach (Job job in failedToLockedJobs)
                    {
                        if (jobNames.Length != 0)
                        {
                            jobNames.Append(", ");
                        }
                        jobNames.Append(job.JobName);

                    }
                    base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_LockedJobs", jobNames.ToString());
                }

                // Only jobs whose Status is LockedByCutMonitor after the call are treated as
                // closed and removed from the grid, the selection and the batch.
                JobCollection jobsToDispose = (JobCollection)jobs.FindBy("Status", EntityConstants.Status.LockedByCutMonitor.ToString());
                //fireEvent to jobs tobe closed.
                base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/OneOrMoreJobsClosed", new EventBrokerArgs(jobsToDispose));    

                foreach (Job job in jobsToDispose)
                {
                    this.availableJobs.Remove(job); // Remove Closed Job
                    DeselectJob(job.JobID); // Deselect Closed Job
                    // Contains relies on Job equality. RemoveJobFromBatch itself looks jobs up by
                    // JobID.
                    if (Batch.JobsInBatch.Contains(job))
                    {
                        RemoveJobFromBatch(job.JobID); // Remove all Products of Closed Job from Batch
                    }
                }
                // Command state is recomputed from whatever selection remains once the closed jobs
                // have been deselected.
                ToggleCommandsForSelectedJobs();
                raiseBatchAlteredEvent(); // Refresh Batch
            }
            catch (bribeLioException error)
            {
                ExceptionHandlingService.HandleException(error);
            }
        }
        
        public void AddProductToBatch(Product product)
        {
            // Any product added marks the batch as changed.
            this.batchIsDirty = true;
            Batch.ProductsInBatch.Add(product);
            AddProductToDisplayCollection(product);
            availableProducts.Remove(product);
            ToggleCommandState(CommandState.ProductsInBatch);

            // Only Fire Synchronization Events if the product is cuttable
            if (product.IsCuttable)
            {
                base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddProductToBatchFromCutModule", new ProductIdEventArgs(Convert.ToInt32(product.ProductID), product.JobID));
                base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddJobToBatchFromCutModule", new JobIdEventArgs(product.JobID));
            }
        }

        public void AddJobToBatch(Job job)
        {
            Batch.JobsInBatch.Add(job);
        }

        /// <summary>
        /// This method takes the incoming job's id, retrieves the job and adds it to the batch
        /// </summary>
        /// <param name="jobId"></param>
        internal void AddJobToBatchById(int jobId)
        {
            Job job = bribeLioUtility.FindObject<Job>("JobID", jobId, availableJobs);

            if (JobIsAvailableToBeBatched(job))
            {
                AddJobToBatch(job);
            }
        }

        /// <summary>
        /// This method takes the incoming job's id, retrieves the job and adds it to the batch
        /// </summary>
        /// <param name="jobId"></param>
        internal void AddEntireJobToBatch(int jobId)
        {
            // Add the job to the batch
            AddJobToBatchById(jobId);

            // All of the products of the job on the left grid now have to get
            // added to the batch on the right grid
            AddJobsProductsToBatch(jobId);

            // Notify Job Monitor of new job to sync selection
            base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddJobToBatchFromCutModule", new JobIdEventArgs(jobId));
        }

        /// <summary>
        /// This method takes the incoming product's id, retrieves the product and adds it to the batch
        /// </summary>
        /// <param name="prodAndJobId"></param>
        internal void AddProductToBatchById(string prodAndJobId)
        {
            string prodId = prodAndJobId.Split(',')[0];
            string jobId = prodAndJobId.Split(',')[1];
            // Holds every still-available product of this job. It is built before any product is
            // added, because AddProductToBatch removes each product from availableProducts.
            ProductCollection sameJobIds = (ProductCollection)availableProducts.FindBy("JobID", jobId);

            // Make sure the job is added to the batch
            AddJobToBatchById(int.Parse(jobId));

            // When the requested product is the job's only remaining cuttable one, all of the
            // job's available products are added, including non-cuttable ones, and the job screen
            // is told the whole job is batched.
            if (addingLastCuttableProductForJob(prodId, sameJobIds))
            {
                foreach (Product product in sameJobIds)
                {
                    AddProductToBatch(product);
                }

                // Notify Job Monitor of new job to sync selection
                base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/AddJobToBatchFromCutModule", new JobIdEventArgs(Convert.ToInt32(jobId)));
            }
            else
            {
                // Only this single product is added. The job stays partly batched.
                Product product = bribeLioUtility.FindObject<Product>("ProductID", prodId, sameJobIds);
                AddProductToBatch(product);
            }
        }

        /// <summary>
        /// this method adds all the products of the selected job to the batch
        /// </summary>
        /// <param name="jobId"></param>
        public void AddJobsProductsToBatch(int jobId)
        {
            ProductCollection found = (ProductCollection)availableProducts.FindBy("JobID", jobId);

            foreach (Product product in found)
            {
                AddProductToBatch(product);
            }
        }

        /// <summary>
        /// Adds the incoming product to the collection of products that gets bound to the Products In Batch
        /// data grid. If a product is already present in the display collection, update that product's
        /// quantity with the incoming's quantity.
        /// </summary>
        /// <param name="product"></param>
        private void AddProductToDisplayCollection(Product product)
        {
            // The display copy is a deep copy, so summing quantities into it never changes the
            // product held in the batch.
            Product newProduct = new Product();
            newProduct = (Product)product.DeepCopy();
            Int32 val = 0;

            // The display grid shows one row per ProductID. A product that appears under more than
            // one job is merged into a single row whose quantity, linear footage and bundle count
            // are sums, for example quantities 40 and 25 give one row of 65.
            if (ProductsInBatchDisplayOnlyCollection.Count > 0)
            {
                foreach (Product prod in ProductsInBatchDisplayOnlyCollection)
                {
                    if (prod.ProductID == product.ProductID)
                    {
                        prod.ProductQuantity += product.ProductQuantity;
                        //add them as integers
                        prod.LinearFootage += product.LinearFootage;
                        // A zero bundle count on the incoming product leaves the existing row's
                        // count untouched.
                        if (product.CalculatedBundleCount != 0)
                        {
                            //add them as integers
                            val = Convert.ToInt32(prod.CalculatedBundleCount) + Convert.ToInt32(product.CalculatedBundleCount);
                            prod.CalculatedBundleCount = val;
                            Convert.ToString(prod.CalculatedBundleCount);
                        }
                        // Returns right after merging so that no second row is added for the same
                        // product.
                        return;
                    }
                }
                ProductsInBatchDisplayOnlyCollection.Add(newProduct);
            }
            else
            {
                ProductsInBatchDisplayOnlyCollection.Add(newProduct);
            }
        }

        /// <summary>
        /// Removes Job from batch by incoming jobId. Removes all products for the
        /// specified job id from the batch.
        /// </summary>
        /// <param name="jobId">The job id.</param>
        public void RemoveJobFromBatch(int jobId)
        {
            // FindBy returns a separate collection, so removing from ProductsInBatch in ForEach is
            // allowed here.
            Job jobToRemove = bribeLioUtility.FindObject<Job>("JobID", jobId, Batch.JobsInBatch);

            Batch.JobsInBatch.Remove(jobToRemove);
            ProductCollection productsFromJob = (ProductCollection)Batch.ProductsInBatch.FindBy("JobID", jobId);
            productsFromJob.ForEach(prodToRemove => Batch.ProductsInBatch.Remove(prodToRemove));

            RebuildProductToDisplayCollection(Batch.ProductsInBatch);
            //Send Event to Job module for removing job from the batch
            base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/JobRemovedFromBatch", new EventBrokerArgs(jobToRemove));
        }

        /// <summary>
        /// Removes product from batch by incoming productId.
        /// </summary>
        /// <param name="productId">batch product id</param>
        public void RemoveProductFromBatch(string productId)
        {
            // Matches on ProductID alone and removes only the first product with that id, even if
            // several jobs share it.
            Product productToRemove = bribeLioUtility.FindObject<Product>("ProductID", productId, Batch.ProductsInBatch);

            Batch.ProductsInBatch.Remove(productToRemove);

            RebuildProductToDisplayCollection(this.Batch.ProductsInBatch);
            // A job left with no products in the batch is dropped from JobsInBatch.
            CheckJobsInBatchHaveProductsInBatch();
            raiseBatchAlteredEvent();
        }

        /// <summary>
        /// This method checks to see if there are any jobs that don't have products 
        /// in the batch and removes them
        /// </summary>        
        private void CheckJobsInBatchHaveProductsInBatch()
        {
            // Jobs are collected first and removed afterwards, because JobsInBatch cannot be
            // changed while it is being enumerated.
            JobCollection jobsToRemove = new JobCollection();
            ProductCollection products = null;

            foreach (Job job in Batch.JobsInBatch)
            {
                products = (ProductCollection)Batch.ProductsInBatch.FindBy("JobID", job.JobID);
                if (products.Count == 0)
                {
                    jobsToRemove.Add(job);
                }
            }

            foreach (Job job in jobsToRemove)
            {
                this.Batch.JobsInBatch.Remove(job);
            }
        }

        /// <summary>
        /// This method checks to see if the jobid is the same as the one passed and if there are any other cuttable products for the job
        /// </summary>
        /// <param name="prodId"></param>
        /// <param name="sameJobIds">collection of all products with same jobs</param>
        /// <returns>false if any other cuttable products for the job</returns>
        private bool addingLastCuttableProductForJob(string prodId, ProductCollection sameJobIds)
        {
            // Returns true when no other cuttable product of the job is left. It also returns true
            // for an empty collection.
            foreach (Product product in sameJobIds)
            {
                if ((product.IsCuttable) && (!product.ProductID.Equals(prodId)))
                {
                    return false;
                }
            }
            return true;
        }

        internal void ClearBatch()
        {
            // Clear out current batch
            availableProducts.Clear();

            Batch.ProductsInBatch.Clear();
            Batch.JobsInBatch.Clear();
            SelectedJobIds.Clear();
            SelectedProductIds.Clear();
            ProductsInBatchDisplayOnlyCollection.Clear();
            raiseBatchAlteredEvent();
            ToggleCommandState(CommandState.ClearBatch);  // commands on Cut Optimizer are armed                                              

            base.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/ClearBatch", new EventArgs());
        }

        internal void DeselectJob(int jobId)
        {            
            SelectedJobIds.Remove(jobId);  // remove from collection of Selected Jobs           
            // Removes the job's products from the left grid only. Products already in the batch
            // are left alone.
            List<Product> products = (List<Product>)availableProducts.FindBy("JobID", jobId);
            foreach (Product product in products)
            {// remove from the list of available products
                availableProducts.Remove(product);
            }
        }

        /// <summary>
        /// Bundle counts are calculated only for cuttable products, with the rule chosen by
        /// OutfeedOptimization. Unknown modes leave the count as it was. The display is rebuilt
        /// from the collection that was passed in, and the return value is always null.
        /// </summary>
        public ProductCollection CalculateBundleCount(ProductCollection productCollection)
        {
            ProductCollection collection;
            foreach (Product product in productCollection)
            {

                if (product.IsCuttable)
                {
                    //int jobid, int prodid
                    collection = CutOptimizerService.GetProductForBundleCount(product.JobID, Convert.ToInt32(product.ProductID));

                    switch (product.OutfeedOptimization)
                    {
                        case EntityConstants.OutfeedOptimization.CarlsonBitzProcess:
                            product.CalculatedBundleCount = BundleCountCalculation(product, collection);
                            break;
                        case EntityConstants.OutfeedOptimization.AlphaOptimization:
                            product.CalculatedBundleCount = BundleCountCalculation(product, collection);
                            break;
                        case EntityConstants.OutfeedOptimization.OutFeed:
                            product.CalculatedBundleCount = BundleCountCalculation(product, collection);
                            break;
                        case EntityConstants.OutfeedOptimization.PanelsByBundle:
                            product.CalculatedBundleCount = CalculateBundleCountPanelsByBundle(collection);
                            break;
                        case EntityConstants.OutfeedOptimization.MaximumAvailable:
                            product.CalculatedBundleCount = CalculateMaxBundleCount(collection);
                            break;
                        case EntityConstants.OutfeedOptimization.OutFeedAlpha:
                            product.CalculatedBundleCount = BundleCountCalculation(product, collection);
                            break;
                        default:
                            break;
                    }
                }

            }
            RebuildProductToDisplayCollection(productCollection);
            return null;
        }

        private int BundleCountCalculation(Product product, ProductCollection products)
        {
            // Quantity divided by the unit size of the first returned product, rounded up, for
            // example 25 / 10 = 2.5 becomes 3. The service must return at least one product with a
            // nonzero UnitSize.
            decimal val = (decimal)product.ProductQuantity / products[0].UnitSize;
            return Convert.ToInt32(Math.Ceiling(val));
        }

        /// <summary>
        /// The largest bundle number wins after stripping leading and trailing 'b' or 'B', for
        /// example "B3" and "B12" give 12. Products without a bundle number are ignored, and if
        /// none has one the result is 1.
        /// </summary>
        private int CalculateMaxBundleCount(ProductCollection products)
        {
            ArrayList arrayList = new ArrayList();

            // Default the first value in the case where products 
            //from INTERNAL cutom source we do not have Panel or Bundle numbers
            string BundleOrPanel = "1";
            char[] BundleOrPanelchars;
            foreach (Product tmpProd in products)
            {
                BundleOrPanelchars = new char[2] { 'b', 'B' };
                if (!string.IsNullOrEmpty(tmpProd.BundleNumber))
                {
                    BundleOrPanel = tmpProd.BundleNumber.Trim(BundleOrPanelchars);
                    // Every trimmed value must parse as an Int16, or Convert throws.
                    arrayList.Add(Convert.ToInt16(BundleOrPanel.ToString()));
                }
            }

            // Values are sorted numerically, so the last element is the maximum. Sorting the
            // strings would put "12" before "3".
            arrayList.Sort();
            
            string maxBundleCount;
            if (arrayList.Count > 0)
            {
                maxBundleCount = Convert.ToString(arrayList[arrayList.Count - 1]);
                return int.Parse(maxBundleCount);
            }            
            else
                return int.Parse(BundleOrPanel);
        }
        /// <summary>
        /// Takes the highest panel number after stripping 'p' or 'P', rebuilds it as "P&lt;n&gt;",
        /// maps that to a bundle label through BundlePanelMappingUtil, and parses what is left once
        /// "Bundle#" is removed. The mapped value must be numeric after that. With no panel numbers
        /// the result is 1.
        /// </summary>
        private int CalculateBundleCountPanelsByBundle(ProductCollection products)
        {
            ArrayList arrayList = new ArrayList();
            
            // Default the first value in the case where products 
            // From INTERNAL cutom source we do not have Panel or Bundle numbers
            string BundleOrPanel = "1";
            char[] BundleOrPanelchars;
            foreach (Product tmpProd in products)
            {
                BundleOrPanelchars = new char[2] { 'p', 'P' };
                if (!string.IsNullOrEmpty(tmpProd.PanelNumber))
                {
                    BundleOrPanel = tmpProd.PanelNumber.Trim(BundleOrPanelchars);
                    arrayList.Add(Convert.ToInt16(BundleOrPanel.ToString()));
                }
            }

            arrayList.Sort();
            string maxBundleCount;
            string bundlePanmapping;
            string mapOutputValue;
           
            if (arrayList.Count > 0)
            {
               
                maxBundleCount =  ("P" + Convert.ToInt32(arrayList[arrayList.Count - 1]));               
                bundlePanmapping = BundlePanelMappingUtil.GetInstance().GetBorKID(maxBundleCount);
                mapOutputValue = bundlePanmapping.Replace("Bundle#", "");
                return int.Parse(mapOutputValue);
            }
            else
                return int.Parse(BundleOrPanel);
        }

        internal void RefreshAvailableJobs()
        {
            AvailableJobs = cutOptimizerService.GetAvailableJobs();
            RefreshSelectedJobIds();
            SetJobStateIcons();
        }

        /// <summary>
        /// Goes backwards through the list and drops selected ids whose job has left AvailableJobs.
        /// Removing entries would shift the indexes of any later ones.
        /// </summary>
        private void RefreshSelectedJobIds()
        {
            for (int i = SelectedJobIds.Count - 1; i >= 0; i--)
            {
                Job job = bribeLioUtility.FindObject<Job>("JobID", SelectedJobIds[i], AvailableJobs);

                if (job == null)
                {
                    selectedJobIds.Remove(SelectedJobIds[i]);
                }
            }
        }

        /// <summary>
        /// Rebuilds the available products for every selected job, minus those already in the
        /// batch. The Clear call matters because GetAvailableProductsForSelectedJobIds appends to
        /// the existing list.
        /// </summary>
        internal void RefreshAvailableProducts()
        {
            AvailableProducts.Clear();
            AvailableProducts = GetAvailableProductsForSelectedJobIds(selectedJobIds);
        }

        /// <summary>
        /// Walks JobsInBatch backwards because RemoveJobFromBatch and RemoveProductFromBatch can
        /// delete entries while the loop is running. A job whose products all disappear is dropped
        /// by CheckJobsInBatchHaveProductsInBatch, which can shrink the list by more than one.
        /// </summary>
        internal void RefreshBatch()
        {
            for (int i = Batch.JobsInBatch.Count - 1; i >= 0; i--)
            {
                // After an inner removal the index can point past the end of the shortened list,
                // so such positions are skipped instead of throwing.
                if (i >= Batch.JobsInBatch.Count)
                {
                    continue;
                }

                Job jobInBatch = Batch.JobsInBatch[i];
                Job refreshedJob = bribeLioUtility.FindObject<Job>("JobID", jobInBatch.JobID, AvailableJobs);

                // A job is kept only while it is still in AvailableJobs and is not COMPLETED.
                // Anything else loses all of its products from the batch.
                if (refreshedJob != null && refreshedJob.State != EntityConstants.JobState.COMPLETED)
                {
                    RefreshJobEntity(jobInBatch, refreshedJob);

                    // Get the latest copies of the products in the batch
                    ProductCollection productsInBatch = (ProductCollection)Batch.ProductsInBatch.FindBy("JobID", jobInBatch.JobID);
                    ArrayList jobIds = new ArrayList();
                    jobIds.Add(jobInBatch.JobID);
                    ProductCollection freshProdsFromJob = cutOptimizerService.GetAvailableProductsForSelectedJobIDs(jobIds);

                    // for each stale product in batch, see if it's in the new collection
                    foreach (Product staleProduct in productsInBatch)
                    {
                        Product freshProduct =
                            bribeLioUtility.FindObject<Product>("ProductID", staleProduct.ProductID, freshProdsFromJob);

                        // If the stale() product is NOT found within the new(fresh) collection, remove it from the batch
                        if (freshProduct == null)
                        {
                            // Removal also raises BatchAltered and may drop the whole job from
                            // JobsInBatch once its last product goes.
                            RemoveProductFromBatch(staleProduct.ProductID);
                        }
                        else // else update the product in the batch with the fresh copy
                        {
                            RefreshProductEntity(staleProduct, freshProduct);
                        }
                    }
                }
                else
                {
                    RemoveJobFromBatch(jobInBatch.JobID); // remove jobs no longer in the Available Jobs Collection from Batch
                }
            }

            // Rebuilt once at the end so that the quantities shown match the refreshed product
            // copies.
            RebuildProductToDisplayCollection(Batch.ProductsInBatch);
        }

        private void RefreshProductEntity(Product oldProd, Product refreshedProduct)
        {
            // Replaces the stale product in place, which keeps its position in the batch. IndexOf
            // has to find oldProd, so it must still be in the batch.
            Batch.ProductsInBatch[Batch.ProductsInBatch.IndexOf(oldProd)] = refreshedProduct;
        }

        private void RefreshJobEntity(Job jobInBatch, Job refreshedJob)
        {
            Batch.JobsInBatch[Batch.JobsInBatch.IndexOf(jobInBatch)] = refreshedJob;
        }
        
        /// <summary>
        /// The display collection is always rebuilt from scratch, because rows are merged sums and
        /// cannot be updated by removing single products.
        /// </summary>
        private void RebuildProductToDisplayCollection(ProductCollection productsInBatch)
        {
            ProductsInBatchDisplayOnlyCollection.Clear();

            if (productsInBatch != null && productsInBatch.Count != 0)
            {
                productsInBatch.ForEach(p => AddProductToDisplayCollection(p));
            }
        }

        /// <summary>
        /// This method sets which commands to toggle based on the incoming command state
        /// </summary>
        /// <param name="state"></param>
        internal void ToggleCommandState(CommandState state)
        {
            // Only NewBatch and BatchSelected change State. The other cases just enable or disable
            // commands.
            switch (state)
            {
                case CommandState.NewBatch:
                    setNewBatchCommandState();
                    State = state;
                    break;
                case CommandState.ProductsSelected:
                    setProductsSelectedCommandState();
                    break;
                case CommandState.NoProductsSelected:
                    setNoProductsSelectedCommandState();
                    break;
                case CommandState.JobsSelected:
                    setJobsSelectedCommandState();
                    break;
                case CommandState.NoJobsSelected:
                    setNoJobsSelectedCommandState();
                    break;
                case CommandState.ProductsInBatch:
                    setProductsInBatchCommandState();
                    break;
                case CommandState.ClearBatch:
                    setClearBatchCommandState();
                    break;
                case CommandState.BatchSelected:
                    setBatchSelectedCommandState();
                    State = state;
                    break;
                case CommandState.EmptyBatch:
                    setEmptyBatchCommandState();
                    break;
                default:
                    setNewBatchCommandState();
                    break;
            }
        }

        internal void ToggleCommandsForSelectedJobs()
        {
            if (this.SelectedJobIds.Count == 0)
            {
                ToggleCommandState(CommandState.NoJobsSelected);             
            }
            else
            {
                ToggleCommandState(CommandState.JobsSelected);              
            }
        }
        private void setProductsSelectedCommandState()
        {
            base.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {"AddProductsToBatch"});
        }

        private void setNoProductsSelectedCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "AddProductsToBatch" });
        }

        private void setJobsSelectedCommandState()
        {
            if (AreAllSelectedJobsAbleToBeClosed() && cutOptimizerService.UserAuthorizedForCloseJob())
            {
                base.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {"CloseJobs"});
            }
            else
            {
                base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "CloseJobs" });
            }

            if (AreAnySelectedJobsAvailable())
            {
                base.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {"AddJobsToBatch"});
            }
            else
            {
                base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] {"AddJobsToBatch"});
            }
        }

        private void setNoJobsSelectedCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "CloseJobs", "AddJobsToBatch" });
        }

        private void setNewBatchCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "AddProductsToBatch", "AddJobsToBatch", 
                                                                       "OptimizeBatch", "CloseJobs","ProduceBatch", "UndoBatch",
                                                                        "RenameBatch","ClearBatch","CalculateBundleCount"});
        }

        /// <summary>
        /// Once products are in the batch, closing jobs and adding jobs are disabled.
        /// </summary>
        private void setProductsInBatchCommandState()
        {
            base.bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] { "OptimizeBatch", "ClearBatch", "CalculateBundleCount" });
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "CloseJobs", "AddJobsToBatch" });
        }

        private void setClearBatchCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "OptimizeBatch", "ClearBatch", "CalculateBundleCount" });
        }

        private void setBatchSelectedCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "AddJobsToBatch", "AddProductsToBatch", "ClearBatch",
                                                                       "CloseJobs", "CalculateBundleCount", "OptimizeBatch" });
        }

        private void setEmptyBatchCommandState()
        {
            base.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] { "NewBatch","AddJobsToBatch", 
                                                                       "AddProductsToBatch", "ClearBatch", "CloseJobs", "CalculateBundleCount",
                                                                       "OptimizeBatch", "ProduceBatch", "UndoBatch" });
        }

        /// <summary>
        /// This method checks to see if there are any products in the batch
        /// and toggles the clear batch coommand accordingly
        /// </summary>
        internal void CheckForClearBatch()
        {
            if (Batch.ProductsInBatch == null || Batch.ProductsInBatch.Count == 0)
            {                
                ToggleCommandState(CommandState.ClearBatch);
            }
        }
        
        internal bool UserAuthorizedForNewBatch()
        {
            return cutOptimizerService.UserAuthorizedForNewBatch();
        }

        internal bool BatchIsNew()
        {

            bool batchIsNew = false;
            if (Batch != null)
            {
                 
                batchIsNew = Batch.BatchStatus.SelectedItem.Description.Equals(EntityConstants.SYREVANBatchStatus.New.Description);
            }

            return batchIsNew;
        }
        internal bool BatchIsOptimized()
        {
             
            return Batch.BatchStatus.SelectedItem.Description.Equals(EntityConstants.SYREVANBatchStatus.Optimized.Description);
        }


        /// <summary>
        /// Checks to see if a job should be added to the BatchCollection
        /// </summary>
        /// <param name="job">The job.</param>
        /// <returns></returns>
        internal bool JobIsAvailableToBeBatched(Job job)
        {
            // A job is batched at most once, and only while it still has available products.
            if (BatchContainsJob(job.JobID))
            {
                return false;
            }

            ProductCollection availableJobsForProduct = (ProductCollection)availableProducts.FindBy("JobID", job.JobID);

            if (availableJobsForProduct.Count == 0)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// if any the jobs, selected, are ready to be batched, this routines returns true
        /// </summary>
        /// <returns></returns>
        internal bool AreAnySelectedJobsAvailable()
        {
            // True as soon as any selected job still has at least one product left in the left
            // grid.
            if (SelectedJobIds.Count == 0)
            {
                return false;
            }

            foreach (int jobId in SelectedJobIds)
            {
                ProductCollection products = (ProductCollection)availableProducts.FindBy("JobID", jobId);

                if (products.Count > 0)
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Snapshots the batch, reloads jobs, products and batch contents from the service, then
        /// compares. If anything changed, the user is warned and the snapshot is put back, so
        /// optimization never runs on data the user has not seen.
        /// </summary>
        private bool IsBatchDataFresh()
        {
            // The deep copy must be taken before the refresh calls, because RefreshBatch replaces
            // and removes entries in the live Batch.
            Batch batch = (Batch)Batch.DeepCopy();

            RefreshAvailableJobs();
            RefreshAvailableProducts();
            RefreshBatch();

            bool IsFresh = false;

            if (bribeLioUtility.IsEqual(batch, Batch))
            {
                IsFresh = true;
            }
            else
            {
                base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_OptimizationStale", MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning,
                    "Cut Optimizer");

                // Restores a copy of the snapshot rather than the snapshot itself, so later edits
                // to Batch cannot reach the compared copy.
                Batch = (Batch)batch.DeepCopy();
                // The display collection was rebuilt from the refreshed batch, so it has to be
                // rebuilt again from the restored one.
                RebuildProductToDisplayCollection(Batch.ProductsInBatch);
                raiseBatchAlteredEvent();
            }

            return IsFresh;
        }

        /// <summary>
        /// Closing is allowed only when at least one job is selected and none of the selected jobs
        /// is in the batch.
        /// </summary>
        private bool AreAllSelectedJobsAbleToBeClosed()
        {
            bool areAllSelectedJobsClosable = true;

            if (SelectedJobIds.Count != 0)
            {
                foreach (int jobId in SelectedJobIds)
                {
                    if (Batch.JobsInBatch.FindBy("JobID", jobId).Count > 0)
                    {
                        areAllSelectedJobsClosable = false;
                        break;
                    }
                }
            }
            else
            {
                areAllSelectedJobsClosable = false;
            }

            return areAllSelectedJobsClosable;
        }

        private bool JobIsNotInAvailableJobsGrid(int jobId)
        {
            return availableJobs.FindBy("JobID", jobId).Count == 0;
        }

        private bool BatchContainsJob(int jobId)
        {
            foreach (Job job in Batch.JobsInBatch)
            {
                if (job.JobID == jobId)
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Reloads a single job from the service, marks it OPTIMIZED and swaps it into
        /// AvailableJobs at the old job's position. The service must return at least one job, and
        /// the old job must still be in the grid.
        /// </summary>
        internal void RefreshJob(int selectedJobId)
        {
            Job oldJob = bribeLioUtility.FindObject<Job>("JobID", selectedJobId, AvailableJobs);
            List<int> jobIds = new List<int>();
            jobIds.Add(selectedJobId);
            JobCollection jobs = cutOptimizerService.GetJobs(jobIds);
            Job refreshJob = jobs[0];
            refreshJob.State = EntityConstants.JobState.OPTIMIZED;
            refreshJob.ImageIcon = (System.Drawing.Image)bribeLioUtility.GetImageFromResx(refreshJob.State.ToString());
            AvailableJobs[AvailableJobs.IndexOf(oldJob)] = refreshJob;
        }

        /// <summary>
        /// Determine if the incoming date can  be scheduled for production
        /// </summary>
        /// <returns>True if the date is not before the batch creation date and is a working day. Otherwise, return false</returns>
        public bool IsScheduleProdRunDateValid(DateTime ScheduleProdRunDate)
        {

            // The working-day check runs first, so a non-working day in the past shows only the
            // non-working-day message.
            if (!workFlowService.IsWorkingDay(ScheduleProdRunDate))
            {
                bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialogForMessageId("NonWorkingDay", MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning, "Cut Optimizer");

                return false;
            }

            // Only the dates are compared, so any time on the batch's creation day is still valid.
            if (ScheduleProdRunDate.Date < this.Batch.CreationDate.Date)
            {
                bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialogForMessageId("ScheduleRunDateInPast", MimeRia.Infrastructure.Interface.Constants.DisplayOption.Warning, "Cut Optimizer");
                return false;
            }
            return true;
        }

        /// <summary>
        /// This method renames a Batch
        /// </summary>
        /// <param name="NewBatchName"></param>
        /// <returns></returns>
        /// 
        public UpdateResult RenameBatch(string NewBatchName)
        {
            UpdateResult Retsult = new UpdateResult();
            Retsult.Result = true;
            // These are the characters Windows does not allow in file names. The first one found
            // is reported, and the batch is left unchanged.
            char[] ReservedChars = new char[] {'\\','/',':','*','?','"','<', '>', '|' };

            foreach (char cS in ReservedChars)
            {
                if (NewBatchName.IndexOf(cS) != -1)
                {
                    Retsult.Result = false;
                    string msg = "The character " + cS + " is not allowed in the batch name";                  
                    Retsult.Message = msg;
                    bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialog(Retsult.Message, MimeRia.Infrastructure.Interface.Constants.DisplayOption.Error);

                    return Retsult;

                }
            }                     

            if (Batch != null)
            {
                // The new name is set on the batch before the update. If the update fails, the
                // in-memory name is not restored.
                Batch.BatchName = NewBatchName;
                Retsult = CutOptimizerService.UpdateBatch(Batch);

                if (!Retsult.Result)
                {
                    bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialog(Retsult.Message, MimeRia.Infrastructure.Interface.Constants.DisplayOption.Information);
                }

            }

            return Retsult;
        }


        /// <summary>
        /// This method check if the batch path exists
        /// </summary>
        /// <returns></returns>
        internal bool BatchIsAvailable()
        {
             
            // Checks the batch folder on the local file system.
            return System.IO.Directory.Exists(Batch.BatchFilePath);
        }
        #endregion

    }
}
