/*
 * Routes inventory persistence calls to a list of type-specific managers built once in the
 * constructor. Writes, locks and existence checks go to the first manager whose CanProcessProduct
 * accepts the product. Reads, deletes and lock release go to managers[0]. The list follows the
 * declaration order of InventoryPersistenceManagerTypes, and the factory creates each manager by
 * reflection from the type's Description, so managers[0] is the TJ product manager.
 */
using System;
using System.Data;
using System.Collections;
using System.Collections.Generic;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.ComponentModel; 
using OrmLib;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public class InventoryPersistenceManager
    {
        DBPortal portal = DBPortal.GetInstance();
        /// <summary>
        /// Holds one manager per InventoryPersistenceManagerTypes entry. Its order decides which
        /// manager wins when more than one accepts a product.
        /// </summary>
        ArrayList managers = new ArrayList(); 
        /// <summary>
        /// The key under which the constructor registers a DataManager with DBPortal. The base
        /// manager's queries look it up by this same key.
        /// </summary>
        public static String DBKey = "InventoryPersistenceManager";

        public InventoryPersistenceManager ()
        {
            // Must run before any query method, since the base class fetches its DataManager by
            // this key.
            portal.AddDbMgr(DBKey);

            IEnumerator managerTypesEnum = InventoryPersistenceManagerTypes.Elements();
            IinventoryPersistenceManager itemManager = null;
            while (managerTypesEnum.MoveNext())
            {
                InventoryPersistenceManagerTypes iTemplate = (InventoryPersistenceManagerTypes)managerTypesEnum.Current;
                itemManager = InventoryPersistenceManagerFactory.GetInventoryPersistenceManager(iTemplate.Description());
                managers.Add(itemManager);
            }
        }

        public OptifabLock GetLock(BindingList<InventoryProduct> plist)
        {
            foreach (IinventoryPersistenceManager itemManager in managers)
            {
                // Only the first product is tested, and the whole list goes to that one manager.
                // An empty list makes the plist[0] indexer throw.
                if (itemManager.CanProcessProduct(plist[0]))
                {
                    return itemManager.GetLock(plist);
                }
            }

            // Null when no manager accepts the first product.
            return null;
        }


        public bool IsProductExist(InventoryProduct product)
        {
            foreach (IinventoryPersistenceManager itemManager in managers)
            {
                if (itemManager.CanProcessProduct(product))
                {
                    return itemManager.IsProductExist(product);
                }
            }

            return false;
        }

        public void ReleaseLock(OptifabLock aLock)
        {
            //we just use theT_JProductManager here since the lock manager is not type specific
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0]; 
            itemManager.ReleaseLock(aLock);
        }

        public DataTable GetNonTJProudct()
        {
            //we use first one here since none or both will be returned
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.GetNonTJProudct();
        }


        public DataSet GetProductsWithItems()
        {
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.GetProductsWithItems();

        }

        public  BindingList<string> GetLocations()
        {
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.GetLocations();
        }

        public BindingList<InventoryProduct> GetProductItems(string ProudctID)
        {
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.GetProductItems(ProudctID);
        }

        public DataSet GetAllProducts()
        {
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.GetAllProducts();
        }
   

        /// <summary>
        /// Deletion is not routed by product type: the ID list always goes to managers[0].
        /// </summary>
        public UpdateResult DeleteProducts(ArrayList pIDlist)
        {
            IinventoryPersistenceManager itemManager = (IinventoryPersistenceManager)managers[0];
            return itemManager.DeleteProducts(pIDlist);
        }

        public UpdateResult UpdateProducts(BindingList<InventoryProduct> plist)
        {
            foreach (IinventoryPersistenceManager itemManager in managers)
            {
                if (itemManager.CanProcessProduct(plist[0]))
                {
                    return itemManager.UpdateProducts(plist);
                }
            }

            return null;
        }

        /// <summary>
        /// Stops at the first manager that accepts the product. The result stays null when none
        /// does.
        /// </summary>
        public UpdateResult AddProduct(InventoryProduct p)
        {
            UpdateResult objResult = null; 
            foreach (IinventoryPersistenceManager itemManager in managers)
            {
                if (itemManager.CanProcessProduct(p))
                {
                    objResult = itemManager.AddProduct(p);
                    break ;
                }
            }

            return objResult  ;

        }

    }
}
