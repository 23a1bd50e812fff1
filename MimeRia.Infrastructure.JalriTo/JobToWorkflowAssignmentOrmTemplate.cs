/*
 * Wraps one JobToWorkflowAssignment DataRow and exposes its columns as typed properties, its three
 * parent rows as wrapper objects, and its ConcreteJobToProcessAssignment child rows as a cached
 * collection. Column getters read the current row version, or the original version once the row is
 * marked deleted. Nullable columns map DBNull to SqlInt32.Null in both directions. The child
 * collection is built lazily from the relation
 * JobToWorkflowAssignmentIDConcreteJobToProcessAssignment. After that, only
 * AddConcreteJobToProcessAssignment and NewConcreteJobToProcessAssignment keep it in step, so
 * children linked by other means appear only after refreshConcreteJobToProcessAssignments runs
 * again.
 */
namespace MimeRia.Infrastructure.JalriTo {
	using OrmLib;
	using System;
	using System.Data;
	using System.Data.SqlTypes;
	
	public abstract class JobToWorkflowAssignmentOrmTemplate : Business {
		/// <summary>
		/// Cache of child wrappers; it stays null until the first access, add or new call triggers
		/// a rebuild.
		/// </summary>
		private ConcreteJobToProcessAssignmentCollection _ConcreteJobToProcessAssignments;
		
		internal JobToWorkflowAssignmentOrmTemplate(DataManager dataContext, DataRow ROW) : 
				base(dataContext) {
			this.row = ROW;
		}
		
		/// <summary>
		/// Positional access to the row that hides DBNull: a DBNull column reads back as null, and
		/// writing null stores DBNull. The index is passed straight to the DataRow.
		/// </summary>
		public object this[int index] {
			get {
				if ((this.row.IsNull(index) == true)) {
					return null;
				}
				else {
					return this.row[index];
				}
			}
			set {
				if ((value == null)) {
					this.row[index] = DBNull.Value;
				}
				else {
					this.row[index] = value;
				}
			}
		}
		
