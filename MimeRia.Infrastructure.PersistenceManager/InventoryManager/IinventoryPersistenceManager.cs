/*
 * Declares the inventory data operations. Reads return products, items and locations as a
 * DataTable, a DataSet or a BindingList. Deletes, updates and adds report their outcome as an
 * UpdateResult. GetLock returns a lock object for a product list, and that object is later passed
 * to ReleaseLock.
 */
using System.Data;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using System.Collections;
using System.ComponentModel;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public interface IinventoryPersistenceManager
    {
        DataTable GetNonTJProudct();

        DataSet GetProductsWithItems();
        BindingList<string> GetLocations();
        BindingList<MimeRia.Infrastructure.Interface.BusinessEntities.InventoryProduct> GetProductItems(string ProudctID);
        DataSet GetAllProducts();

        /// <summary>
        /// ArrayList is untyped, so the element type of the product identifiers is not checked at
        /// compile time.
        /// </summary>
        UpdateResult DeleteProducts(ArrayList pIDlist);
        UpdateResult UpdateProducts(BindingList<InventoryProduct> plist);
        UpdateResult AddProduct(InventoryProduct p);
        /// <summary>
        /// Returns a yes or no answer for one product, separate from the UpdateResult that the
        /// writes return.
        /// </summary>
        bool CanProcessProduct(InventoryProduct p);

        OptifabLock GetLock(BindingList<InventoryProduct> plist);

        void ReleaseLock(OptifabLock aLock);

        bool IsProductExist(InventoryProduct product);
    }
}
