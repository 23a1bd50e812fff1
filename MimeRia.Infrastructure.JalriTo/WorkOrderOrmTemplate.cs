/*
 * Base class wrapping one WorkOrder row of a DataManager's DataSet: typed properties read and
 * write its columns, two indexers give positional and name-based access, and relation members
 * reach its parent production run and its child batched details, carts and drop stagings. Child
 * lists are cached on first use, and the Add and New methods keep each cache and the DataSet
 * relation in step. Reads on a deleted row fall back to the Original row version, because the
 * current version of a deleted DataRow can no longer be read.
 */
using System;
using OrmLib;
using System.Reflection;
using System.Data;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class WorkOrderOrmTemplate : Business 
	{
		/// <summary>
		/// Only the DataManager goes to the base; the row itself is kept here and every member
		/// below reads through it.
		/// </summary>
		internal  WorkOrderOrmTemplate(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext)
		{
			this.row = ROW;
		}

		/// <summary>
		/// The index is a column ordinal; DBNull comes back as null and a null value is stored as
		/// DBNull.
		/// </summary>
		public object this[int index] 
		{
			get 
			{
				if (row.IsNull(index))
				{
					return null;
				}
				else
				{
					return row[index];
				}
			}
			set
			{
				if (value == null)
				{
					row[index] = DBNull.Value;
				}
				else
				{
					row[index] = value;
				}
			}
		}

		/// <summary>
		/// Resolves a name by reflection on the runtime type, so subclass properties count:
		/// this["Status"] finds the Status property, while a name with no readable property is
		/// tried as a parameterless method named "Get" plus the name. Names matching neither read
		/// as null.
		/// </summary>
		public object this[string property] 
		{ 
			get 
			{
				PropertyInfo p = this.GetType().GetProperty(property);
				if (p != null && p.CanRead)
				{
					return p.GetValue(this, null);
				}
				else
				{
					MethodInfo m = this.GetType().GetMethod("Get" + property, new Type[] { });
					if (m != null)
					{
						return m.Invoke(this, null);
					}
					return null;
				}
			}
			set
			{
				PropertyInfo p = this.GetType().GetProperty(property);
				if (p != null && p.CanWrite)
				{
					p.SetValue(this, value, null);
				}
				else
				{
					// With no writable property, a one-argument "Set" method is sought whose
					// parameter type equals the value's runtime type, so the value must not be
					// null; if none is found the assignment is ignored.
					MethodInfo m = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
					if (m != null)
					{
						m.Invoke(this, new object[] { value });
					}
				}
			}
		}
		
		/// <summary>
		/// True once the row is marked deleted; such a row stays in its table until the DataSet
		/// accepts changes.
		/// </summary>
		virtual public bool IsDeleted ()
		{
			return this.row.RowState == DataRowState.Deleted;
		}		
		/// <summary>
		/// The key column is read without a null check, so it must hold a value; DBNull would fail
		/// the int cast.
		/// </summary>
		virtual public int WorkOrderID 
		{ 
			get 
			{
				// A deleted row's current version throws on access, hence the switch to
				// DataRowVersion.Original.
				if (row.RowState != DataRowState.Deleted)
				{
					return ((int)(row["WorkOrderID"]));
				}
				else
				{
					return ((int)(row["WorkOrderID",DataRowVersion.Original]));
				}
			}
			set 
			{
				row["WorkOrderID"] = value;
			}
		} 		
		/// <summary>
		/// Nullable column surfaced as SqlInt32: DBNull maps to SqlInt32.Null both ways, so setting
		/// SqlInt32.Null clears the column.
		/// </summary>
		virtual public System.Data.SqlTypes.SqlInt32 ProductionRunID 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("ProductionRunID"))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((int)row["ProductionRunID"]);
					}
				}
				else
				{
					// The null test names the Original version too, since IsNull by column name
					// alone reads the current version, which a deleted row no longer has.
					if (row.IsNull(row.Table.Columns["ProductionRunID"],DataRowVersion.Original))
					{
						return SqlInt32.Null;
					}
					else
					{
						return new SqlInt32((int)row["ProductionRunID",DataRowVersion.Original]);
					}
				}
			}
			set 
			{
				if (value.IsNull)
				{
					row["ProductionRunID"] = DBNull.Value;
				}
				else
				{
					row["ProductionRunID"] = value.Value;
				}
			}
		} 		
		/// <summary>
		/// String columns return null for DBNull; the setter stores the given value as is.
		/// </summary>
		virtual public string WorkOrderName 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("WorkOrderName"))
					{
						return null;
					}
					else
					{
					return ((string)(row["WorkOrderName"]));
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["WorkOrderName"],DataRowVersion.Original))
					{
						return null;
					}
					else
					{
					return ((string)(row["WorkOrderName",DataRowVersion.Original]));
					}
				}
			}
			set 
			{
				row["WorkOrderName"] = value;
			}
		} 		
		virtual public string Creator 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("Creator"))
					{
						return null;
					}
					else
					{
					return ((string)(row["Creator"]));
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["Creator"],DataRowVersion.Original))
					{
						return null;
					}
					else
					{
					return ((string)(row["Creator",DataRowVersion.Original]));
					}
				}
			}
			set 
			{
				row["Creator"] = value;
			}
		} 		
		/// <summary>
		/// SqlDateTime covers a narrower range than DateTime, so a stored value below
		/// SqlDateTime.MinValue makes this getter throw.
		/// </summary>
		virtual public System.Data.SqlTypes.SqlDateTime CreationDateTime 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("CreationDateTime"))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["CreationDateTime"]);
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["CreationDateTime"],DataRowVersion.Original))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["CreationDateTime",DataRowVersion.Original]);
					}
				}
			}
			// Setting SqlDateTime.Null writes DBNull; any other value is stored as its DateTime.
			set 
			{
				if (value.IsNull)
				{
					row["CreationDateTime"] = DBNull.Value;
				}
				else
				{
					row["CreationDateTime"] = value.Value;
				}
			}
		} 		
		virtual public System.Data.SqlTypes.SqlDateTime ProductionDateTime 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("ProductionDateTime"))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["ProductionDateTime"]);
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["ProductionDateTime"],DataRowVersion.Original))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["ProductionDateTime",DataRowVersion.Original]);
					}
				}
			}
			set 
			{
				if (value.IsNull)
				{
					row["ProductionDateTime"] = DBNull.Value;
				}
				else
				{
					row["ProductionDateTime"] = value.Value;
				}
			}
		} 		
		virtual public System.Data.SqlTypes.SqlDateTime DeliveryDateTime 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("DeliveryDateTime"))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["DeliveryDateTime"]);
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["DeliveryDateTime"],DataRowVersion.Original))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["DeliveryDateTime",DataRowVersion.Original]);
					}
				}
			}
			set 
			{
				if (value.IsNull)
				{
					row["DeliveryDateTime"] = DBNull.Value;
				}
				else
				{
					row["DeliveryDateTime"] = value.Value;
				}
			}
		} 		
		virtual public string LastMaintUser 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("LastMaintUser"))
					{
						return null;
					}
					else
					{
					return ((string)(row["LastMaintUser"]));
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["LastMaintUser"],DataRowVersion.Original))
					{
						return null;
					}
					else
					{
					return ((string)(row["LastMaintUser",DataRowVersion.Original]));
					}
				}
			}
			set 
			{
				row["LastMaintUser"] = value;
			}
		} 		
		virtual public System.Data.SqlTypes.SqlDateTime LastMaintDate 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("LastMaintDate"))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["LastMaintDate"]);
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["LastMaintDate"],DataRowVersion.Original))
					{
						return SqlDateTime.Null;
					}
					else
					{
						return new SqlDateTime((DateTime)row["LastMaintDate",DataRowVersion.Original]);
					}
				}
			}
			set 
			{
				if (value.IsNull)
				{
					row["LastMaintDate"] = DBNull.Value;
				}
				else
				{
					row["LastMaintDate"] = value.Value;
				}
			}
		} 		
		/// <summary>
		/// Stored as free text; no set of allowed values is enforced here.
		/// </summary>
		virtual public string Status 
		{ 
			get 
			{
				if (row.RowState != DataRowState.Deleted)
				{
					if (row.IsNull("Status"))
					{
						return null;
					}
					else
					{
					return ((string)(row["Status"]));
					}
				}
				else
				{
					if (row.IsNull(row.Table.Columns["Status"],DataRowVersion.Original))
					{
						return null;
					}
					else
					{
					return ((string)(row["Status",DataRowVersion.Original]));
					}
				}
			}
			set 
			{
				row["Status"] = value;
			}
		} 

		#region GetToRelationObjects

		/// <summary>
		/// Each read builds a new ProductionRun wrapper over the parent row, so two reads give
		/// different objects for the same row; null means no parent through
		/// ProductionRunIDWorkOrder.
		/// </summary>
		public virtual ProductionRun ProductionRun
		{				
			get
			{
				if(row.GetParentRow(base.DataSet.Relations["ProductionRunIDWorkOrder"]) != null)
				{
					return (new ProductionRun(DataContext, row.GetParentRow("ProductionRunIDWorkOrder")));
				}
				return null;
			}
			set 
			{	
				// Assigning null detaches the work order from its production run; otherwise the
				// given run's row becomes the parent.
				if(value==null)
				{
					row.SetParentRow(null,DataSet.Relations["ProductionRunIDWorkOrder"]);
				}
				else
				{
					row.SetParentRow(value.row,DataSet.Relations["ProductionRunIDWorkOrder"]);
				}
			}
		}
		#endregion

		
		#region GetFromRelationCollections

		/// <summary>
		/// Cache of child wrappers, null until first requested.
		/// </summary>
		private BatchedMaterialListDetailCollection _BatchedMaterialListDetails;
		/// <summary>
		/// Rebuilds the cache in place from the current child rows of the
		/// WorkOrderIDBatchedMaterialListDetail relation, so callers holding the collection see the
		/// new contents, and Parent ties it back to this work order.
		/// </summary>
		internal void refreshBatchedMaterialListDetails()
		{
			if(_BatchedMaterialListDetails == null)
			{
				_BatchedMaterialListDetails = new BatchedMaterialListDetailCollection();
			}
			else
			{
				_BatchedMaterialListDetails.Clear();
			}
			DataRow[] Rows = row.GetChildRows("WorkOrderIDBatchedMaterialListDetail");
			foreach(DataRow DR in Rows)
			{
				BatchedMaterialListDetail value = new BatchedMaterialListDetail(DataContext, DR);
				_BatchedMaterialListDetails.Add(value);
			}
			_BatchedMaterialListDetails.Parent = this;
		}
		/// <summary>
		/// Built lazily on first read; rows linked to this work order later by other means appear
		/// only after a refresh, while AddBatchedMaterialListDetail updates it directly.
		/// </summary>
		virtual public BatchedMaterialListDetailCollection BatchedMaterialListDetails 
		{	
			get 
			{
				if(_BatchedMaterialListDetails == null)
				{
					refreshBatchedMaterialListDetails();
				}
				return _BatchedMaterialListDetails;
			}
		}
		
		virtual public int AddBatchedMaterialListDetail (BatchedMaterialListDetail newBatchedMaterialListDetail)
		{
			// The cache is loaded before the row is re-parented; loading it afterwards would
			// already include the new row and the Add below would list it twice.
			if(_BatchedMaterialListDetails == null)
			{
				refreshBatchedMaterialListDetails();
			}
			if(newBatchedMaterialListDetail.row.GetParentRow(DataSet.Relations["WorkOrderIDBatchedMaterialListDetail"]) != row)
			{
				newBatchedMaterialListDetail.row.SetParentRow(row,DataSet.Relations["WorkOrderIDBatchedMaterialListDetail"]);
				int returnValue = _BatchedMaterialListDetails.Add(newBatchedMaterialListDetail);
				return returnValue;
			}
			else
			{
				return _BatchedMaterialListDetails.IndexOf(newBatchedMaterialListDetail);
			}
		
		}
		virtual public BatchedMaterialListDetail NewBatchedMaterialListDetail ()
		{
			if(_BatchedMaterialListDetails == null)
			{
				refreshBatchedMaterialListDetails();
			}
			// The new row enters the table unlinked and is then parented to this work order and
			// cached by AddBatchedMaterialListDetail.
			BatchedMaterialListDetail value = new BatchedMaterialListDetail(DataContext, DataSet.Tables["BatchedMaterialListDetail"].NewRow());
			DataSet.Tables["BatchedMaterialListDetail"].Rows.Add(value.row);
			this.AddBatchedMaterialListDetail(value);
			return value;
		}
		
		/// <summary>
		/// Carts use the same lazy cache pattern over the WorkOrderIDCart relation.
		/// </summary>
		private CartCollection _Carts;
		internal void refreshCarts()
		{
			if(_Carts == null)
			{
				_Carts = new CartCollection();
			}
			else
			{
				_Carts.Clear();
			}
			DataRow[] Rows = row.GetChildRows("WorkOrderIDCart");
			foreach(DataRow DR in Rows)
			{
				Cart value = new Cart(DataContext, DR);
				_Carts.Add(value);
			}
			_Carts.Parent = this;
		}
		virtual public CartCollection Carts 
		{	
			get 
			{
				if(_Carts == null)
				{
					refreshCarts();
				}
				return _Carts;
			}
		}
		
		virtual public int AddCart (Cart newCart)
		{
			if(_Carts == null)
			{
				refreshCarts();
			}
			if(newCart.row.GetParentRow(DataSet.Relations["WorkOrderIDCart"]) != row)
			{
				newCart.row.SetParentRow(row,DataSet.Relations["WorkOrderIDCart"]);
				int returnValue = _Carts.Add(newCart);
				return returnValue;
			}
			else
			{
				return _Carts.IndexOf(newCart);
			}
		
		}
		/// <summary>
		/// Creates a Cart row, adds it to the Cart table and parents it to this work order in one
		/// call.
		/// </summary>
		virtual public Cart NewCart ()
		{
			if(_Carts == null)
			{
				refreshCarts();
			}
			Cart value = new Cart(DataContext, DataSet.Tables["Cart"].NewRow());
			DataSet.Tables["Cart"].Rows.Add(value.row);
			this.AddCart(value);
			return value;
		}
		
		/// <summary>
		/// Drop stagings follow the same cache, add and create pattern through the
		/// WorkOrderIDDropStaging relation.
		/// </summary>
		private DropStagingCollection _DropStagings;
		internal void refreshDropStagings()
		{
			if(_DropStagings == null)
			{
				_DropStagings = new DropStagingCollection();
			}
			else
			{
				_DropStagings.Clear();
			}
			DataRow[] Rows = row.GetChildRows("WorkOrderIDDropStaging");
			foreach(DataRow DR in Rows)
			{
				DropStaging value = new DropStaging(DataContext, DR);
				_DropStagings.Add(value);
			}
			_DropStagings.Parent = this;
		}
		virtual public DropStagingCollection DropStagings 
		{	
			get 
			{
				if(_DropStagings == null)
				{
					refreshDropStagings();
				}
				return _DropStagings;
			}
		}
		
		virtual public int AddDropStaging (DropStaging newDropStaging)
		{
			if(_DropStagings == null)
			{
				refreshDropStagings();
			}
			// A drop staging already parented here is not appended again; its existing index is
			// returned instead.
			if(newDropStaging.row.GetParentRow(DataSet.Relations["WorkOrderIDDropStaging"]) != row)
			{
				newDropStaging.row.SetParentRow(row,DataSet.Relations["WorkOrderIDDropStaging"]);
				int returnValue = _DropStagings.Add(newDropStaging);
				return returnValue;
			}
			else
			{
				return _DropStagings.IndexOf(newDropStaging);
			}
		
		}
		virtual public DropStaging NewDropStaging ()
		{
			if(_DropStagings == null)
			{
				refreshDropStagings();
			}
			DropStaging value = new DropStaging(DataContext, DataSet.Tables["DropStaging"].NewRow());
			DataSet.Tables["DropStaging"].Rows.Add(value.row);
			this.AddDropStaging(value);
			return value;
		}
		#endregion
	}
}
