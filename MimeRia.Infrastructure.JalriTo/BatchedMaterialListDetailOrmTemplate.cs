/*
 * Wraps one DataRow of BatchedMaterialListDetail data in typed properties, so callers read and
 * write columns without handling DataRow directly. Each column getter reads the current value, but
 * switches to the Original row version once the row is marked Deleted, because the current values
 * of a deleted DataRow can no longer be read. Nullable integer columns appear as SqlInt32 and
 * nullable text columns as null, both standing for DBNull in the row. Two relation properties
 * follow named DataSet relations to the parent MaterialListDetail and WorkOrder rows. A name-based
 * indexer lets generic code reach any property by name through reflection.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Reflection;

namespace MimeRia.Infrastructure.JalriTo
{

using System.Data.SqlTypes;
using OrmLib;

// Generated class BatchedMaterialListDetailOrmTemplate to be extended by BusinessObject class.
	
public abstract class BatchedMaterialListDetailOrmTemplate : Business
{
	# region Constructors

	/// <summary>
	/// The base constructor takes only the data context, so the row is stored here afterwards;
	/// every accessor below dereferences it.
	/// </summary>
	internal BatchedMaterialListDetailOrmTemplate(DataManager dataContext, DataRow ROW)
		: base(dataContext)
	{
		row = ROW;
	}

	# endregion

	# region Columns

	/// <summary>Indexer column property to return the value of the Nth column from a BatchedMaterialListDetail.</summary>
	public object this[int index]
	{
		get
		{
			// A positional read turns DBNull into null, so callers test against null rather than
			// DBNull.Value. Unlike the named column properties, it does not switch to the Original
			// version for deleted rows.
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
			// This mirrors the getter, so null written here is stored as DBNull.Value.
			if (value == null)
			{
				row[index] = System.DBNull.Value;
			}
			else
			{
				row[index] = value;
			}
		}
	}

	/// <summary>Indexer column property to return the value of a named element in a BatchedMaterialListDetail.</summary>
	public object this[string property]
	{
		get
		{
			// A public readable property with exactly this name wins; for example,
			// this["WorkOrderID"] returns the WorkOrderID property's SqlInt32 boxed as object.
			PropertyInfo propInfo = this.GetType().GetProperty(property);
			if (propInfo != null && propInfo.CanRead)
			{
				return propInfo.GetValue(this, null);
			}
			// The fallback is a public parameterless method named Get plus the name. Null is
			// returned when neither exists, which callers cannot tell apart from a property whose
			// value is null.
			MethodInfo methodInfo = this.GetType().GetMethod("Get" + property, new Type[0]);
			if (methodInfo != null)
			{
				return methodInfo.Invoke(this, null);
			}
			return null;
		}
		set
		{
			PropertyInfo propInfo = this.GetType().GetProperty(property);
			// Writes go to a writable property first, so read-only ones such as
			// BatchedMaterialListDetailID fall through to the method lookup.
			if (propInfo != null && propInfo.CanWrite)
			{
				propInfo.SetValue(this, value, null);
			}
			else
			{
				// The Set method is looked up by the runtime type of value; when no such method
				// exists the assignment is silently dropped.
				MethodInfo methodInfo = this.GetType().GetMethod( "Set" + property, new Type[1] { value.GetType() } );
				if (methodInfo != null)
				{
					methodInfo.Invoke(this, new object[] { value });
				}
			}
		}
	}
	# endregion

	# region "GetBatchedMaterialListDetail"
	public virtual bool IsDeleted()
	{
		// Lets callers check the row state, while the column properties below handle the deleted
		// case themselves by reading Original values.
		return (row.RowState == DataRowState.Deleted);
	}
	# endregion

	# region BatchedMaterialListDetailID

	/// <summary>Returns the optimized PK copy (data.BatchedMaterialListDetailID).</summary>
	public virtual int BatchedMaterialListDetailID
	{
		get
		{
			// Reading current values of a Deleted DataRow throws, so the key comes from the
			// Original version instead; the int cast assumes the key column is never DBNull.
			if (row.RowState != DataRowState.Deleted)
			{
				return (int)row["BatchedMaterialListDetailID"];
			}
			else
			{
				return (int) row["BatchedMaterialListDetailID", DataRowVersion.Original];
			}
		}
	}
	# endregion

	# region MaterialListDetailID

	/// <summary>BatchedMaterialListDetail.MaterialListDetailID nullable property.</summary>
	public virtual SqlInt32 MaterialListDetailID
	{
		get
		{
			// This follows the same deleted-row pattern as the key, plus a null check on whichever
			// version is read: DBNull becomes SqlInt32.Null, and any other value is cast to int.
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("MaterialListDetailID"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["MaterialListDetailID"]);
				}
			}
			else
			{
				// IsNull with a column and a version checks the Original value, because the
				// name-only IsNull overload would read the current value of the deleted row.
				if (row.IsNull(row.Table.Columns["MaterialListDetailID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["MaterialListDetailID", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			// SqlInt32.Null maps back to DBNull.Value; otherwise the unwrapped int is stored.
			if (value.IsNull)
			{
				row["MaterialListDetailID"] = System.DBNull.Value;
			}
			else
			{
				row["MaterialListDetailID"] = value.Value;
			}
		}
	}
	# endregion

	# region WorkOrderID

	/// <summary>BatchedMaterialListDetail.WorkOrderID nullable property.</summary>
	public virtual SqlInt32 WorkOrderID
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("WorkOrderID"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["WorkOrderID"]);
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["WorkOrderID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["WorkOrderID", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			if (value.IsNull)
			{
				row["WorkOrderID"] = System.DBNull.Value;
			}
			else
			{
				row["WorkOrderID"] = value.Value;
			}
		}
	}
	# endregion

	# region OutfeedCartID

	/// <summary>BatchedMaterialListDetail.OutfeedCartID nullable property.</summary>
	public virtual string OutfeedCartID
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				// Text columns use a plain null instead of a Sql type to stand for DBNull.
				if (row.IsNull("OutfeedCartID"))
				{
					return null;
				}
				else
				{
					return (string) row["OutfeedCartID"];
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["OutfeedCartID"], DataRowVersion.Original))
				{
					return null;
				}
				else
				{
					return (string) row["OutfeedCartID", DataRowVersion.Original];
				}
			}
		}
		// Unlike the SqlInt32 setters, value is assigned as given, with no explicit conversion of
		// null to DBNull.Value.
		set { row["OutfeedCartID"] = value; }
	}
	# endregion

	# region PhysicalCartID

	/// <summary>BatchedMaterialListDetail.PhysicalCartID nullable property.</summary>
	public virtual string PhysicalCartID
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("PhysicalCartID"))
				{
					return null;
				}
				else
				{
					return (string) row["PhysicalCartID"];
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["PhysicalCartID"], DataRowVersion.Original))
				{
					return null;
				}
				else
				{
					return (string) row["PhysicalCartID", DataRowVersion.Original];
				}
			}
		}
		// This uses the same read and write pattern as OutfeedCartID.
		set { row["PhysicalCartID"] = value; }
	}
	# endregion

	# region BundleOrder

	/// <summary>BatchedMaterialListDetail.BundleOrder nullable property.</summary>
	public virtual string BundleOrder
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("BundleOrder"))
				{
					return null;
				}
				else
				{
					return (string) row["BundleOrder"];
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["BundleOrder"], DataRowVersion.Original))
				{
					return null;
				}
				else
				{
					return (string) row["BundleOrder", DataRowVersion.Original];
				}
			}
		}
		set { row["BundleOrder"] = value; }
	}
	# endregion

	# region BoardSequence

	/// <summary>BatchedMaterialListDetail.BoardSequence nullable property.</summary>
	public virtual SqlInt32 BoardSequence
	{
		// BoardSequence, PieceWithinBoardSequence, PieceSequence and ProductItemID all repeat the
		// MaterialListDetailID pattern against their own column names.
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("BoardSequence"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["BoardSequence"]);
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["BoardSequence"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["BoardSequence", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			if (value.IsNull)
			{
				row["BoardSequence"] = System.DBNull.Value;
			}
			else
			{
				row["BoardSequence"] = value.Value;
			}
		}
	}
	# endregion

	# region PieceWithinBoardSequence

	/// <summary>BatchedMaterialListDetail.PieceWithinBoardSequence nullable property.</summary>
	public virtual SqlInt32 PieceWithinBoardSequence
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("PieceWithinBoardSequence"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["PieceWithinBoardSequence"]);
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["PieceWithinBoardSequence"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["PieceWithinBoardSequence", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			if (value.IsNull)
			{
				row["PieceWithinBoardSequence"] = System.DBNull.Value;
			}
			else
			{
				row["PieceWithinBoardSequence"] = value.Value;
			}
		}
	}
	# endregion

	# region PieceSequence

	/// <summary>BatchedMaterialListDetail.PieceSequence nullable property.</summary>
	public virtual SqlInt32 PieceSequence
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("PieceSequence"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["PieceSequence"]);
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["PieceSequence"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["PieceSequence", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			if (value.IsNull)
			{
				row["PieceSequence"] = System.DBNull.Value;
			}
			else
			{
				row["PieceSequence"] = value.Value;
			}
		}
	}
	# endregion

	# region ProductItemID

	/// <summary>BatchedMaterialListDetail.ProductItemID nullable property.</summary>
	public virtual SqlInt32 ProductItemID
	{
		get
		{
			if (row.RowState != DataRowState.Deleted)
			{
				if (row.IsNull("ProductItemID"))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["ProductItemID"]);
				}
			}
			else
			{
				if (row.IsNull(row.Table.Columns["ProductItemID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				else
				{
					return new SqlInt32((int) row["ProductItemID", DataRowVersion.Original]);
				}
			}
		}
		set
		{
			if (value.IsNull)
			{
				row["ProductItemID"] = System.DBNull.Value;
			}
			else
			{
				row["ProductItemID"] = value.Value;
			}
		}
	}
	# endregion

		# region MaterialListDetail
		/// <summary>BatchedMaterialListDetail.MaterialListDetail - Returns the related MaterialListDetail object.</summary>
		public virtual MaterialListDetail MaterialListDetail
		{
			get
			{
				// The relation is found by name in the DataSet. GetParentRow yields null when
				// there is no parent, for example when MaterialListDetailID is DBNull.
				if (row.GetParentRow( this.DataSet.Relations["MaterialListDetailIDBatchedMaterialListDetail"] ) != null)
				{
					// Each read builds a new MaterialListDetail wrapper around the parent row, so
					// two reads return different objects over the same row.
					return new MaterialListDetail(this.DataContext, row.GetParentRow("MaterialListDetailIDBatchedMaterialListDetail"));
				}
				return null;
			}
			set
			{
				if (value == null)
				{
					// Clearing the parent goes through the relation, which sets this row's child
					// key column to null.
					row.SetParentRow(null, this.DataSet.Relations["MaterialListDetailIDBatchedMaterialListDetail"]);
				}
				else
				{
					// Assigning a parent copies its key into this row's MaterialListDetailID
					// through the relation, so that property changes as well.
					row.SetParentRow(value.row, this.DataSet.Relations["MaterialListDetailIDBatchedMaterialListDetail"]);
				}
			}
		}
		#endregion

		# region WorkOrder
		/// <summary>BatchedMaterialListDetail.WorkOrder - Returns the related WorkOrder object.</summary>
		public virtual WorkOrder WorkOrder
		{
			get
			{
				// This navigates the same way as MaterialListDetail, over the WorkOrderID
				// relation, and builds a fresh WorkOrder wrapper on every read.
				if (row.GetParentRow( this.DataSet.Relations["WorkOrderIDBatchedMaterialListDetail"] ) != null)
				{
					return new WorkOrder(this.DataContext, row.GetParentRow("WorkOrderIDBatchedMaterialListDetail"));
				}
				return null;
			}
			set
			{
				if (value == null)
				{
					row.SetParentRow(null, this.DataSet.Relations["WorkOrderIDBatchedMaterialListDetail"]);
				}
				else
				{
					// Setting a WorkOrder rewrites this row's WorkOrderID through the relation,
					// keeping the WorkOrderID property and this navigation consistent.
					row.SetParentRow(value.row, this.DataSet.Relations["WorkOrderIDBatchedMaterialListDetail"]);
				}
			}
		}
		#endregion
}
}
