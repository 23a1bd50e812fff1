/*
 * Writes prepull choices onto batched material-list details: PrepullValues maps each detail id to
 * a product item id, and Save loads the matching rows and sets ProductItemID on each one.
 */
using System.Collections;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Summary description for PrepullToDB.
	/// </summary>
	public class PrepullToDB
	{
		/// <summary>
		/// Keys must be the string form of the detail ids, and values must parse as int. For
		/// example, key "57" with value "1203" sets ProductItemID 1203 on detail 57.
		/// </summary>
		private Hashtable _prepullValues;
		public PrepullToDB()
		{
		}

		public Hashtable PrepullValues
		{
			get{return this._prepullValues;}
			set{this._prepullValues = value;}
		}

		public void Save()
		{
			DataManager dbMgr = DBPortal.GetInstance().GetDBMagr("work_order");
			dbMgr.QueryCriteria.Clear();
			dbMgr.QueryCriteria.And(JoinPath.BatchedMaterialListDetail.Columns.MaterialListDetailID, this._prepullValues.Keys, MatchType.InList);
			BatchedMaterialListDetailCollection bmldc = dbMgr.GetBatchedMaterialListDetailCollection();
			foreach(BatchedMaterialListDetail bmld in bmldc)
			{
				bmld.ProductItemID = int.Parse(_prepullValues[bmld.MaterialListDetailID.ToString()].ToString());
			}
		}
	}
}
