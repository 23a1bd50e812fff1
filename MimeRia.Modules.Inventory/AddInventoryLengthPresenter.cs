/*
 * Presenter for the IAddInventoryLength view. Once the view is ready, it looks up the work item
 * registered under "InventoryWorkItem" and caches it. It exposes that work item and an injected
 * inventory service to the view.
 */
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.Inventory.Interface.Services;
namespace MimeRia.Modules.Inventory
{
    public class AddInventoryLengthPresenter : bribeLioPresenterBase<IAddInventoryLength>
    {
        /// <summary>
        /// Stays null until OnViewReady has run setWorkItem, so WorkItemInventory returns null
        /// before then.
        /// </summary>
        private InventoryWorkItem workItemInventory;
        private IInventoryService inventoryService;

        public override void OnViewReady()
        {
            base.OnViewReady();
            setWorkItem();
        }

        protected void setWorkItem()
        {
            workItemInventory = bribeLioWorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");
        }

        public InventoryWorkItem WorkItemInventory
        {
            get { return workItemInventory; }
        }

        /// <summary>
        /// Composite UI sets this when it builds the presenter.
        /// </summary>
        [ServiceDependency]
        public IInventoryService InventoryService
        {
            get { return inventoryService; }
            set { inventoryService = value; }
        }


        public void OnCloseView()
        {
            this.CloseView();
        }
    }
}
