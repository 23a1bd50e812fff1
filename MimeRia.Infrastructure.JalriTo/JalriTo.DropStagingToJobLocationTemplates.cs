/*
 * Four abstract base classes each wrap one DataRow, held in the row field inherited from Business
 * and set by the constructor, and expose its columns as typed properties. Getters read the current
 * values. If the row is Deleted they read the Original version instead, so the data can still be
 * read until the deletion is accepted. Nullable columns map to SqlInt32.Null, SqlDecimal.Null or a
 * null string, and setters turn these back into DBNull. Parent links go through named
 * DataRelations in the inherited DataSet. JobLocationOrmTemplate also keeps a lazily built
 * collection of child wrappers and a factory that creates, stores and links a new child row in one
 * call.
 */
using System;
using System.Data.SqlTypes;
using System.Reflection;
using System.Data;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Base class for Business Object DropStaging
	/// </summary>
	public  abstract class DropStagingOrmTemplate : Business
	{
		/// <summary>
		/// The wrapper keeps no copy of any column value. Every property reads and writes the
		/// shared DataRow, so two wrappers over the same row see each other's changes at once.
		/// </summary>
		internal DropStagingOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext)
		{
			row = ROW;
		}

		/// <summary>
		/// Positional access to the raw column value, with DBNull mapped to null in both
		/// directions. Reading a DBNull cell returns null, and assigning null stores DBNull.Value.
		/// This indexer does not switch to the Original version, so reading a Deleted row through
		/// it goes straight to the current values.
		/// </summary>
		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
				{
					return null;
				}
				return row[index];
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
		/// Resolves a member by name through reflection on the runtime type, so subclass properties
		/// are found too. It tries a readable public property first, then a parameterless public
		/// method named Get plus the name, and returns null if neither exists. For example,
		/// "Quantity" resolves to the Quantity property and returns a SqlInt32.
		/// </summary>
		public object this[string property]
		{
			get
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanRead)
				{
					return pi.GetValue(this, null);
				}

				MethodInfo mi = this.GetType().GetMethod("Get" + property, new Type[0]);
				if(mi != null)
				{
					return mi.Invoke(this, null);
				}

				return null;
			}
			set
			{
				// The setter mirrors the getter. It uses a writable property if there is one,
				// otherwise a Set plus name method looked up by the runtime type of value. If
				// neither is found the assignment is silently ignored. Read-only keys such as
				// DropItemID have no setter, so they fall through to the method lookup.
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanWrite)
				{
					pi.SetValue(this, value, null);
				}
				else
				{
					MethodInfo mi = this.GetType().GetMethod("Set" + property, new Type[]{ value.GetType() });
					if(mi != null)
					{
						mi.Invoke(this, new object[]{ value });
					}
				}
			}
		}
		/// <summary>
		/// True only between Delete() and AcceptChanges. Once the deletion is accepted the row
		/// becomes Detached, and this returns false.
		/// </summary>
		public virtual bool IsDeleted()
		{
			return this.row.RowState == DataRowState.Deleted;
		}

		/// <summary>
		/// The key column is read-only here. A Deleted row throws when its current values are read,
		/// which is why every getter in these classes checks RowState and falls back to
		/// DataRowVersion.Original.
		/// </summary>
		public virtual int DropItemID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					return (int) this.row["DropItemID"];
				}
				else
				{
					return (int) this.row["DropItemID", DataRowVersion.Original];
				}
			}
		}
		/// <summary>
		/// The cast to int requires the column to hold Int32 values. DBNull becomes SqlInt32.Null
		/// instead of failing the cast.
		/// </summary>
		public virtual SqlInt32 WorkOrderID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("WorkOrderID"))
					{
						return SqlInt32.Null;
					}
					return new SqlInt32((int) this.row["WorkOrderID"]);
				}
				// The IsNull overload that takes a column and a version is needed here. The string
				// overload checks the current version, which cannot be read on a Deleted row.
				if (this.row.IsNull(this.row.Table.Columns["WorkOrderID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				return new SqlInt32((int) this.row["WorkOrderID", DataRowVersion.Original]);
			}
			set
			{
				// IsNull is checked before touching value.Value, because Value throws
				// SqlNullValueException on SqlInt32.Null.
				if (value.IsNull)
				{
					this.row["WorkOrderID"] = DBNull.Value;
				}
				else
				{
					this.row["WorkOrderID"] = value.Value;
				}
			}
		}
		public virtual SqlInt32 ProductID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("ProductID"))
					{
						return SqlInt32.Null;
					}
					return new SqlInt32((int) this.row["ProductID"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["ProductID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				return new SqlInt32((int) this.row["ProductID", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["ProductID"] = DBNull.Value;
				}
				else
				{
					this.row["ProductID"] = value.Value;
				}
			}
		}
		/// <summary>
		/// Strings need no Sql wrapper. DBNull comes back as null, and the setter stores whatever
		/// string it is given as is.
		/// </summary>
		public virtual string ProductDescription
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("ProductDescription"))
					{
						return null;
					}
					else
					{
						return (string) this.row["ProductDescription"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["ProductDescription"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["ProductDescription", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["ProductDescription"] = value;
			}
		}
		/// <summary>
		/// Same pattern as the integer columns, but the stored value must be a decimal, wrapped in
		/// SqlDecimal. Null maps to SqlDecimal.Null.
		/// </summary>
		public virtual SqlDecimal DecimalLength
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("DecimalLength"))
					{
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal) this.row["DecimalLength"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["DecimalLength"], DataRowVersion.Original))
				{
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal) this.row["DecimalLength", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["DecimalLength"] = DBNull.Value;
				}
				else
				{
					this.row["DecimalLength"] = value.Value;
				}
			}
		}
		public virtual SqlInt32 Quantity
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("Quantity"))
					{
						return SqlInt32.Null;
					}
					return new SqlInt32((int) this.row["Quantity"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["Quantity"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				return new SqlInt32((int) this.row["Quantity", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["Quantity"] = DBNull.Value;
				}
				else
				{
					this.row["Quantity"] = value.Value;
				}
			}
		}
		/// <summary>
		/// Follows the ProductIDDropStaging relation to the parent row and returns null when there
		/// is none. Each read builds a new TJProduct wrapper, so two reads never return the same
		/// object even though they share the same row.
		/// </summary>
		public virtual MimeRia.Infrastructure.JalriTo.TJProduct TJProduct
		{
			get
			{
				if (this.row.GetParentRow(base.DataSet.Relations["ProductIDDropStaging"]) != null)
				{
					return new MimeRia.Infrastructure.JalriTo.TJProduct(this.DataContext, this.row.GetParentRow("ProductIDDropStaging"));
				}
				return null;
			}
			// SetParentRow copies the parent's key into this row's foreign key column, so
			// assigning a product also changes ProductID. Assigning null removes the link.
			set
			{
				if (value == null)
				{
					this.row.SetParentRow(null, base.DataSet.Relations["ProductIDDropStaging"]);
				}
				else
				{
					this.row.SetParentRow(value.row, base.DataSet.Relations["ProductIDDropStaging"]);
				}
			}
		}
		/// <summary>
		/// Works like TJProduct, but through the WorkOrderIDDropStaging relation, so setting it
		/// also rewrites WorkOrderID.
		/// </summary>
		public virtual MimeRia.Infrastructure.JalriTo.WorkOrder WorkOrder
		{
			get
			{
				if (this.row.GetParentRow(base.DataSet.Relations["WorkOrderIDDropStaging"]) != null)
				{
					return new MimeRia.Infrastructure.JalriTo.WorkOrder(this.DataContext, this.row.GetParentRow("WorkOrderIDDropStaging"));
				}
				return null;
			}
			set
			{
				if (value == null)
				{
					this.row.SetParentRow(null, base.DataSet.Relations["WorkOrderIDDropStaging"]);
				}
				else
				{
					this.row.SetParentRow(value.row, base.DataSet.Relations["WorkOrderIDDropStaging"]);
				}
			}
		}
	}

	/// <summary>
	/// Base class for Business Object GainReportXref
	/// </summary>
	public  abstract class GainReportXrefOrmTemplate : Business
	{
		/// <summary>
		/// Same row-wrapping scheme as DropStaging. Every column except the ID key is text, and
		/// there are no parent or child relations.
		/// </summary>
		internal GainReportXrefOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext)
		{
			row = ROW;
		}

		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
				{
					return null;
				}
				return row[index];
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
		public object this[string property]
		{
			get
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanRead)
				{
					return pi.GetValue(this, null);
				}

				MethodInfo mi = this.GetType().GetMethod("Get" + property, new Type[0]);
				if(mi != null)
				{
					return mi.Invoke(this, null);
				}

				return null;
			}
			set
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanWrite)
				{
					pi.SetValue(this, value, null);
				}
				else
				{
					MethodInfo mi = this.GetType().GetMethod("Set" + property, new Type[]{ value.GetType() });
					if(mi != null)
					{
						mi.Invoke(this, new object[]{ value });
					}
				}
			}
		}
		public virtual bool IsDeleted()
		{
			return this.row.RowState == DataRowState.Deleted;
		}

		/// <summary>
		/// The read-only key, read from the Original version once the row is Deleted.
		/// </summary>
		public virtual int ID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					return (int) this.row["ID"];
				}
				else
				{
					return (int) this.row["ID", DataRowVersion.Original];
				}
			}
		}
		public virtual string SKU
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("SKU"))
					{
						return null;
					}
					else
					{
						return (string) this.row["SKU"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["SKU"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["SKU", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["SKU"] = value;
			}
		}
		public virtual string TJProductID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("TJProductID"))
					{
						return null;
					}
					else
					{
						return (string) this.row["TJProductID"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["TJProductID"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["TJProductID", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["TJProductID"] = value;
			}
		}
		public virtual string Description
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("Description"))
					{
						return null;
					}
					else
					{
						return (string) this.row["Description"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["Description"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["Description", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["Description"] = value;
			}
		}
		/// <summary>
		/// Length is stored as text here, unlike the SqlDecimal DecimalLength in the staging
		/// classes.
		/// </summary>
		public virtual string Length
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("Length"))
					{
						return null;
					}
					else
					{
						return (string) this.row["Length"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["Length"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["Length", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["Length"] = value;
			}
		}
	}

	/// <summary>
	/// Base class for Business Object InventoryStaging
	/// </summary>
	public  abstract class InventoryStagingOrmTemplate : Business
	{
		/// <summary>
		/// Same row-wrapping scheme, with one parent link to ProductionRun.
		/// </summary>
		internal InventoryStagingOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext)
		{
			row = ROW;
		}

		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
				{
					return null;
				}
				return row[index];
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
		public object this[string property]
		{
			get
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanRead)
				{
					return pi.GetValue(this, null);
				}

				MethodInfo mi = this.GetType().GetMethod("Get" + property, new Type[0]);
				if(mi != null)
				{
					return mi.Invoke(this, null);
				}

				return null;
			}
			set
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanWrite)
				{
					pi.SetValue(this, value, null);
				}
				else
				{
					MethodInfo mi = this.GetType().GetMethod("Set" + property, new Type[]{ value.GetType() });
					if(mi != null)
					{
						mi.Invoke(this, new object[]{ value });
					}
				}
			}
		}
		public virtual bool IsDeleted()
		{
			return this.row.RowState == DataRowState.Deleted;
		}

		public virtual int InventoryStagingID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					return (int) this.row["InventoryStagingID"];
				}
				else
				{
					return (int) this.row["InventoryStagingID", DataRowVersion.Original];
				}
			}
		}
		public virtual SqlDecimal DecimalLength
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("DecimalLength"))
					{
						return SqlDecimal.Null;
					}
					return new SqlDecimal((decimal) this.row["DecimalLength"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["DecimalLength"], DataRowVersion.Original))
				{
					return SqlDecimal.Null;
				}
				return new SqlDecimal((decimal) this.row["DecimalLength", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["DecimalLength"] = DBNull.Value;
				}
				else
				{
					this.row["DecimalLength"] = value.Value;
				}
			}
		}
		public virtual SqlInt32 Quantity
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("Quantity"))
					{
						return SqlInt32.Null;
					}
					return new SqlInt32((int) this.row["Quantity"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["Quantity"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				return new SqlInt32((int) this.row["Quantity", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["Quantity"] = DBNull.Value;
				}
				else
				{
					this.row["Quantity"] = value.Value;
				}
			}
		}
		/// <summary>
		/// SourceLocation and DestLocation are plain text columns. Nothing here relates them to
		/// JobLocation rows.
		/// </summary>
		public virtual string SourceLocation
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("SourceLocation"))
					{
						return null;
					}
					else
					{
						return (string) this.row["SourceLocation"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["SourceLocation"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["SourceLocation", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["SourceLocation"] = value;
			}
		}
		public virtual string DestLocation
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("DestLocation"))
					{
						return null;
					}
					else
					{
						return (string) this.row["DestLocation"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["DestLocation"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["DestLocation", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["DestLocation"] = value;
			}
		}
		/// <summary>
		/// A nullable integer that is the foreign key behind the ProductionRun property. Writing
		/// either one changes what the other reads.
		/// </summary>
		public virtual SqlInt32 ProductionRunID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("ProductionRunID"))
					{
						return SqlInt32.Null;
					}
					return new SqlInt32((int) this.row["ProductionRunID"]);
				}
				if (this.row.IsNull(this.row.Table.Columns["ProductionRunID"], DataRowVersion.Original))
				{
					return SqlInt32.Null;
				}
				return new SqlInt32((int) this.row["ProductionRunID", DataRowVersion.Original]);
			}
			set
			{
				if (value.IsNull)
				{
					this.row["ProductionRunID"] = DBNull.Value;
				}
				else
				{
					this.row["ProductionRunID"] = value.Value;
				}
			}
		}
		public virtual string WorkOrderName
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("WorkOrderName"))
					{
						return null;
					}
					else
					{
						return (string) this.row["WorkOrderName"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["WorkOrderName"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["WorkOrderName", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["WorkOrderName"] = value;
			}
		}
		public virtual string UOM
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("UOM"))
					{
						return null;
					}
					else
					{
						return (string) this.row["UOM"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["UOM"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["UOM", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["UOM"] = value;
			}
		}
		/// <summary>
		/// Resolves the parent through the ProductionRunIDInventoryStaging relation and wraps it in
		/// a new ProductionRun on each read. The setter rewrites ProductionRunID, or unlinks the
		/// row when given null.
		/// </summary>
		public virtual MimeRia.Infrastructure.JalriTo.ProductionRun ProductionRun
		{
			get
			{
				if (this.row.GetParentRow(base.DataSet.Relations["ProductionRunIDInventoryStaging"]) != null)
				{
					return new MimeRia.Infrastructure.JalriTo.ProductionRun(this.DataContext, this.row.GetParentRow("ProductionRunIDInventoryStaging"));
				}
				return null;
			}
			set
			{
				if (value == null)
				{
					this.row.SetParentRow(null, base.DataSet.Relations["ProductionRunIDInventoryStaging"]);
				}
				else
				{
					this.row.SetParentRow(value.row, base.DataSet.Relations["ProductionRunIDInventoryStaging"]);
				}
			}
		}
	}

	/// <summary>
	/// Base class for Business Object JobLocation
	/// </summary>
	public  abstract class JobLocationOrmTemplate : Business
	{
		/// <summary>
		/// Cache of child wrappers. Null means it has not been loaded yet, and it is filled only by
		/// refreshWorkflowJobGroupToJobLocationAssignments.
		/// </summary>
		WorkflowJobGroupToJobLocationAssignmentCollection _WorkflowJobGroupToJobLocationAssignments;
		internal JobLocationOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext)
		{
			row = ROW;
		}

		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
				{
					return null;
				}
				return row[index];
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
		public object this[string property]
		{
			get
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanRead)
				{
					return pi.GetValue(this, null);
				}

				MethodInfo mi = this.GetType().GetMethod("Get" + property, new Type[0]);
				if(mi != null)
				{
					return mi.Invoke(this, null);
				}

				return null;
			}
			set
			{
				PropertyInfo pi = this.GetType().GetProperty(property);
				if((pi != null) && pi.CanWrite)
				{
					pi.SetValue(this, value, null);
				}
				else
				{
					MethodInfo mi = this.GetType().GetMethod("Set" + property, new Type[]{ value.GetType() });
					if(mi != null)
					{
						mi.Invoke(this, new object[]{ value });
					}
				}
			}
		}
		public virtual bool IsDeleted()
		{
			return this.row.RowState == DataRowState.Deleted;
		}

		public virtual int JobLocationID
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					return (int) this.row["JobLocationID"];
				}
				else
				{
					return (int) this.row["JobLocationID", DataRowVersion.Original];
				}
			}
		}
		public virtual string JobLocationName
		{
			get
			{
				if (this.row.RowState != DataRowState.Deleted)
				{
					if (this.row.IsNull("JobLocationName"))
					{
						return null;
					}
					else
					{
						return (string) this.row["JobLocationName"];
					}
				}
				else
				{
					if (this.row.IsNull(this.row.Table.Columns["JobLocationName"], DataRowVersion.Original))
					{
						return null;
					}
					else
					{
						return (string) this.row["JobLocationName", DataRowVersion.Original];
					}
				}
			}
			set
			{
				this.row["JobLocationName"] = value;
			}
		}
		/// <summary>
		/// Rebuilds the cache from the child rows that the
		/// JobLocationIDWorkflowJobGroupToJobLocationAssignment relation currently links to this
		/// row. The same collection instance is reused, so anyone already holding it sees the new
		/// contents. Each child gets a new wrapper object, though, so wrappers held from before the
		/// refresh are no longer the entries in the collection.
		/// </summary>
		internal void refreshWorkflowJobGroupToJobLocationAssignments()
		{
			if (this._WorkflowJobGroupToJobLocationAssignments == null)
			{
				this._WorkflowJobGroupToJobLocationAssignments = new WorkflowJobGroupToJobLocationAssignmentCollection();
			}
			// Clearing first keeps repeated refreshes from adding the same child rows twice.
			this._WorkflowJobGroupToJobLocationAssignments.Clear();
			DataRow[] rows = this.row.GetChildRows("JobLocationIDWorkflowJobGroupToJobLocationAssignment");
			foreach(DataRow row in rows)
			{
				WorkflowJobGroupToJobLocationAssignment child = new WorkflowJobGroupToJobLocationAssignment(this.DataContext, row);
				this._WorkflowJobGroupToJobLocationAssignments.Add(child);
			}
			// The collection is given this object as its parent after it is filled.
			this._WorkflowJobGroupToJobLocationAssignments.Parent = this;
		}
		/// <summary>
		/// Loads the collection on first access only. Later reads return the cached list without
		/// checking child rows again, so rows linked elsewhere appear only after a refresh.
		/// </summary>
		public virtual WorkflowJobGroupToJobLocationAssignmentCollection WorkflowJobGroupToJobLocationAssignments
		{
			get
			{
				if (this._WorkflowJobGroupToJobLocationAssignments == null)
				{
					this.refreshWorkflowJobGroupToJobLocationAssignments();
				}
				return this._WorkflowJobGroupToJobLocationAssignments;
			}
		}

		/// <summary>
		/// The cache is loaded before the new child is linked. If the refresh ran afterwards, the
		/// linked row would already count as a child, and the Add below would store it a second
		/// time. A child already linked to this row is not added again; its position from IndexOf
		/// is returned. Otherwise it is linked and appended, and the new index is returned, for
		/// example 3 when three children were loaded.
		/// </summary>
		public virtual int AddWorkflowJobGroupToJobLocationAssignment(WorkflowJobGroupToJobLocationAssignment newWorkflowJobGroupToJobLocationAssignment)
		{
			if (this._WorkflowJobGroupToJobLocationAssignments == null)
			{
				this.refreshWorkflowJobGroupToJobLocationAssignments();
			}
			if (newWorkflowJobGroupToJobLocationAssignment.row.GetParentRow(base.DataSet.Relations["JobLocationIDWorkflowJobGroupToJobLocationAssignment"]) != this.row)
			{
				newWorkflowJobGroupToJobLocationAssignment.row.SetParentRow(this.row, base.DataSet.Relations["JobLocationIDWorkflowJobGroupToJobLocationAssignment"]);
				return this._WorkflowJobGroupToJobLocationAssignments.Add(newWorkflowJobGroupToJobLocationAssignment);
			}
			return this._WorkflowJobGroupToJobLocationAssignments.IndexOf(newWorkflowJobGroupToJobLocationAssignment);
		}
		
		/// <summary>
		/// Creates a child row with the table's default values and adds it to the
		/// WorkflowJobGroupToJobLocationAssignment table first. It is then linked to this location
		/// through AddWorkflowJobGroupToJobLocationAssignment, so it shows up once in the cached
		/// collection. The row is not committed. It stays Added until the DataSet's changes are
		/// accepted or saved.
		/// </summary>
		public virtual WorkflowJobGroupToJobLocationAssignment NewWorkflowJobGroupToJobLocationAssignment()
		{
			if (this._WorkflowJobGroupToJobLocationAssignments == null)
			{
				this.refreshWorkflowJobGroupToJobLocationAssignments();
			}
			WorkflowJobGroupToJobLocationAssignment result = new WorkflowJobGroupToJobLocationAssignment(this.DataContext, base.DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].NewRow());
			base.DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].Rows.Add(result.row);
			this.AddWorkflowJobGroupToJobLocationAssignment(result);
			return result;
		}
	}
}
