/*
 * Business service behind IInventoryService that forwards every product, location and lock request
 * to one InventoryPersistenceManager created in its constructor. It returns that manager's
 * DataSets, lists and UpdateResults unchanged. It holds no other state, so all data access and
 * locking behaviour lives in the persistence manager. Locks come in pairs: HoldResource obtains an
 * OptifabLock for a product, and ReleaseResource hands that same object back.
 */
using System.Data;
using System.ComponentModel;
using System.Collections;

using MimeRia.Infrastructure.JalriTo;

using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Inventory.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.PersistenceManager.InventoryManager;
using MimeRia.Infrastructure.Interface.BusinessEntities;
namespace MimeRia.Modules.Inventory.Services
{
	public class InventoryService : bribeLioBusinessService, IInventoryService
	{
        /// <summary>
        /// One manager per service instance; the read-only PersistenceManager property exposes it
        /// to callers.
        /// </summary>
        private InventoryPersistenceManager persistenceManager;
        public InventoryService()
		{
            persistenceManager = new InventoryPersistenceManager();
		}

        public InventoryPersistenceManager PersistenceManager
        {
            get { return persistenceManager; }
        }

        public DataSet GetAllProducts()
        {
            return PersistenceManager.GetAllProducts();
        }

        public DataSet GetProductsWithItems()
        {
            return PersistenceManager.GetProductsWithItems();
        }

        public BindingList<InventoryProduct> GetProductItems(string productID)
        {
            return PersistenceManager.GetProductItems(productID);
        }

        public BindingList<string> GetLocations()
        {
            return PersistenceManager.GetLocations();
        }

        public UpdateResult AddProduct(InventoryProduct product)
        {
            return PersistenceManager.AddProduct(product);
        }

        public UpdateResult UpdateProducts(BindingList<InventoryProduct> products)
        {
            return PersistenceManager.UpdateProducts(products);
        }

        /// <summary>
        /// Unlike UpdateProducts, this takes a non-generic ArrayList and passes it through as is.
        /// </summary>
        public UpdateResult DeleteProducts(ArrayList products)
        {
            return PersistenceManager.DeleteProducts(products);
        }
        public DataTable GetNonTJProducts()
        {
            return PersistenceManager.GetNonTJProudct();
        }
        
        public bool IsProductExist(InventoryProduct product)
        {
            return PersistenceManager.IsProductExist(product);
        }
        /// <summary>
        /// GetLock works on a list, so the single product is wrapped in a new one-element list
        /// before the lock is requested.
        /// </summary>
        public OptifabLock HoldResource(InventoryProduct product)
        {
            BindingList<InventoryProduct> list = new BindingList<InventoryProduct>();
            list.Add(product);
            return PersistenceManager.GetLock(list);
        }
        public void ReleaseResource(OptifabLock resource)
        {
            PersistenceManager.ReleaseLock(resource);
        }
    }
}