		/// <summary>
		/// Name-based access via reflection on the runtime type. A readable public property wins,
		/// then a parameterless Get&lt;name&gt; method, and otherwise the result is null. For
		/// example, this["JobID"] returns the boxed SqlInt32, while an unknown name returns null
		/// rather than throwing.
		/// </summary>
		public object this[string property] {
			get {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanRead == true))) {
					return pi.GetValue(this, null);
				}
				System.Reflection.MethodInfo mi;
				mi = this.GetType().GetMethod(("Get" + property), new Type[0]);
				if ((mi != null)) {
					return mi.Invoke(this, null);
				}
				return null;
			}
			// The setter tries a writable property first, then a Set<name> method whose single
			// parameter type equals value.GetType(). If neither exists, the write is silently
			// dropped, so this["JobToWorkflowAssignmentID"] = 3 changes nothing unless a
			// SetJobToWorkflowAssignmentID(Int32) method exists. When no writable property
			// matches, a null value reaches value.GetType().
			set {
				System.Reflection.PropertyInfo pi;
				pi = this.GetType().GetProperty(property);
				if (((pi != null) 
							&& (pi.CanWrite == true))) {
					pi.SetValue(this, value, null);
				}
				else {
					System.Reflection.MethodInfo mi;
					mi = this.GetType().GetMethod(("Set" + property), new Type[1] {
								value.GetType()});
					if ((mi != null)) {
						mi.Invoke(this, new object[1] {
									value});
					}
				}
			}
		}
		
		/// <summary>
		/// Checks the DataRow state, not any column; it is true while the row is marked deleted and
		/// its changes have not been accepted.
		/// </summary>
		public virtual bool IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		
		/// <summary>
		/// Read-only key. The current version of a deleted row cannot be read, so the original
		/// version is used instead; the int cast assumes the column is never DBNull.
		/// </summary>
		public virtual int JobToWorkflowAssignmentID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					return ((int)(this.row["JobToWorkflowAssignmentID"]));
				}
				else {
					return ((int)(this.row["JobToWorkflowAssignmentID", DataRowVersion.Original]));
				}
			}
		}
		
		/// <summary>
		/// If JobID is edited from 5 to 7 and the row is then deleted, this getter returns 5, the
		/// original-version value. Setting SqlInt32.Null writes DBNull, and any other value writes
		/// its int.
		/// </summary>
		public virtual SqlInt32 JobID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("JobID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["JobID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["JobID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["JobID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["JobID"] = DBNull.Value;
				}
				else {
					this.row["JobID"] = value.Value;
				}
			}
		}
		
		public virtual SqlInt32 WorkflowJobGroupToWorkflowJobTypeAssignmentID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("WorkflowJobGroupToWorkflowJobTypeAssignmentID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["WorkflowJobGroupToWorkflowJobTypeAssignmentID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["WorkflowJobGroupToWorkflowJobTypeAssignmentID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["WorkflowJobGroupToWorkflowJobTypeAssignmentID"] = DBNull.Value;
				}
				else {
					this.row["WorkflowJobGroupToWorkflowJobTypeAssignmentID"] = value.Value;
				}
			}
		}
		
		public virtual SqlInt32 WorkflowJobGroupToJobLocationAssignmentID {
			get {
				if ((this.row.RowState != DataRowState.Deleted)) {
					if ((this.row.IsNull("WorkflowJobGroupToJobLocationAssignmentID") == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["WorkflowJobGroupToJobLocationAssignmentID"])));
					}
				}
				else {
					if ((this.row.IsNull(this.row.Table.Columns["WorkflowJobGroupToJobLocationAssignmentID"], DataRowVersion.Original) == true)) {
						return SqlInt32.Null;
					}
					else {
						return new SqlInt32(((int)(this.row["WorkflowJobGroupToJobLocationAssignmentID", DataRowVersion.Original])));
					}
				}
			}
			set {
				if ((value.IsNull == true)) {
					this.row["WorkflowJobGroupToJobLocationAssignmentID"] = DBNull.Value;
				}
				else {
					this.row["WorkflowJobGroupToJobLocationAssignmentID"] = value.Value;
				}
			}
		}
		
		/// <summary>
		/// Follows the relation JobIDJobToWorkflowAssignment to the parent row and wraps it in a
		/// new MaterialList on each call, so two reads give separate objects over the same row. It
		/// returns null when no parent matches. The setter relinks the row, and assigning null
		/// detaches it from that parent.
		/// </summary>
		public virtual MaterialList MaterialList {
			get {
				if ((this.row.GetParentRow(this.DataSet.Relations["JobIDJobToWorkflowAssignment"]) != null)) {
					return new MaterialList(this.DataContext, this.row.GetParentRow("JobIDJobToWorkflowAssignment"));
				}
				else {
					return null;
				}
			}
			set {
				if ((value == null)) {
					this.row.SetParentRow(null, this.DataSet.Relations["JobIDJobToWorkflowAssignment"]);
				}
				else {
					this.row.SetParentRow(value.row, this.DataSet.Relations["JobIDJobToWorkflowAssignment"]);
				}
			}
		}
		
		/// <summary>
		/// Same parent pattern over the relation
		/// WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment, with a fresh wrapper
		/// per read and null to unlink.
		/// </summary>
		public virtual WorkflowJobGroupToJobLocationAssignment WorkflowJobGroupToJobLocationAssignment {
			get {
				if ((this.row.GetParentRow(this.DataSet.Relations["WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"]) != null)) {
					return new WorkflowJobGroupToJobLocationAssignment(this.DataContext, this.row.GetParentRow("WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"));
				}
				else {
					return null;
				}
			}
			set {
				if ((value == null)) {
					this.row.SetParentRow(null, this.DataSet.Relations["WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"]);
				}
				else {
					this.row.SetParentRow(value.row, this.DataSet.Relations["WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"]);
				}
			}
		}
		
		public virtual WorkflowJobGroupToWorkflowJobTypeAssignment WorkflowJobGroupToWorkflowJobTypeAssignment {
			get {
				if ((this.row.GetParentRow(this.DataSet.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"]) != null)) {
					return new WorkflowJobGroupToWorkflowJobTypeAssignment(this.DataContext, this.row.GetParentRow("WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"));
				}
				else {
					return null;
				}
			}
			set {
				if ((value == null)) {
					this.row.SetParentRow(null, this.DataSet.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"]);
				}
				else {
					this.row.SetParentRow(value.row, this.DataSet.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"]);
				}
			}
		}
		
		/// <summary>
		/// Rebuilds the cache from the current child rows and reuses the same collection object, so
		/// existing references to it see the new contents. Each call creates fresh wrappers, and
		/// Parent is set only after all children are in.
		/// </summary>
		internal void refreshConcreteJobToProcessAssignments() {
			if ((this._ConcreteJobToProcessAssignments == null)) {
				this._ConcreteJobToProcessAssignments = new ConcreteJobToProcessAssignmentCollection();
			}
			this._ConcreteJobToProcessAssignments.Clear();
			DataRow[] childRows;
			childRows = this.row.GetChildRows("JobToWorkflowAssignmentIDConcreteJobToProcessAssignment");
			foreach (DataRow cRow in childRows) {
				ConcreteJobToProcessAssignment _row;
				_row = new ConcreteJobToProcessAssignment(this.DataContext, cRow);
				this._ConcreteJobToProcessAssignments.Add(_row);
			}
			this._ConcreteJobToProcessAssignments.Parent = this;
		}
		
		/// <summary>
		/// Builds the collection only on first access; later reads return the cached collection as
		/// it stands.
		/// </summary>
		public virtual ConcreteJobToProcessAssignmentCollection ConcreteJobToProcessAssignments {
			get {
				if ((this._ConcreteJobToProcessAssignments == null)) {
					this.refreshConcreteJobToProcessAssignments();
				}
				return this._ConcreteJobToProcessAssignments;
			}
		}
		
		/// <summary>
		/// The cache is filled before the row is linked. If the refresh ran after SetParentRow, it
		/// would already pick up the new child, and the Add below would list it twice.
		/// </summary>
		public virtual int AddConcreteJobToProcessAssignment(ConcreteJobToProcessAssignment newConcreteJobToProcessAssignment) {
			if ((this._ConcreteJobToProcessAssignments == null)) {
				this.refreshConcreteJobToProcessAssignments();
			}
			// The row is already a child of this row, so nothing is relinked or added and its
			// existing position is returned.
			if ((newConcreteJobToProcessAssignment.row.GetParentRow(this.DataSet.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"]) == this.row)) {
				return this._ConcreteJobToProcessAssignments.IndexOf(newConcreteJobToProcessAssignment);
			}
			// Linking first and appending second keeps the row's parent and the cache in
			// agreement; the return value is the new position in the collection.
			newConcreteJobToProcessAssignment.row.SetParentRow(this.row, this.DataSet.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"]);
			int index;
			index = this._ConcreteJobToProcessAssignments.Add(newConcreteJobToProcessAssignment);
			return index;
		}
		
		/// <summary>
		/// Creates a blank child row, adds it to its table, then links and caches it through
		/// AddConcreteJobToProcessAssignment. The wrapper is returned so the caller can fill in its
		/// columns.
		/// </summary>
		public virtual ConcreteJobToProcessAssignment NewConcreteJobToProcessAssignment() {
			if ((this._ConcreteJobToProcessAssignments == null)) {
				this.refreshConcreteJobToProcessAssignments();
			}
			ConcreteJobToProcessAssignment concreteJobToProcessAssignment;
			concreteJobToProcessAssignment = new ConcreteJobToProcessAssignment(this.DataContext, this.DataSet.Tables["ConcreteJobToProcessAssignment"].NewRow());
			// The row enters the table before it has this parent, so the refresh above cannot
			// include it, and the call below appends it exactly once.
			this.DataSet.Tables["ConcreteJobToProcessAssignment"].Rows.Add(concreteJobToProcessAssignment.row);
			this.AddConcreteJobToProcessAssignment(concreteJobToProcessAssignment);
			return concreteJobToProcessAssignment;
		}
	}
}
