/*
 * Mediates between the optimization scenarios view and the cut optimizer, config and job services.
 * OnViewReady must run first: it caches the DropLengthBacklash config value and takes the scenario
 * collection and batch from the scenarios work item, filtering inventory locations. Both ways of
 * adding a scenario (the ScenarioCreatedViaMCP event and the scenarios screen) end in
 * AddNewScenarioToView, which filters it, appends it and raises ScenarioCollectionAltered.
 * CommitBatch commits through the service, may close released jobs, then publishes the commit.
 * OnCloseView restores the cached config value and reports the batch closed.
 */
using System;
using System.Collections.Generic;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.ObjectBuilder;

using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;

using MimeRia.Modules.CutOptimizer.Interface;
using MimeRia.Modules.CutOptimizer.Interface.Services;

using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface;

using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutConfig;


namespace MimeRia.Modules.CutOptimizer
{
    public class CutOptimizationScenariosViewPresenter : bribeLioPresenterBase<RenvoRaOptimizationScenariosView>
    {
        /// <summary>
        /// Assigned in OnViewReady; AddNewScenarioToView appends to it, so it must be set before
        /// any scenario is added.
        /// </summary>
        private ScenarioCollection scenarios;
        private Batch batch;

        private RenvoRaOptimizerService cutOptimizerService;
        private RenvoRaConfigService cutConfigService;
        private IJobDataService jobService;
        /// <summary>
        /// Captured in OnViewReady and written back in OnCloseView, so any DropLengthBacklash
        /// change made while the view is open is reverted on close.
        /// </summary>
        private string tempConfigValue;

        #region EventPublications

        /// <summary>
        /// WorkItem scope limits delivery to subscribers in this presenter's work item, unlike
        /// BatchCommitted below, which is global.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/ScenarioCollectionAltered", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs> ScenarioCollectionAltered;

        [EventPublication("topic://bribeLioEventBroker/BatchCommitted", PublicationScope.Global)]
        public event EventHandler<EventArgs> BatchCommitted;

        #endregion 

        #region OnViewReady - initial setup

        public override void OnViewReady()
        {
            base.OnViewReady();
			this.tempConfigValue = this.cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.DropLengthBacklash.Name).NewValue; //holds the configuration value if no changes are made.

            //Store reference to the ScenarioCollection in the view, and store reference to the batch
            this.Scenarios = this.ScenariosWorkItem.ScenarioCollection;
            // Filters every scenario already loaded; scenarios added later are filtered one at a
            // time in AddNewScenarioToView.
            this.cutOptimizerService.FilterOutInvalidInventoryLocations(this.Scenarios);

            this.Batch = this.ScenariosWorkItem.Batch;
        }

        #endregion

        #region EventSubscriptions


        /// <summary>
        /// Runs on the UI thread, so adding to the collection and raising
        /// ScenarioCollectionAltered here happen on the UI thread.
        /// </summary>
        [EventSubscription("ScenarioCreatedViaMCP", ThreadOption.UserInterface)]
        public void OnScenarioCreatedViaMCP(object sender, ScenarioCreatedEventArgs eventArgs)
        {
            AddNewScenarioToView(eventArgs.NewScenario);
        }

        #endregion

        #region Event Handling

        private void RaiseScenarioCollectionAlteredEvent()
        {
            // The delegate is null when nothing has subscribed, so the check prevents a
            // NullReferenceException.
            if (this.ScenarioCollectionAltered != null)
                this.ScenarioCollectionAltered(this, EventArgs.Empty);
        }

        private void RaiseBatchCommitted()
        {
            if (this.BatchCommitted != null)
                this.BatchCommitted(this, EventArgs.Empty);
        }

        private void RaiseOneOrMoreJobsClosed(JobCollection closedJobs)
        {
            // Fired by topic string through the broker service rather than a declared publication,
            // carrying the closed jobs as the argument.
            this.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/OneOrMoreJobsClosed", new EventBrokerArgs(closedJobs));
        }
        #endregion


        #region View Action Calls

