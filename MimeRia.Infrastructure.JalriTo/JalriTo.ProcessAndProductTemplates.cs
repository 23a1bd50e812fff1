/*
 * Wraps rows of an ADO.NET DataSet in typed objects, one abstract class per row kind. Each
 * instance keeps the DataRow given to its constructor in the inherited row field, and its
 * properties read and write that row's columns, turning DBNull into SqlTypes nulls or C# null and
 * back. Rows in the Deleted state are read from their Original version. Parent properties follow a
 * named DataRelation and wrap the parent row in a new object on every read. Child collections are
 * built lazily from GetChildRows and cached per instance, and only this instance's Add and New
 * methods keep them in step.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using System;
	using System.Data;
	using System.Data.Common;
	using OrmLib;
	using System.Data.SqlTypes;
	

	/// <summary>
	/// Wraps one row that has three parent links and three child collections; each collection is
	/// cached separately and follows its own relation.
	/// </summary>
	public abstract class ProcessToWorkflowAssignmentOrmTemplate : Business {
		/// <summary>
		/// Cache of child wrappers for the ConcreteJobToProcessAssignment relation; it stays null
		/// until the first read, Add or New call fills it through
		/// refreshConcreteJobToProcessAssignments.
		/// </summary>
		private ConcreteJobToProcessAssignmentCollection _ConcreteJobToProcessAssignments;
		/// <summary>
		/// Two caches over the same child table, one per relation, so a child row linked to this
		/// row through both relations appears in both.
		/// </summary>
		private ProcessToProcessAssignmentCollection _ProcessToProcessAssignment_by_PredecessorProcessIDs;
		private ProcessToProcessAssignmentCollection _ProcessToProcessAssignment_by_SuccessorProcessIDs;

		/// <summary>
		/// The row is shared, not copied: changes made through this wrapper and changes made
		/// directly on the DataSet row are the same changes.
		/// </summary>
		internal ProcessToWorkflowAssignmentOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) {
			this.row = ROW;
		}

		/// <summary>
		/// Positional access that hides DBNull: a null column reads as null, and writing null
		/// stores DBNull.Value. It does not switch to the Original version, so it needs a row that
		/// is not in the Deleted state.
		/// </summary>
		public object this[int index] {
			get {
				if (this.row.IsNull(index))
					return null;
				return this.row[index];
			}
			set {
				if (value == null)
					this.row[index] = System.DBNull.Value;
				else
					this.row[index] = value;
			}
	    }

		/// <summary>
		/// Name-based access by reflection. A readable public property of that name wins; otherwise
		/// a public parameterless Get&lt;name&gt; method is invoked; otherwise the result is null.
		/// For example, this["WorkflowID"] returns the boxed SqlInt32 from the WorkflowID property,
		/// not a raw int.
		/// </summary>
		public object this[string property] {
			get {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanRead)
						return PI.GetValue(this, null);

				// new Type[0] limits the lookup to an overload that takes no parameters.
				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Get" + property, new Type[0]);
				if (MI != null)
					return MI.Invoke(this, null);

				return null;
			}
			// A writable property is set and the search stops. A read-only one, such as
			// ProcessToWorkflowAssignmentID, falls through to a Set<name> method, and if there is
			// none the assignment is silently dropped.
			set {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanWrite) {
						PI.SetValue(this, value, null);
						return;
					}
				// The overload is chosen by the value's runtime type; the default binder ignores
				// user-defined conversions, so a boxed int will not select a method declared with
				// SqlInt32.
				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
				if (MI != null)
					MI.Invoke(this, new object[] { value });
			}
		}

		/// <summary>
		/// Deleting an Added row detaches it rather than marking it Deleted, so this returns false
		/// for such a row. The properties below use the same state test to pick the Original
		/// version.
		/// </summary>
		public virtual bool IsDeleted() {
			return this.row.RowState == DataRowState.Deleted;
		}

		/// <summary>
		/// Read-only key. The cast assumes the column holds a value, so DBNull here throws
		/// InvalidCastException instead of giving null.
		/// </summary>
		public virtual int ProcessToWorkflowAssignmentID {
			get {
				// The Current version of a deleted row cannot be read, so the Original version
				// lets the key be read after Delete until AcceptChanges removes the row.
				if (this.row.RowState != DataRowState.Deleted)
					return (int) this.row["ProcessToWorkflowAssignmentID"];
				else
					return (int) this.row["ProcessToWorkflowAssignmentID", DataRowVersion.Original];
			}
		}

		/// <summary>
		/// A column holding 7 reads as SqlInt32 7, and DBNull reads as SqlInt32.Null. After Delete,
		/// the value reported is the one the row had when it was last accepted.
		/// </summary>
		public virtual SqlInt32 WorkflowID {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("WorkflowID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["WorkflowID"]);
				}
				else {
					// The overload that takes a DataRowVersion is used so that the null test, like
					// the read below, looks at the Original values.
					if (this.row.IsNull(this.row.Table.Columns["WorkflowID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["WorkflowID", DataRowVersion.Original]);
				}
			}
			set {
				// The IsNull test must come first, because casting a null SqlInt32 to int throws
				// SqlNullValueException.
				if (value.IsNull)
					this.row["WorkflowID"] = System.DBNull.Value;
				else
					this.row["WorkflowID"] = (int) value;
			}
		}

		/// <summary>
		/// Same null mapping as WorkflowID; this column is also the link column read back by the
		/// ProcessStatus parent property.
		/// </summary>
		public virtual SqlInt32 StartingProcessStatusID {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("StartingProcessStatusID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["StartingProcessStatusID"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["StartingProcessStatusID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["StartingProcessStatusID", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["StartingProcessStatusID"] = System.DBNull.Value;
				else
					this.row["StartingProcessStatusID"] = (int) value;
			}
		}

		/// <summary>
		/// Same null mapping as WorkflowID, for the ProcessGroupToProcessAssignment link.
		/// </summary>
		public virtual SqlInt32 ProcessGroupToProcessAssignmentID {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("ProcessGroupToProcessAssignmentID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["ProcessGroupToProcessAssignmentID"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["ProcessGroupToProcessAssignmentID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["ProcessGroupToProcessAssignmentID", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["ProcessGroupToProcessAssignmentID"] = System.DBNull.Value;
				else
					this.row["ProcessGroupToProcessAssignmentID"] = (int) value;
			}
		}

		/// <summary>
		/// The unboxing cast requires the column to store decimal; a column of any other storage
		/// type throws InvalidCastException here.
		/// </summary>
		public virtual SqlDecimal ProcessDuration {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("ProcessDuration"))
						return SqlDecimal.Null;
					else
						return new SqlDecimal((decimal)this.row["ProcessDuration"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["ProcessDuration"], DataRowVersion.Original))
						return SqlDecimal.Null;
					else
						return new SqlDecimal((decimal)this.row["ProcessDuration", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["ProcessDuration"] = System.DBNull.Value;
				else
					this.row["ProcessDuration"] = (decimal) value;
			}
		}

		/// <summary>
		/// Three-state flag: callers should test IsTrue or IsNull, because casting SqlBoolean.Null
		/// to bool throws.
		/// </summary>
		public virtual SqlBoolean IsActive {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("IsActive"))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["IsActive"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["IsActive"], DataRowVersion.Original))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["IsActive", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["IsActive"] = System.DBNull.Value;
				else
					this.row["IsActive"] = (bool) value;
			}
		}

		#region Parent Relationships

		/// <summary>
		/// Resolves the parent through the named relation and builds a new wrapper on each read, so
		/// two reads give two objects over one row. The result is null when the link columns match
		/// no parent row.
		/// </summary>
		public virtual ProcessGroupToProcessAssignment ProcessGroupToProcessAssignment {
			get {
				// The parent row is looked up twice, once with the relation object and once with
				// the same relation's name.
				if (this.row.GetParentRow(this.DataSet.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"]) != null)
					return new ProcessGroupToProcessAssignment(this.DataContext, this.row.GetParentRow("ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"));
				else
					return null;
			}
			// SetParentRow copies the parent's key into this row's child columns of the relation;
			// passing null writes DBNull into them instead.
			set {
				if (value == null)
					this.row.SetParentRow(null, this.DataSet.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"]);
				else
					this.row.SetParentRow(value.row, this.DataSet.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"]);
			}
		}

		/// <summary>
		/// Same get and set pattern, over the relation named after StartingProcessStatusID,
		/// although the property itself is named ProcessStatus.
		/// </summary>
		public virtual ProcessStatus ProcessStatus {
			get {
				if (this.row.GetParentRow(this.DataSet.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"]) != null)
					return new ProcessStatus(this.DataContext, this.row.GetParentRow("StartingProcessStatusIDProcessToWorkflowAssignment"));
				else
					return null;
			}
			set {
				if (value == null)
					this.row.SetParentRow(null, this.DataSet.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"]);
				else
					this.row.SetParentRow(value.row, this.DataSet.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"]);
			}
		}

		/// <summary>
		/// The value's row must belong to the relation's parent table; SetParentRow throws for a
		/// row from any other table.
		/// </summary>
		public virtual Workflow Workflow {
			get {
				if (this.row.GetParentRow(this.DataSet.Relations["WorkflowIDProcessToWorkflowAssignment"]) != null)
					return new Workflow(this.DataContext, this.row.GetParentRow("WorkflowIDProcessToWorkflowAssignment"));
				else
					return null;
			}
			set {
				if (value == null)
					this.row.SetParentRow(null, this.DataSet.Relations["WorkflowIDProcessToWorkflowAssignment"]);
				else
					this.row.SetParentRow(value.row, this.DataSet.Relations["WorkflowIDProcessToWorkflowAssignment"]);
			}
		}

		#endregion Parent Relationships

		#region Child Relationships

		/// <summary>
		/// Rebuilds the cache from the DataSet. The existing collection object is reused, so
		/// references callers already hold stay valid. It is cleared, refilled with fresh wrappers
		/// of the current child rows, and given this instance as its Parent. Rows linked by other
		/// code after the last refresh appear only after calling this again.
		/// </summary>
		internal void refreshConcreteJobToProcessAssignments() {
			if (_ConcreteJobToProcessAssignments == null)
				_ConcreteJobToProcessAssignments = new ConcreteJobToProcessAssignmentCollection();
			_ConcreteJobToProcessAssignments.Clear();
			// With no child rows, the collection ends up empty, not null.
			DataRow[] rows = this.row.GetChildRows("ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment");
			foreach (DataRow row in rows) {
				ConcreteJobToProcessAssignment x = new ConcreteJobToProcessAssignment(this.DataContext, row);
				_ConcreteJobToProcessAssignments.Add(x);
			}
			_ConcreteJobToProcessAssignments.Parent = this;
		}

		/// <summary>
		/// Loads only on the first read. Later reads return the same cache, which includes items
		/// added through this instance's Add and New methods but not links made elsewhere.
		/// </summary>
		public virtual ConcreteJobToProcessAssignmentCollection ConcreteJobToProcessAssignments {
			get {
				if (_ConcreteJobToProcessAssignments == null)
					refreshConcreteJobToProcessAssignments();
				return _ConcreteJobToProcessAssignments;
			}
		}

		/// <summary>
		/// Links the item to this row, appends it to the cache and returns its position. An item
		/// already linked here is not appended again; the result is then whatever IndexOf reports
		/// for that wrapper.
		/// </summary>
		public virtual int AddConcreteJobToProcessAssignment(ConcreteJobToProcessAssignment newConcreteJobToProcessAssignment) {
			// The cache must be loaded before the link is made. Loading it afterwards would find
			// the new row through GetChildRows, and the Add below would then append it a second
			// time.
			if (_ConcreteJobToProcessAssignments == null)
				refreshConcreteJobToProcessAssignments();
			// Compares DataRow references, so it matches only the same row object, not a row with
			// equal values.
			if (newConcreteJobToProcessAssignment.row.GetParentRow(this.DataSet.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"]) == this.row) {
				int index;
				index = _ConcreteJobToProcessAssignments.IndexOf(newConcreteJobToProcessAssignment);
				return index;
			}
			
			// Writes this row's key into the child's link columns before the wrapper is cached.
			newConcreteJobToProcessAssignment.row.SetParentRow(this.row, this.DataSet.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
			int rowIndex;
			rowIndex = _ConcreteJobToProcessAssignments.Add(newConcreteJobToProcessAssignment);
			return rowIndex;
		}

		/// <summary>
		/// Creates a row, adds it to its table, then links and caches it through
		/// AddConcreteJobToProcessAssignment. The returned wrapper is the same object that is
		/// stored in the cache.
		/// </summary>
		public virtual ConcreteJobToProcessAssignment NewConcreteJobToProcessAssignment() {
			if (_ConcreteJobToProcessAssignments == null)
				refreshConcreteJobToProcessAssignments();
			ConcreteJobToProcessAssignment newConcreteJobToProcessAssignment = new ConcreteJobToProcessAssignment(this.DataContext, this.DataSet.Tables["ConcreteJobToProcessAssignment"].NewRow());
			// The row enters the table before it is linked, so any constraint checked on add sees
			// the link column as NewRow left it.
			this.DataSet.Tables["ConcreteJobToProcessAssignment"].Rows.Add(newConcreteJobToProcessAssignment.row);
			this.AddConcreteJobToProcessAssignment(newConcreteJobToProcessAssignment);
			return newConcreteJobToProcessAssignment;
		}

		/// <summary>
		/// Same rebuild as refreshConcreteJobToProcessAssignments, over the predecessor relation
		/// into the ProcessToProcessAssignment table.
		/// </summary>
		internal void refreshProcessToProcessAssignment_by_PredecessorProcessIDs() {
			if (_ProcessToProcessAssignment_by_PredecessorProcessIDs == null)
				_ProcessToProcessAssignment_by_PredecessorProcessIDs = new ProcessToProcessAssignmentCollection();
			_ProcessToProcessAssignment_by_PredecessorProcessIDs.Clear();
			DataRow[] rows = this.row.GetChildRows("PredecessorProcessIDProcessToProcessAssignment");
			foreach (DataRow row in rows) {
				ProcessToProcessAssignment x = new ProcessToProcessAssignment(this.DataContext, row);
				_ProcessToProcessAssignment_by_PredecessorProcessIDs.Add(x);
			}
			_ProcessToProcessAssignment_by_PredecessorProcessIDs.Parent = this;
		}

		public virtual ProcessToProcessAssignmentCollection ProcessToProcessAssignment_by_PredecessorProcessIDs {
			get {
				if (_ProcessToProcessAssignment_by_PredecessorProcessIDs == null)
					refreshProcessToProcessAssignment_by_PredecessorProcessIDs();
				return _ProcessToProcessAssignment_by_PredecessorProcessIDs;
			}
		}

		/// <summary>
		/// Sets only the predecessor link; an item that also belongs in the successor collection
		/// must be added there separately.
		/// </summary>
		public virtual int AddProcessToProcessAssignment_by_PredecessorProcessID(ProcessToProcessAssignment newProcessToProcessAssignment_by_PredecessorProcessID) {
			if (_ProcessToProcessAssignment_by_PredecessorProcessIDs == null)
				refreshProcessToProcessAssignment_by_PredecessorProcessIDs();
			if (newProcessToProcessAssignment_by_PredecessorProcessID.row.GetParentRow(this.DataSet.Relations["PredecessorProcessIDProcessToProcessAssignment"]) == this.row) {
				int index;
				index = _ProcessToProcessAssignment_by_PredecessorProcessIDs.IndexOf(newProcessToProcessAssignment_by_PredecessorProcessID);
				return index;
			}
			
			newProcessToProcessAssignment_by_PredecessorProcessID.row.SetParentRow(this.row, this.DataSet.Relations["PredecessorProcessIDProcessToProcessAssignment"]);
			int rowIndex;
			rowIndex = _ProcessToProcessAssignment_by_PredecessorProcessIDs.Add(newProcessToProcessAssignment_by_PredecessorProcessID);
			return rowIndex;
		}

		/// <summary>
		/// The new row is linked through the predecessor relation only, and the successor cache is
		/// left as it was.
		/// </summary>
		public virtual ProcessToProcessAssignment NewProcessToProcessAssignment_by_PredecessorProcessID() {
			if (_ProcessToProcessAssignment_by_PredecessorProcessIDs == null)
				refreshProcessToProcessAssignment_by_PredecessorProcessIDs();
			ProcessToProcessAssignment newProcessToProcessAssignment_by_PredecessorProcessID = new ProcessToProcessAssignment(this.DataContext, this.DataSet.Tables["ProcessToProcessAssignment"].NewRow());
			this.DataSet.Tables["ProcessToProcessAssignment"].Rows.Add(newProcessToProcessAssignment_by_PredecessorProcessID.row);
			this.AddProcessToProcessAssignment_by_PredecessorProcessID(newProcessToProcessAssignment_by_PredecessorProcessID);
			return newProcessToProcessAssignment_by_PredecessorProcessID;
		}

		/// <summary>
		/// Same rebuild over the successor relation. It fills a cache separate from the predecessor
		/// one, though both come from the same table.
		/// </summary>
		internal void refreshProcessToProcessAssignment_by_SuccessorProcessIDs() {
			if (_ProcessToProcessAssignment_by_SuccessorProcessIDs == null)
				_ProcessToProcessAssignment_by_SuccessorProcessIDs = new ProcessToProcessAssignmentCollection();
			_ProcessToProcessAssignment_by_SuccessorProcessIDs.Clear();
			DataRow[] rows = this.row.GetChildRows("SuccessorProcessIDProcessToProcessAssignment");
			foreach (DataRow row in rows) {
				ProcessToProcessAssignment x = new ProcessToProcessAssignment(this.DataContext, row);
				_ProcessToProcessAssignment_by_SuccessorProcessIDs.Add(x);
			}
			_ProcessToProcessAssignment_by_SuccessorProcessIDs.Parent = this;
		}

		public virtual ProcessToProcessAssignmentCollection ProcessToProcessAssignment_by_SuccessorProcessIDs {
			get {
				if (_ProcessToProcessAssignment_by_SuccessorProcessIDs == null)
					refreshProcessToProcessAssignment_by_SuccessorProcessIDs();
				return _ProcessToProcessAssignment_by_SuccessorProcessIDs;
			}
		}

		/// <summary>
		/// Mirror of AddProcessToProcessAssignment_by_PredecessorProcessID for the successor
		/// relation; it leaves the predecessor link and cache untouched.
		/// </summary>
		public virtual int AddProcessToProcessAssignment_by_SuccessorProcessID(ProcessToProcessAssignment newProcessToProcessAssignment_by_SuccessorProcessID) {
			if (_ProcessToProcessAssignment_by_SuccessorProcessIDs == null)
				refreshProcessToProcessAssignment_by_SuccessorProcessIDs();
			if (newProcessToProcessAssignment_by_SuccessorProcessID.row.GetParentRow(this.DataSet.Relations["SuccessorProcessIDProcessToProcessAssignment"]) == this.row) {
				int index;
				index = _ProcessToProcessAssignment_by_SuccessorProcessIDs.IndexOf(newProcessToProcessAssignment_by_SuccessorProcessID);
				return index;
			}
			
			newProcessToProcessAssignment_by_SuccessorProcessID.row.SetParentRow(this.row, this.DataSet.Relations["SuccessorProcessIDProcessToProcessAssignment"]);
			int rowIndex;
			rowIndex = _ProcessToProcessAssignment_by_SuccessorProcessIDs.Add(newProcessToProcessAssignment_by_SuccessorProcessID);
			return rowIndex;
		}

		/// <summary>
		/// Creates the row in the shared ProcessToProcessAssignment table and links it through the
		/// successor relation only.
		/// </summary>
		public virtual ProcessToProcessAssignment NewProcessToProcessAssignment_by_SuccessorProcessID() {
			if (_ProcessToProcessAssignment_by_SuccessorProcessIDs == null)
				refreshProcessToProcessAssignment_by_SuccessorProcessIDs();
			ProcessToProcessAssignment newProcessToProcessAssignment_by_SuccessorProcessID = new ProcessToProcessAssignment(this.DataContext, this.DataSet.Tables["ProcessToProcessAssignment"].NewRow());
			this.DataSet.Tables["ProcessToProcessAssignment"].Rows.Add(newProcessToProcessAssignment_by_SuccessorProcessID.row);
			this.AddProcessToProcessAssignment_by_SuccessorProcessID(newProcessToProcessAssignment_by_SuccessorProcessID);
			return newProcessToProcessAssignment_by_SuccessorProcessID;
		}

		#endregion Child Relationships

	}

	/// <summary>
	/// Wraps a row that has a nullable read-only ID, a required ProductID and one parent link, with
	/// no child collections.
	/// </summary>
	public abstract class ProductConsiderListOrmTemplate : Business {
		internal ProductConsiderListOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) {
			this.row = ROW;
		}

		/// <summary>
		/// Same DBNull-hiding positional access as the other wrappers; it too works only on rows
		/// that are not deleted.
		/// </summary>
		public object this[int index] {
			get {
				if (this.row.IsNull(index))
					return null;
				return this.row[index];
			}
			set {
				if (value == null)
					this.row[index] = System.DBNull.Value;
				else
					this.row[index] = value;
			}
	    }

		/// <summary>
		/// Same reflection lookup order: property first, then Get&lt;name&gt; or Set&lt;name&gt;,
		/// else null or no effect.
		/// </summary>
		public object this[string property] {
			get {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanRead)
						return PI.GetValue(this, null);

				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Get" + property, new Type[0]);
				if (MI != null)
					return MI.Invoke(this, null);

				return null;
			}
			set {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanWrite) {
						PI.SetValue(this, value, null);
						return;
					}
				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
				if (MI != null)
					MI.Invoke(this, new object[] { value });
			}
		}

		public virtual bool IsDeleted() {
			return this.row.RowState == DataRowState.Deleted;
		}

		/// <summary>
		/// Read-only here; unlike ProductID, it maps DBNull to SqlInt32.Null instead of throwing.
		/// </summary>
		public virtual SqlInt32 ID {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("ID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["ID"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["ID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)this.row["ID", DataRowVersion.Original]);
				}
			}
		}

		/// <summary>
		/// Plain int: reading DBNull throws on the cast, so the column must hold a value before it
		/// is read.
		/// </summary>
		public virtual int ProductID {
			get {
				if (this.row.RowState != DataRowState.Deleted)
					return (int) this.row["ProductID"];
				else
					return (int) this.row["ProductID", DataRowVersion.Original];
			}
			set {
				this.row["ProductID"] = (int) value;
			}
		}

		#region Parent Relationships

		/// <summary>
		/// Builds a new TJProduct wrapper on each read; it is null when no parent row matches
		/// through the relation.
		/// </summary>
		public virtual TJProduct TJProduct {
			get {
				if (this.row.GetParentRow(this.DataSet.Relations["ProductIDProductConsiderList"]) != null)
					return new TJProduct(this.DataContext, this.row.GetParentRow("ProductIDProductConsiderList"));
				else
					return null;
			}
			set {
				if (value == null)
					this.row.SetParentRow(null, this.DataSet.Relations["ProductIDProductConsiderList"]);
				else
					this.row.SetParentRow(value.row, this.DataSet.Relations["ProductIDProductConsiderList"]);
			}
		}

		#endregion Parent Relationships

	}

	/// <summary>
	/// Wraps a row that has text, flag and timestamp columns and two child collections, each cached
	/// separately and following its own relation.
	/// </summary>
	public abstract class ProductGroupingOrmTemplate : Business {
		/// <summary>
		/// Two independent caches, each filled only by its own refresh, Add or New method.
		/// </summary>
		private NonTJProductCollection _NonTJProducts;
		private TJProductCollection _TJProducts;

		internal ProductGroupingOrmTemplate(DataManager dataContext, DataRow ROW) : base (dataContext) {
			this.row = ROW;
		}

		public object this[int index] {
			get {
				if (this.row.IsNull(index))
					return null;
				return this.row[index];
			}
			set {
				if (value == null)
					this.row[index] = System.DBNull.Value;
				else
					this.row[index] = value;
			}
	    }

		public object this[string property] {
			get {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanRead)
						return PI.GetValue(this, null);

				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Get" + property, new Type[0]);
				if (MI != null)
					return MI.Invoke(this, null);

				return null;
			}
			set {
				System.Reflection.PropertyInfo PI = this.GetType().GetProperty(property);
				if (PI != null)
					if (PI.CanWrite) {
						PI.SetValue(this, value, null);
						return;
					}
				System.Reflection.MethodInfo MI = this.GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
				if (MI != null)
					MI.Invoke(this, new object[] { value });
			}
		}

		public virtual bool IsDeleted() {
			return this.row.RowState == DataRowState.Deleted;
		}

		/// <summary>
		/// Unlike the key of ProcessToWorkflowAssignment, this key has a setter; it is read with
		/// the same non-null cast.
		/// </summary>
		public virtual int ProductGroupingID {
			get {
				if (this.row.RowState != DataRowState.Deleted)
					return (int) this.row["ProductGroupingID"];
				else
					return (int) this.row["ProductGroupingID", DataRowVersion.Original];
			}
			set {
				this.row["ProductGroupingID"] = (int) value;
			}
		}

		/// <summary>
		/// DBNull reads as null; the setter assigns the string as given.
		/// </summary>
		public virtual String GroupingName {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("GroupingName"))
						return null;
					else
						return (string) this.row["GroupingName"];
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["GroupingName"], DataRowVersion.Original))
						return null;
					else
						return (string) this.row["GroupingName", DataRowVersion.Original];
				}
			}
			set {
				this.row["GroupingName"] = (string) value;
			}
		}

		/// <summary>
		/// Three-state flag read the same way as IsActive.
		/// </summary>
		public virtual SqlBoolean IsCustom {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("IsCustom"))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["IsCustom"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["IsCustom"], DataRowVersion.Original))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["IsCustom", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["IsCustom"] = System.DBNull.Value;
				else
					this.row["IsCustom"] = (bool) value;
			}
		}

		public virtual String LastMaintUser {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("LastMaintUser"))
						return null;
					else
						return (string) this.row["LastMaintUser"];
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["LastMaintUser"], DataRowVersion.Original))
						return null;
					else
						return (string) this.row["LastMaintUser", DataRowVersion.Original];
				}
			}
			set {
				this.row["LastMaintUser"] = (string) value;
			}
		}

		/// <summary>
		/// The SqlDateTime constructor throws SqlTypeException for a DateTime outside the range it
		/// supports, such as DateTime.MinValue, so such a stored value fails on read.
		/// </summary>
		public virtual SqlDateTime LastMaintDateTime {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("LastMaintDateTime"))
						return SqlDateTime.Null;
					else
						return new SqlDateTime((DateTime)this.row["LastMaintDateTime"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["LastMaintDateTime"], DataRowVersion.Original))
						return SqlDateTime.Null;
					else
						return new SqlDateTime((DateTime)this.row["LastMaintDateTime", DataRowVersion.Original]);
				}
			}
			// A non-null SqlDateTime is stored as a plain DateTime, and SqlDateTime.Null is stored
			// as DBNull.
			set {
				if (value.IsNull)
					this.row["LastMaintDateTime"] = System.DBNull.Value;
				else
					this.row["LastMaintDateTime"] = (DateTime) value;
			}
		}

		/// <summary>
		/// Stored separately from DefaultDimension; nothing here copies one to the other or falls
		/// back between them.
		/// </summary>
		public virtual String Dimension {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("Dimension"))
						return null;
					else
						return (string) this.row["Dimension"];
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["Dimension"], DataRowVersion.Original))
						return null;
					else
						return (string) this.row["Dimension", DataRowVersion.Original];
				}
			}
			set {
				this.row["Dimension"] = (string) value;
			}
		}

		/// <summary>
		/// Three-state flag kept in its own column, independent of DefaultBlockingPanelOptions.
		/// </summary>
		public virtual SqlBoolean BlockingPanelOptions {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("BlockingPanelOptions"))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["BlockingPanelOptions"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["BlockingPanelOptions"], DataRowVersion.Original))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["BlockingPanelOptions", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["BlockingPanelOptions"] = System.DBNull.Value;
				else
					this.row["BlockingPanelOptions"] = (bool) value;
			}
		}

		/// <summary>
		/// Independent column: reading Dimension never falls back to this value when Dimension is
		/// null.
		/// </summary>
		public virtual String DefaultDimension {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("DefaultDimension"))
						return null;
					else
						return (string) this.row["DefaultDimension"];
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["DefaultDimension"], DataRowVersion.Original))
						return null;
					else
						return (string) this.row["DefaultDimension", DataRowVersion.Original];
				}
			}
			set {
				this.row["DefaultDimension"] = (string) value;
			}
		}

		/// <summary>
		/// Same SqlBoolean mapping; only the caller relates it to BlockingPanelOptions.
		/// </summary>
		public virtual SqlBoolean DefaultBlockingPanelOptions {
			get {
				if (this.row.RowState != DataRowState.Deleted) {
					if (this.row.IsNull("DefaultBlockingPanelOptions"))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["DefaultBlockingPanelOptions"]);
				}
				else {
					if (this.row.IsNull(this.row.Table.Columns["DefaultBlockingPanelOptions"], DataRowVersion.Original))
						return SqlBoolean.Null;
					else
						return new SqlBoolean((bool)this.row["DefaultBlockingPanelOptions", DataRowVersion.Original]);
				}
			}
			set {
				if (value.IsNull)
					this.row["DefaultBlockingPanelOptions"] = System.DBNull.Value;
				else
					this.row["DefaultBlockingPanelOptions"] = (bool) value;
			}
		}

		#region Child Relationships

		/// <summary>
		/// Same rebuild pattern, over the relation to NonTJProduct rows; it reuses, clears and
		/// refills the cached collection.
		/// </summary>
		internal void refreshNonTJProducts() {
			if (_NonTJProducts == null)
				_NonTJProducts = new NonTJProductCollection();
			_NonTJProducts.Clear();
			DataRow[] rows = this.row.GetChildRows("ProductGroupingIDNonTJProduct");
			foreach (DataRow row in rows) {
				NonTJProduct x = new NonTJProduct(this.DataContext, row);
				_NonTJProducts.Add(x);
			}
			_NonTJProducts.Parent = this;
		}

		/// <summary>
		/// Loaded once; it reflects later links only when they are made through this instance or
		/// after a refresh.
		/// </summary>
		public virtual NonTJProductCollection NonTJProducts {
			get {
				if (_NonTJProducts == null)
					refreshNonTJProducts();
				return _NonTJProducts;
			}
		}

		/// <summary>
		/// Refreshes before linking so that the new row is not appended twice; an item already
		/// linked here returns its IndexOf result.
		/// </summary>
		public virtual int AddNonTJProduct(NonTJProduct newNonTJProduct) {
			if (_NonTJProducts == null)
				refreshNonTJProducts();
			if (newNonTJProduct.row.GetParentRow(this.DataSet.Relations["ProductGroupingIDNonTJProduct"]) == this.row) {
				int index;
				index = _NonTJProducts.IndexOf(newNonTJProduct);
				return index;
			}
			
			newNonTJProduct.row.SetParentRow(this.row, this.DataSet.Relations["ProductGroupingIDNonTJProduct"]);
			int rowIndex;
			rowIndex = _NonTJProducts.Add(newNonTJProduct);
			return rowIndex;
		}

		/// <summary>
		/// Adds a NonTJProduct row to its table, then links and caches it through AddNonTJProduct.
		/// </summary>
		public virtual NonTJProduct NewNonTJProduct() {
			if (_NonTJProducts == null)
				refreshNonTJProducts();
			NonTJProduct newNonTJProduct = new NonTJProduct(this.DataContext, this.DataSet.Tables["NonTJProduct"].NewRow());
			this.DataSet.Tables["NonTJProduct"].Rows.Add(newNonTJProduct.row);
			this.AddNonTJProduct(newNonTJProduct);
			return newNonTJProduct;
		}

		/// <summary>
		/// Same rebuild, over the relation to TJProduct rows.
		/// </summary>
		internal void refreshTJProducts() {
			if (_TJProducts == null)
				_TJProducts = new TJProductCollection();
			_TJProducts.Clear();
			DataRow[] rows = this.row.GetChildRows("ProductGroupingIDTJProduct");
			foreach (DataRow row in rows) {
				TJProduct x = new TJProduct(this.DataContext, row);
				_TJProducts.Add(x);
			}
			_TJProducts.Parent = this;
		}

		/// <summary>
		/// Loaded once and then cached; the cache is separate from NonTJProducts.
		/// </summary>
		public virtual TJProductCollection TJProducts {
			get {
				if (_TJProducts == null)
					refreshTJProducts();
				return _TJProducts;
			}
		}

		/// <summary>
		/// Same link-then-append steps as AddNonTJProduct, applied to the TJProduct relation.
		/// </summary>
		public virtual int AddTJProduct(TJProduct newTJProduct) {
			if (_TJProducts == null)
				refreshTJProducts();
			if (newTJProduct.row.GetParentRow(this.DataSet.Relations["ProductGroupingIDTJProduct"]) == this.row) {
				int index;
				index = _TJProducts.IndexOf(newTJProduct);
				return index;
			}
			
			newTJProduct.row.SetParentRow(this.row, this.DataSet.Relations["ProductGroupingIDTJProduct"]);
			int rowIndex;
			rowIndex = _TJProducts.Add(newTJProduct);
			return rowIndex;
		}

		/// <summary>
		/// The new TJProduct row is linked only to this grouping; rows that refer to it, such as
		/// ProductConsiderList rows through their TJProduct property, must be linked separately.
		/// </summary>
		public virtual TJProduct NewTJProduct() {
			if (_TJProducts == null)
				refreshTJProducts();
			TJProduct newTJProduct = new TJProduct(this.DataContext, this.DataSet.Tables["TJProduct"].NewRow());
			this.DataSet.Tables["TJProduct"].Rows.Add(newTJProduct.row);
			this.AddTJProduct(newTJProduct);
			return newTJProduct;
		}

		#endregion Child Relationships

	}
}
