/*
 * Declares the inventory operations callers use: reading products as DataSets, DataTables or
 * binding lists, adding, updating and deleting products, checking existence, and holding and
 * releasing an OptifabLock on a product.
 */
using System.Collections;
using System.ComponentModel;
using System.Data;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Modules.Inventory.Interface.Services
{
    /// <summary>
    /// Results come back as ADO.NET DataSets and DataTables, so callers depend on table and column
    /// names.
    /// </summary>
    public interface IInventoryService
    {
        DataSet GetAllProducts();
        DataSet GetProductsWithItems();
        DataTable GetNonTJProducts();
        BindingList<string> GetLocations();
        BindingList<InventoryProduct> GetProductItems(string productID);
        UpdateResult AddProduct(InventoryProduct product);
        UpdateResult UpdateProducts(BindingList<InventoryProduct> products);
        /// <summary>
        /// Takes an untyped ArrayList, so the element type is not checked at compile time.
        /// </summary>
        UpdateResult DeleteProducts(ArrayList products);
        bool IsProductExist(InventoryProduct product);
        /// <summary>
        /// The returned OptifabLock is the value ReleaseResource takes back.
        /// </summary>
        OptifabLock HoldResource(InventoryProduct product);
        void ReleaseResource(OptifabLock resource);
    }
}
