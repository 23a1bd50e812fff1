/*
 * Presenter for the inventory edit view. When the view is ready it finds the shared
 * InventoryWorkItem and fills the view's location list from the inventory service. AddProduct asks
 * the service whether the product already exists, then either inserts it or, after a confirmation
 * dialog and a successful HoldResource lock, sends it for update. Errors from either path are
 * shown through the work item, and the grid refresh event is raised at the end of every AddProduct
 * call. The injected service is needed before OnViewReady, since filling the locations calls it.
 */
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.Inventory.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.ComponentModel;

namespace MimeRia.Modules.Inventory.Views.User_Control
{
    using Constants = MimeRia.Infrastructure.Interface.Constants;

    public class EditInventoryPresenter : bribeLioPresenterBase<IEditInventory>
    {
        // Initialize service and work item
        private InventoryWorkItem workItemInventory = null;
        private MimeRia.Modules.Inventory.Interface.Services.IInventoryService inventoryService;

        // Called by mediator when the OnviewReady is first called
        public override void OnViewReady()
        {
            base.OnViewReady();
            //Get workitem UI object
            this.workItemInventory = ((WorkItem)base.bribeLioWorkItem).WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");

            FillLocationList();
        }

        //Fucntion to close view
        public void OnCloseView()
        {
            base.CloseView();
        }

        
        // Get Workitem
        public InventoryWorkItem WorkItemInventory
        {
            get { return workItemInventory; }
        }
        /// <summary>
        /// The composite UI framework injects the inventory service through this setter when the
        /// presenter is built.
        /// </summary>
        [ServiceDependency]
        public IInventoryService InventoryService
        {
            get { return inventoryService; }
            set { inventoryService = value; }
        }

        //*****************************Get Location List
        public void FillLocationList()
        {
            // The view gets one AddLocationsToList call per location, in the order the service
            // returns them.
            foreach (string location in InventoryService.GetLocations())
            {
                View.AddLocationsToList(location);
            }
        }

        #region ****************Check if length is valid
        public void ShowInvalidLengthMessage()
        {
            base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("ZeroMessage", string.Empty, Constants.DisplayOption.OK, "Invalid Input Detected");
        }

        /// <summary>
        /// Validate length of the section
        /// </summary>
        /// <param name="length">Length of the roll</param>
        /// <returns>True if length is valid otherwise false</returns>
        public bool ValidateLength(decimal length)
        {
            return !base.ValidationService.Validate(length, "VD_0003", "Length");
        }
        #endregion
        #region ********************Add Product
        internal void AddProduct(InventoryProduct productItem)
        {
            if (inventoryService.IsProductExist(productItem) == true)
            {

                if (WorkItemInventory.MessageBoxService.ShowDialogForMessageId("InventoryExist",Constants.DisplayOption.YesNo) == DialogResult.OK)
                {

                    // The update runs only when this lock succeeds; on failure nothing is sent to
                    // the service.
                    OptifabLock updateInventoryLock = InventoryService.HoldResource(productItem);
                    if (updateInventoryLock.Success == true)
                    {
                        // UpdateProducts takes a list, so the single product is wrapped in a
                        // one-item BindingList.
                        BindingList<InventoryProduct> productsToMerge = new BindingList<InventoryProduct>();
                        productsToMerge.Add(productItem);

                        UpdateResult updatexInventoryReturnValue = InventoryService.UpdateProducts(productsToMerge);

                        if (updatexInventoryReturnValue.Result == false)
                        {
                        WorkItemInventory.ShowMessage(updatexInventoryReturnValue.Message, Constants.DisplayOption.Error);
                        }
                    }
                    else
                    {
                        // The lock's own message is replaced with fixed text before it is shown.
                        updateInventoryLock.Message = "The inventory could not be added because it is in use by another user.";
                        WorkItemInventory.ShowMessage(updateInventoryLock.Message, Constants.DisplayOption.OK);
                    }
                }
            }
            else
            {
                UpdateResult insertResult = inventoryService.AddProduct(productItem);
                if (insertResult.Result == false)
                {
                    WorkItemInventory.ShowMessage(insertResult.Message, Constants.DisplayOption.Error);
                }
            }
            // Raised after every branch, including failed inserts, declined dialogs and lock
            // failures, so the grid is refreshed even when nothing changed.
            workItemInventory.RaiseRefreshGridEvent();                      // Refresh inventory grid
        }
        #endregion

        //***Get current inventory and product Key
        internal string CurrentProduct()
        {
            // Reads the key held on the shared work item rather than any state kept by this
            // presenter.
            return WorkItemInventory.CurrentProductKey;
        }
    }
}
