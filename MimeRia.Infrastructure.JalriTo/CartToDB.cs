/*
 * Queues cart values in memory and, on Save, makes a new Cart for each one through the DataManager
 * registered in DBPortal under Uid, passing the work order found by the value's ID and copying the
 * name, work order ID and last completion sequence. The new rows stay pending in that manager, so
 * writing them needs a separate commit with the same key, such as DBPortal.Commit(Uid).
 */
using OrmLib;
using System.Collections.Generic;

using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
    public class CartToDB
    {
        public void AddCart(CartValue cartValue)
        {
            carts.Add(cartValue);
        }
        public void Save()
        {
            // The manager is fetched on each Save, so Uid must already be registered through
            // DBPortal.AddDbMgr.
            dbMgr = DBPortal.GetInstance().GetDBMagr(uid);

            foreach (CartValue value in carts)
            {
                dbMgr.QueryCriteria.Clear();
                dbMgr.QueryCriteria.And(JoinPath.WorkOrder.Columns.WorkOrderID, value.WorkOrderID);
                WorkOrder wo = dbMgr.GetWorkOrder();
                Cart cart = dbMgr.NewCart(wo);
                cart.OutfeedCartName = value.OutFeedCartName;
                cart.WorkOrderID = (System.Data.SqlTypes.SqlInt32)value.WorkOrderID;
                cart.LastCompletionSequence = (System.Data.SqlTypes.SqlInt32)value.LastCompletionSequence;
            }
        }

        /// <summary>
        /// DB实例所在的 session的唯一标识
        /// </summary>
        public string Uid
        {
          get { return uid; }
          set { uid = value; }
        }
        
        private DataManager dbMgr;
        private List<CartValue> carts = new List<CartValue>();
        private string uid;
    }

    public class CartValue
    {
        public string OutFeedCartName;
        public int LastCompletionSequence;
        public int WorkOrderID;
    }
}
