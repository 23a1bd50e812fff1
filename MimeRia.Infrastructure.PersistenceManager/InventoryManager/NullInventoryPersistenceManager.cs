/*
 * Null-object inventory manager: each add, update and delete call returns a failed UpdateResult
 * carrying a fixed error text, any product is accepted, and no product is ever found. GetInstance
 * builds a new instance on each call.
 */
using System.Data.SqlClient;
using System.Collections;
using System.ComponentModel;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    // null object for the IPersistenceManager
    internal class NullInventoryPersistenceManager : InventoryPersistenceAbstractManager
    {
        /// <summary>
        /// Shared by all three failing results, so callers see one message.
        /// </summary>
        private const string err = "You should never reach here";
        protected NullInventoryPersistenceManager() : base() { }

        public static NullInventoryPersistenceManager GetInstance()
        {
            return new NullInventoryPersistenceManager();
        }

        public override UpdateResult DeleteProducts(ArrayList pIDlist)
        {
            UpdateResult rst = new UpdateResult();
            rst.Result = false;
            rst.Message = err;
            return rst;
        }

        public override UpdateResult UpdateProducts(BindingList<InventoryProduct> plist)
        {
            UpdateResult rst = new UpdateResult();
            rst.Result = false;
            rst.Message = err;
            return rst;
        }

        public override UpdateResult AddProduct(InventoryProduct p)
        {
            UpdateResult rst = new UpdateResult();
            rst.Result = false;
            rst.Message = err;
            return rst;
        }

        public override bool CanProcessProduct(InventoryProduct p)
        {
            // Accepts every product whatever its ID, unlike the non-TJ manager, which accepts only
            // non-numeric IDs.
            return true;
        }

        public override bool IsProductExist(InventoryProduct p)
        {
            // No lookup is made, so the product passed in keeps its ID and version.
            return false;
        }

    }
}
