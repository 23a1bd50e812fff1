using System.ComponentModel;
using System.Data;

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
    }
}
