/*
 * Wraps one DataRow of a project-grouping table as an abstract business object. Each column is
 * exposed as a typed property, and the child Project rows are exposed as a collection that is
 * built on first use. Column getters read the current value, or the Original version once the row
 * is marked Deleted, and turn DBNull into null or the matching SqlTypes Null. The Projects
 * collection is filled from the "UidProject" relation the first time Projects, AddProject or
 * NewProject runs, and the same collection is reused after that. NewProject creates a Project
 * table row, then passes it through AddProject, which sets the parent row and appends the wrapper
 * to the cached collection.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class
	ProjectGroupingOrmTemplate
	: Business
	{
		/// <summary>
		/// Cached wrappers for the child Project rows. This stays null until first requested, and
		/// after that refreshProjects clears and refills it in place.
		/// </summary>
		private ProjectCollection _Projects;
internal ProjectGroupingOrmTemplate(DataManager dataContext, DataRow ROW)
:base(dataContext)
{
// Every property below reads and writes this row directly, so a change is visible in the row's
// table at once rather than being buffered here.
this.row = ROW;
}


/// <summary>
/// Positional access to the raw column value. DBNull becomes null on read, and null becomes DBNull
/// on write; any other value is handed to the DataRow as is, with no conversion done here.
/// </summary>
public object this[int index]
{
get
{
if(this.row.IsNull(index))
{
return null;
}
else
{
return this.row[index];
}
}
set
{
if(value == null)
{
this.row[index] = DBNull.Value;
}
else
{
this.row[index] = value;
}
}
}


/// <summary>
/// Looks up a member by name through reflection: first a readable public property, then a
/// parameterless method named "Get" plus the name, and null if neither exists. Example:
/// this["OwnerID"] returns the boxed SqlInt32 from the OwnerID property, not the raw column value.
/// </summary>
public object this[string property]
{
get
{
System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
if(pi!=null && pi.CanRead)
{
return pi.GetValue(this, null);
}
else
{
System.Reflection.MethodInfo mi = this.GetType().GetMethod("Get" + property, new System.Type[] { });
if(mi!=null)
{
return mi.Invoke(this, null);
}
else
{
return null;
}
}
}
set
{
System.Reflection.PropertyInfo pi = this.GetType().GetProperty(property);
if(pi!=null && pi.CanWrite)
{
pi.SetValue(this, value, null);
}
else
{
// Falls back to a "Set" plus name method that accepts the runtime type of value; if no such method
// is found, the assignment is dropped without any error.
System.Reflection.MethodInfo mi = this.GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
if(mi!=null)
{
mi.Invoke(this, new object[]{value});
}
}
}
}

/// <summary>
/// True once Delete has been called on a row that was already stored. A row that is added and then
/// deleted becomes Detached instead of Deleted, so this returns false for it.
/// </summary>
public virtual bool IsDeleted()
{
return this.row.RowState == System.Data.DataRowState.Deleted;
}


public virtual int Uid
{
get
{
// The current version of a Deleted row cannot be read, so the key is taken from the Original
// version instead. Example: after Delete on a row loaded with Uid 7, this still returns 7.
if(this.row.RowState != DataRowState.Deleted)
{
// There is no null check here, so the column must hold an int.
return (int)this.row["Uid"];
}
else
{
return (int)this.row["Uid", System.Data.DataRowVersion.Original];
}
}
set
{
this.row["Uid"] = value;
}
}

/// <summary>
/// All the nullable columns below follow this pattern. A DBNull cell reads as the SqlTypes Null
/// value, and assigning that Null value writes DBNull back to the row.
/// </summary>
public virtual SqlBoolean IsDelete
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("IsDelete"))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsDelete"]);
}
}
else
{
// IsNull is also asked about the Original version, because for a Deleted row the current version
// is inaccessible, even for a null test.
if(this.row.IsNull(this.row.Table.Columns["IsDelete"], System.Data.DataRowVersion.Original))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsDelete", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["IsDelete"] = DBNull.Value;
}
else
{
this.row["IsDelete"] = value.Value;
}
}
}

public virtual SqlDateTime CreationDateTime
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("CreationDateTime"))
{
return SqlDateTime.Null;
}
else
{
// The SqlDateTime constructor throws for dates outside its range of 1753 through 9999, so a stored
// DateTime outside that range cannot be read through this property.
return new SqlDateTime((System.DateTime)this.row["CreationDateTime"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["CreationDateTime"], System.Data.DataRowVersion.Original))
{
return SqlDateTime.Null;
}
else
{
return new SqlDateTime((System.DateTime)this.row["CreationDateTime", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["CreationDateTime"] = DBNull.Value;
}
else
{
this.row["CreationDateTime"] = value.Value;
}
}
}

public virtual SqlInt32 OwnerID
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("OwnerID"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["OwnerID"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["OwnerID"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["OwnerID", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["OwnerID"] = DBNull.Value;
}
else
{
this.row["OwnerID"] = value.Value;
}
}
}

public virtual SqlDateTime LastModifiedTime
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("LastModifiedTime"))
{
return SqlDateTime.Null;
}
else
{
return new SqlDateTime((System.DateTime)this.row["LastModifiedTime"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["LastModifiedTime"], System.Data.DataRowVersion.Original))
{
return SqlDateTime.Null;
}
else
{
return new SqlDateTime((System.DateTime)this.row["LastModifiedTime", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["LastModifiedTime"] = DBNull.Value;
}
else
{
this.row["LastModifiedTime"] = value.Value;
}
}
}

public virtual SqlBoolean IsMoveable
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("IsMoveable"))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsMoveable"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["IsMoveable"], System.Data.DataRowVersion.Original))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsMoveable", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["IsMoveable"] = DBNull.Value;
}
else
{
this.row["IsMoveable"] = value.Value;
}
}
}

public virtual SqlBoolean IsRoot
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("IsRoot"))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsRoot"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["IsRoot"], System.Data.DataRowVersion.Original))
{
return SqlBoolean.Null;
}
else
{
return new SqlBoolean((bool)this.row["IsRoot", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["IsRoot"] = DBNull.Value;
}
else
{
this.row["IsRoot"] = value.Value;
}
}
}

public virtual SqlInt32 ImageIndex
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("ImageIndex"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ImageIndex"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["ImageIndex"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ImageIndex", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["ImageIndex"] = DBNull.Value;
}
else
{
this.row["ImageIndex"] = value.Value;
}
}
}

public virtual SqlInt32 SelectedImageIndex
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("SelectedImageIndex"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["SelectedImageIndex"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["SelectedImageIndex"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["SelectedImageIndex", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["SelectedImageIndex"] = DBNull.Value;
}
else
{
this.row["SelectedImageIndex"] = value.Value;
}
}
}

public virtual SqlInt32 ParentID
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("ParentID"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ParentID"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["ParentID"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ParentID", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["ParentID"] = DBNull.Value;
}
else
{
this.row["ParentID"] = value.Value;
}
}
}

public virtual SqlInt32 ChildID
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("ChildID"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ChildID"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["ChildID"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["ChildID", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["ChildID"] = DBNull.Value;
}
else
{
this.row["ChildID"] = value.Value;
}
}
}

public virtual SqlInt32 Sort
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("Sort"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["Sort"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["Sort"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["Sort", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["Sort"] = DBNull.Value;
}
else
{
this.row["Sort"] = value.Value;
}
}
}

/// <summary>
/// String columns return null for DBNull and use no SqlTypes wrapper.
/// </summary>
public virtual string SName
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("SName"))
{
return null;
}
else
{
return (string)this.row["SName"];
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["SName"], System.Data.DataRowVersion.Original))
{
return null;
}
else
{
return (string)this.row["SName", System.Data.DataRowVersion.Original];
}
}
}
set
{
// Unlike the SqlTypes setters, value goes straight to the row with no null-to-DBNull step in this
// code.
this.row["SName"] = value;
}
}

public virtual string FullName
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("FullName"))
{
return null;
}
else
{
return (string)this.row["FullName"];
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["FullName"], System.Data.DataRowVersion.Original))
{
return null;
}
else
{
return (string)this.row["FullName", System.Data.DataRowVersion.Original];
}
}
}
set
{
this.row["FullName"] = value;
}
}

/// <summary>
/// A plain nullable int column; nothing in this class changes it by itself.
/// </summary>
public virtual SqlInt32 Version
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("Version"))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["Version"]);
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["Version"], System.Data.DataRowVersion.Original))
{
return SqlInt32.Null;
}
else
{
return new SqlInt32((int)this.row["Version", System.Data.DataRowVersion.Original]);
}
}
}
set
{
if(value.IsNull)
{
this.row["Version"] = DBNull.Value;
}
else
{
this.row["Version"] = value.Value;
}
}
}

	/// <summary>
	/// Rebuilds the cache from the row's current children under the "UidProject" relation. The
	/// collection object is kept, so callers who hold it see the new contents, but every child gets
	/// a fresh Project wrapper. Example: with three child rows, the collection ends with three new
	/// instances, in the order GetChildRows returns them.
	/// </summary>
	internal void refreshProjects()
	{
		if(this._Projects==null){
			this._Projects = new ProjectCollection();
		}
		this._Projects.Clear();
		DataRow[] childRows = this.row.GetChildRows("UidProject");
		foreach(DataRow dr in childRows)
		{
			Project businessInstance = new Project(this.DataContext, dr);
			this._Projects.Add(businessInstance);
		}
		// Links the collection back to this grouping as its parent.
		this._Projects.Parent = this;
	}
	/// <summary>
	/// Loads only once. Project rows that are attached to this row later by other code, outside
	/// AddProject, are not listed until refreshProjects runs again.
	/// </summary>
	public virtual ProjectCollection Projects
	{
		get
		{
			if(this._Projects==null){
				this.refreshProjects();
			}
			return this._Projects;
		}
	}
	/// <summary>
	/// Returns the position of newProject in the cached collection. If its row already points to
	/// this row through "UidProject", nothing is changed and its position is looked up. Otherwise
	/// SetParentRow points the row at this grouping and the wrapper is appended. Another grouping
	/// that listed the row keeps it in its own cache until that cache is rebuilt.
	/// </summary>
	public virtual int AddProject (Project newProject)
	{
		if(this._Projects==null)
		{
			this.refreshProjects();
		}
		
		if(newProject.row.GetParentRow(this.DataSet.Relations["UidProject"])==this.row)
		{
			return this._Projects.IndexOf(newProject);
		}
		else
		{
			newProject.row.SetParentRow(this.row, this.DataSet.Relations["UidProject"]);
			int res = this._Projects.Add(newProject);
			return res;
		}
	}
	public virtual Project NewProject ()
	{
		if(this._Projects==null)
		{
			this.refreshProjects();
		}
		// The new row is added to the Project table first, so it belongs to the table before
		// AddProject links it to this grouping.
		Project businessInstance = new Project(this.DataContext, this.DataSet.Tables["Project"].NewRow());
		this.DataSet.Tables["Project"].Rows.Add(businessInstance.row);

		// The fresh row has no parent yet, so AddProject takes the linking branch and appends this
		// instance.
		this.AddProject(businessInstance);
		return businessInstance;
	}
}
}
