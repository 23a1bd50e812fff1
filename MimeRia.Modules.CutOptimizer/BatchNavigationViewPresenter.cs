using System;
using System.Collections.Generic;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.CutOptimizer.Interface.Services;
using DTO = MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.CutOptimizer
{
    public class BatchNavigationViewPresenter : bribeLioPresenterBase<IBatchNavigationView>
    {
        private RenvoRaOptimizerService cutOptimizerService;
        private IJobDataService jobService;
        private RenvoRaConfigService cutConfigService;
        private BatchCollection batchCollection;
        private IiLevelAuthorizationService authzService;


        /// <summary>
        /// Holds the selected batch ID and starts empty, meaning no selection.
        /// </summary>
        string batchId = string.Empty;
        /// <summary>
        /// Default sort key for the batch list.
        /// </summary>
        string sortType = "CreationDate";

        #region Properties
        [Microsoft.Practices.CompositeUI.ServiceDependency]
        public RenvoRaOptimizerService CutOptimizerService
        {
            get { return cutOptimizerService; }
            set { cutOptimizerService = value; }
        }

        [Microsoft.Practices.CompositeUI.ServiceDependency]
        public IJobDataService JobService
        {
            // Reads the service from the work item each time, so the value given to the setter is
            // stored but never returned.
            get { return (IJobDataService)bribeLioWorkItem.Services.Get(typeof(IJobDataService)); }
            set { jobService = value; }
        }

        [Microsoft.Practices.CompositeUI.ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            set { cutConfigService = value; }
        }

        [Microsoft.Practices.CompositeUI.ServiceDependency]
        public IiLevelAuthorizationService AuthzService
        {
            get { return authzService; }
            set { authzService = value; }
        }

        public CutOptimizerWorkItem CutOptimizerWorkItem
        {
            get
            {
                return bribeLioWorkItem.WorkItems.Get<CutOptimizerWorkItem>("CutOptimizerWorkItem");
            }
        }

        public BatchCollection BatchCollection
        {
            get { return batchCollection; }
            set { batchCollection = value; }
        }

        public string SelectedBatchID
        {
            get { return batchId; }
            set { batchId = value; }
        }

        public string SortType
        {
            get { return sortType; }
            set { sortType = value; }
        }
        #endregion

        public override void OnViewReady()
        {

            base.OnViewReady();
        }

        public void OnCloseView()
        {
            CloseView();
        }

        public BatchCollection GetBatches()
        {
            return CutOptimizerService.GetAllBatches();
        }

        public void ProduceBatch(Batch batch)
        {
            cutOptimizerService.ProduceBatch(batch);
        }

        public void UndoBatch(Batch batch)
        {
            cutOptimizerService.UndoBatch(batch);
        }

        /// <summary>
        /// BatchID is the numeric ID, while selection uses the string key.
        /// </summary>
        public Batch getBatch(int BatchID)
        {
            return CutOptimizerService.GetBatch(BatchID);
        }

        //finds the index of the batchItem and sets the correct vis. of
        //production/undo buttons
        public void setSelectedBatchButtonState(int count, string key)
        {
            //set every button to be enabled.
            //We are doing this so if we select one batch
            //then select another, the button state defaults to
            //an uknown state (all buttons available). Then we will narrow down
            //the possability later. This is the easiest way to always get
            //the correct button state.
            DefaultButtonState();

            // Read on every selection, so a changed config value applies without reopening the
            // view. Convert.ToBoolean throws unless the value's text is "True" or "False",
            // ignoring case.
            bool UseProductionRules = Convert.ToBoolean(ConfigValueFacade.GetInstance().
                                    GetConfigValue(Infrastructure.Interface.Constants.Configs.UseProductionRules.Name).Value.ToString());

            //Get the batch status order
            //ie: last, first, only, 
            string status = findBatchItemOrder(count, key);

            // A selected ID no longer found in a fresh service read disables both commands and
            // skips the production-rules check, so stale selections cannot produce or undo even
            // with rules off.
            if (status == "BatchDataStale")
            {
                setDisabledButtonState();
                return;
            }

            //if we are using production rules
            if (UseProductionRules)
            {
                // With production rules on, only the first batch may be produced and only the last
                // undone. Any middle position, or an empty status, disables both. With rules off,
                // the defaults set above remain.
                switch (status)
                {
                    case "FirstBatch": setFirstBatchButtonState();
                        break;
                    case "LastBatch": setLastBatchButtonState();
                        break;
                    case "OnlyBatch": setOnlyBatchButtonState();
                        break;
                    default: setDisabledButtonState();
                        break;
                }
            }
        }

        /// <summary>
        /// This method looks at the batch collection.
        /// It filters out the batch item selected by the user.
        /// So now with one batch list item, we can see if it is the only, first, or last.
        /// This is needed to properly set the production/undo button states.
        /// </summary>
        /// <param name="count"></param>
        /// <param name="key">ID of the selected batch</param>
        /// <returns>List State. ENUM like states. (First, Last, Only, Stale, empty)</returns>
        private string findBatchItemOrder(int count, string key)
        {
            string status = string.Empty;
            BatchCollection collection = CutOptimizerService.GetAllBatches();
            // The cast assumes FindBy returns a BatchCollection; any other type throws
            // InvalidCastException.
            BatchCollection filtered = (BatchCollection)collection.FindBy("BatchID", key);

            // No match for the key means the list shown is older than the service data.
            if (filtered.Count <= 0)
            {
                status = "BatchDataStale";
                return status;
            }

            // Position comes from a second read of all batches rather than the cached
            // BatchCollection, so order reflects the service at selection time.
            int index = collection.IndexOf(filtered[0]);
            // Always true here, since a match was found in this same collection.
            if (collection.Count > 0)
            {
                if (index == 0) status = "FirstBatch";
                // These checks are ordered so the later one wins. With one batch, index 0 is both
                // first and last, and only the third check yields "OnlyBatch". With three batches,
                // index 1 keeps the empty status.
                if (index == collection.Count - 1) status = "LastBatch";
                if (index == 0 && index == collection.Count - 1) status = "OnlyBatch";
            }

            return status;
        }

        private void setFirstBatchButtonState()
        {
            bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[]{
                "ProduceBatch"}
                );

            bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] {
                "UndoBatch" }
                );
        }

        private void setLastBatchButtonState()
        {
            bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {
                "UndoBatch"}
                );

            bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] {
                "ProduceBatch"}
                );
        }

        /// <summary>
        /// Nothing is disabled here, because the default state already leaves both commands
        /// enabled.
        /// </summary>
        private void setOnlyBatchButtonState()
        {
            bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {
                "UndoBatch",
                "ProduceBatch" }
                );
        }

        /// <summary>
        /// Public so callers can lock both commands outside of selection, for example when nothing
        /// is selected.
        /// </summary>
        public void setDisabledButtonState()
        {
            bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] {
                "UndoBatch",
                "ProduceBatch" }
                );
        }

        //bribeLio2 sets enable all buttons state.. this is done on every batch list item selection.
        //we do this so the buttons always default to a known state.
        private void DefaultButtonState()
        {
            // Enables and disables are issued separately, so the final state of a command depends
            // on which call names it last.
            bribeLioWorkItem.ShellService.EnableUIElementsForCommandNames(new string[] {
                "NewBatch",
                "ProduceBatch",
                "UndoBatch",
                "RenameBatch"}
                );

            bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[] {
                "AddProductsToBatch",
                "ClearBatch",
                "OptimizeBatch",
                "CalculateBundleCount"
                }
            );
        }

        /// <summary>
        /// Gets the ability to create a new batch
        /// </summary>
        /// <returns>True if the user can create a new batch</returns>
        public bool UserAuthorizedForNewBatch()
        {
            return cutOptimizerService.UserAuthorizedForNewBatch();
        }
    }
}