        #region OnClose...
        /// <summary>
        /// The view is closed first, then the config is restored, then the service is told the
        /// batch is closed.
        /// </summary>
        public void OnCloseView()
        {
            base.CloseView();
			// Example: opened with "5", changed to "8" while open; the values differ, so "5" is
			// written back and all configs are saved. If unchanged, nothing is saved.
			if (cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.DropLengthBacklash.Name).NewValue != tempConfigValue)
			{
				this.cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.DropLengthBacklash.Name).NewValue = tempConfigValue;
				this.cutConfigService.SaveAllConfigs();
			}
            this.cutOptimizerService.BatchClosed(this.Batch);
        }
        #endregion

        #region LaunchManualCutPatternWindow
        internal void LaunchManualCutPatternWindow(Scenario scenario)
        {
            // The service identifies a scenario by the pair of product ID and scenario ID.
            this.cutOptimizerService.LaunchManualCutPatternWindow(new StructScenarioKey(scenario.ProductID, scenario.ScenarioID));
        }
        #endregion

        #region CreatNewScenarioViaScenariosScreen

        internal void CreatNewScenarioViaScenariosScreen(string productName, int productId, double boardPreference, ProductLengthByLocationCollection inventoryConsiderList)
        {
            try
            {
                Scenario newScenario = new Scenario();
                newScenario.ScenarioSettings = new ScenarioSettings();
                newScenario.ScenarioSettings.InventoryConsiderList = inventoryConsiderList;
                newScenario.ScenarioSettings.BoardPreference = boardPreference;
                newScenario.ProductName = productName;
                newScenario.ProductID = productId;

                // The service's returned scenario replaces the local one and may be null, which
                // AddNewScenarioToView reports as a failure. Only bribeLioException is caught
                // here; other exceptions propagate.
                newScenario = this.cutOptimizerService.CreatNewScenarioViaScenariosScreen(newScenario);
                AddNewScenarioToView(newScenario);
            }
            catch (bribeLioException ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        private void AddNewScenarioToView(Scenario newScenario)
        {
            bribeLioException ex;
            // A null scenario means creation failed: the failure is reported by message key and
            // nothing is added or raised.
            if (newScenario == null)
            {
                ex = new bribeLioException("MSG_CreateScenarioFailed");
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
                return;
            }

            // Wrapped in a one-item collection because the filter takes a collection; filtering
            // happens before the scenario joins the shared list.
            ScenarioCollection newScenarios = new ScenarioCollection();
            newScenarios.Add(newScenario);
            cutOptimizerService.FilterOutInvalidInventoryLocations(newScenarios);

            this.scenarios.Add(newScenario);
            RaiseScenarioCollectionAlteredEvent();
        }
        #endregion

        #region CommitBatch

        /// <summary>
        /// Returns true only when the commit and the notifications finish without a
        /// bribeLioException; after handling one it returns false. Other exception types propagate
        /// to the caller.
        /// </summary>
        public bool CommitBatch(List<StructScenarioKey> selectedScenarios)
        {
            try
            {
                this.cutOptimizerService.CommitBatch(this.batch, selectedScenarios);
                // The config lookup can return null, so it is checked before NewValue is read;
                // jobs close only when the value equals the AfterBatchOptimized name.
                if (this.cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.AutomaticallyCloseJobs.Name) != null)
                {
                    if (this.cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.AutomaticallyCloseJobs.Name).NewValue == Modules.CutConfig.Constants.AutomaticallyCloseJobsList.AfterBatchOptimized.ToString())
                    {
                        // CloseJobsInBatch handles its own exceptions, so a failure to close jobs
                        // does not stop the commit from returning true.
                        CloseJobsInBatch();
                    }
                }

                RaiseBatchCommitted();
                // Unlike the event raised above, which carries empty args, this broker fire
                // carries the batch's jobs.
                this.bribeLioWorkItem.EventBrokerService.Fire("topic://bribeLioEventBroker/BatchCommitted", new EventBrokerArgs(this.batch.JobsInBatch));
                return true;
            }
            catch (bribeLioException ile)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ile);
            }
            return false;
        }

        #endregion

        #region CloseJobsInBatch

        private void CloseJobsInBatch()
        {
            try
            {
                // Only the IDs are taken from the batch; the jobs are fetched again from the
                // service so their current state is checked.
                List<int> jobIds = new List<int>();
                foreach (Job job in batch.JobsInBatch)
                {
                    jobIds.Add(job.JobID);
                }

                JobCollection jobs = this.cutOptimizerService.GetJobs(jobIds);
                // Only jobs in the Released state are closed; the rest of the batch is left as is.
                JobCollection closableJobs = (JobCollection)jobs.FindBy("State", (int)MimeRia.Infrastructure.Interface.BusinessEntities.Constants.JobState.Released);

                // With no released jobs, neither CloseJobs nor the jobs-closed topic runs.
                if (closableJobs.Count > 0)
                {
                    // The inner catch handles a bribeLioException from closing; the outer catch
                    // handles any other exception, including from the job lookup.
                    try
                    {
                        this.jobService.CloseJobs(closableJobs);
                        RaiseOneOrMoreJobsClosed(closableJobs);
                    }
                    catch (bribeLioException ile)
                    {
                        this.bribeLioWorkItem.ExceptionService.HandleException(ile);
                    }
                }
            }
            catch (Exception ex)
            {
                this.bribeLioWorkItem.ExceptionService.HandleException(ex);
            }
        }

        #endregion

        #region GetDefaultLocationsFromConfig

        internal string[] GetDefaultLocationsFromConfig()
        {
            string cutInputLocation = this.cutConfigService.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.CutInputLocation.Name).NewValue;
            // Splits without trimming: "A,B" gives {"A","B"}, "A, B" gives {"A"," B"}, and an
            // empty value gives one empty string.
            return cutInputLocation.Split(',');
        }
        #endregion
        #endregion

        #region Property accessors

        #region DI Properties

        /// <summary>
        /// Setters only: the framework injects these services when it builds the presenter, before
        /// OnViewReady uses them.
        /// </summary>
        [ServiceDependency()]
        public RenvoRaOptimizerService CutOptimzerService
        {
            set { cutOptimizerService = value; }
        }

        [ServiceDependency()]
        public RenvoRaConfigService CutConfigService
        {
            set { this.cutConfigService = value; }
        }

        [ServiceDependency()]
        public IJobDataService JobService
        {
            set { this.jobService = value; }
        }

        #endregion DI Properties

        public CutOptimizationScenariosWorkItem ScenariosWorkItem
        {
            // Looked up by key among the child work items on each access rather than cached.
            get { return base.bribeLioWorkItem.WorkItems.Get<CutOptimizationScenariosWorkItem>("CutOptimizationScenariosWorkItem"); }
        }

        public ScenarioCollection Scenarios
        {
            get { return scenarios; }
            set { scenarios = value; }
        }

        public Batch Batch
        {
            get { return this.batch; }
            set { this.batch = value; }
        }

        #endregion
    }

}
