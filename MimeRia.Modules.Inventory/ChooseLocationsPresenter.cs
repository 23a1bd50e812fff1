/*
 * Presenter for the IChooseLocations view, exposing the shared inventory work item and an injected
 * inventory service.
 */
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;

using MimeRia.Modules.Inventory.Interface.Services;

namespace MimeRia.Modules.Inventory
{
    public class ChooseLocationsPresenter : bribeLioPresenterBase<IChooseLocations>
    {

        private IInventoryService inventoryService;
        public InventoryWorkItem WorkItemInventory
        {
            // Looked up by its "InventoryWorkItem" key on every read rather than cached, so it
            // reflects whatever the parent work item holds at that moment.
            get { return bribeLioWorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem"); }
        }
        public override void OnViewReady()
        {
            base.OnViewReady();
        }
        /// <summary>
        /// Filled in by Composite UI dependency injection when the presenter is built.
        /// </summary>
        [ServiceDependency]
        public IInventoryService IInventoryService
        {
            get { return inventoryService; }
            set { inventoryService = value;}
        }
        
        public void OnCloseView()
        {
            this.CloseView();
        }
    }
}
