/*
 * Edits material list details through a private DataManager opened on the given connection string:
 * one call deletes details along with their batched rows, another scales product quantities, and
 * Commmit writes the pending changes. Both edit methods only change rows in memory, so Commmit
 * must follow them.
 */
using System;
using System.Collections;

using OrmLib;
using System.Collections.Generic;

namespace MimeRia.Infrastructure.JalriTo
{
    public class InfeedStockMgr
    {
	  private DataManager dbMgr;
      public InfeedStockMgr(string connectionStr)
      {
        dbMgr = new DataManager(connectionStr);
      }
      public void DeleteMaterialListDetail(ArrayList mldIds)
      {
        dbMgr.QueryCriteria.Clear();
        // Matches the details whose IDs are in mldIds; the fetch path also loads each detail's
        // batched rows.
        dbMgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListDetailID, mldIds, MatchType.Exact);
        MaterialListDetailCollection materialListDetailCollection = dbMgr.GetMaterialListDetailCollection(FetchPath.MaterialListDetail.BatchedMaterialListDetail);
        List<BusinessBase> materialListDetailCollectionAndBatchMaterialListDetailCollection = new List<BusinessBase>();

        // Each detail's batched rows are listed before the detail itself, so they are deleted
        // first, and deletion runs in a second pass over this list.
        foreach (MaterialListDetail materialListDetail in materialListDetailCollection)
        {
            foreach (BatchedMaterialListDetail batchedMaterialListDetail in materialListDetail.BatchedMaterialListDetails)
            {
                materialListDetailCollectionAndBatchMaterialListDetailCollection.Add(batchedMaterialListDetail);
            }
            materialListDetailCollectionAndBatchMaterialListDetailCollection.Add(materialListDetail);
        }

        foreach (BusinessBase materialListDetail in materialListDetailCollectionAndBatchMaterialListDetailCollection)
        {
            materialListDetail.Delete();
        }
     }
      public void UpdateQtyForMaterialListDetail(ArrayList values)
      {
        // Each element must be an InfeedUpdateValue, or the foreach cast throws.
        foreach (InfeedUpdateValue iuv in values)
        {
          dbMgr.QueryCriteria.Clear();
          dbMgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListDetailID,iuv.MaterialListDetailIds,MatchType.Exact);
          MaterialListDetailCollection mldCol = dbMgr.GetMaterialListDetailCollection();
          foreach (MaterialListDetail mld in mldCol)
          {
            // Multiplies rather than sets: a quantity of 4 with Qty 3 becomes 12.
            mld.ProductQuantity = mld.ProductQuantity * iuv.Qty;
          }
        }
      }
      public void Commmit()
      {
        dbMgr.CommitAll();
      }
    }
    /// <summary>
    /// Serializable carrier pairing detail IDs with the multiplier applied to them.
    /// </summary>
    [Serializable]
    public class InfeedUpdateValue
    {
      private ArrayList _materialListDetailIds;
      private int _qty;
      public ArrayList MaterialListDetailIds
      {
          get { return _materialListDetailIds; }
          set { _materialListDetailIds = value; }
      }
      public int Qty
      {
          get { return _qty; }
          set { _qty = value; }
      }
     

    }
}
