/*
 * Wraps one row of a role table as an abstract business object. It has a read-only RoleID, a
 * nullable RoleName, and three cached collections of child wrappers, one for each relation keyed
 * on the role. Every collection runs the same cycle: its property, Add method or New method calls
 * the matching refresh method while the cache is null. Refresh clears the cache and refills it
 * from GetChildRows, Add links a row by SetParentRow and appends it, and New creates a table row
 * and passes it through Add. The three caches are independent, so loading one never loads the
 * others.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
	public abstract class
	RoleOrmTemplate
	: Business
	{
		/// <summary>
		/// Each of these three caches stays null until its own property or method first asks for
		/// it.
		/// </summary>
		private AuthorizationPermissionsMapCollection _AuthorizationPermissionsMaps;
		private PermissionGroupRoleAssignmentCollection _PermissionGroupRoleAssignments;
		private UserRoleAssignmentCollection _UserRoleAssignments;
internal RoleOrmTemplate(DataManager dataContext, DataRow ROW)
:base(dataContext)
{
// The wrapper reads and writes this row in place, so edits show in its table at once.
this.row = ROW;
}


/// <summary>
/// DBNull reads as null and null is written as DBNull; other values are not converted.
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
/// Uses a readable property first, then a parameterless "Get" plus name method, then null. Example:
/// this["RoleName"] goes through the RoleName property.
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
// When no property can be written, a "Set" plus name method accepting the runtime type of value is
// used, and if none exists the call does nothing.
System.Reflection.MethodInfo mi = this.GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
if(mi!=null)
{
mi.Invoke(this, new object[]{value});
}
}
}
}

/// <summary>
/// False for a row that was added and then deleted, because such a row becomes Detached rather than
/// Deleted.
/// </summary>
public virtual bool IsDeleted()
{
return this.row.RowState == System.Data.DataRowState.Deleted;
}


/// <summary>
/// The key has no setter. A Deleted row returns its Original value, and the cast assumes the cell
/// is never null.
/// </summary>
public virtual int RoleID
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
return (int)this.row["RoleID"];
}
else
{
return (int)this.row["RoleID", System.Data.DataRowVersion.Original];
}
}
}

/// <summary>
/// Returns null for DBNull, and reads the Original version once the row is deleted.
/// </summary>
public virtual string RoleName
{
get
{
if(this.row.RowState != DataRowState.Deleted)
{
if(this.row.IsNull("RoleName"))
{
return null;
}
else
{
return (string)this.row["RoleName"];
}
}
else
{
if(this.row.IsNull(this.row.Table.Columns["RoleName"], System.Data.DataRowVersion.Original))
{
return null;
}
else
{
return (string)this.row["RoleName", System.Data.DataRowVersion.Original];
}
}
}
set
{
this.row["RoleName"] = value;
}
}

	/// <summary>
	/// Refills the cache from the "RoleIDAuthorizationPermissionsMap" children, making new wrappers
	/// but keeping the same collection object. Example: a role with two map rows ends with two
	/// fresh instances.
	/// </summary>
	internal void refreshAuthorizationPermissionsMaps()
	{
		if(this._AuthorizationPermissionsMaps==null){
			this._AuthorizationPermissionsMaps = new AuthorizationPermissionsMapCollection();
		}
		this._AuthorizationPermissionsMaps.Clear();
		DataRow[] childRows = this.row.GetChildRows("RoleIDAuthorizationPermissionsMap");
		foreach(DataRow dr in childRows)
		{
			AuthorizationPermissionsMap businessInstance = new AuthorizationPermissionsMap(this.DataContext, dr);
			this._AuthorizationPermissionsMaps.Add(businessInstance);
		}
		this._AuthorizationPermissionsMaps.Parent = this;
	}
	/// <summary>
	/// Built on first access only; rows linked by other code later show up only after a refresh.
	/// </summary>
	public virtual AuthorizationPermissionsMapCollection AuthorizationPermissionsMaps
	{
		get
		{
			if(this._AuthorizationPermissionsMaps==null){
				this.refreshAuthorizationPermissionsMaps();
			}
			return this._AuthorizationPermissionsMaps;
		}
	}
	/// <summary>
	/// If the row already has this role as its parent, the map's current index is returned and
	/// nothing changes. Otherwise the row is re-parented to this role and appended.
	/// </summary>
	public virtual int AddAuthorizationPermissionsMap (AuthorizationPermissionsMap newAuthorizationPermissionsMap)
	{
		if(this._AuthorizationPermissionsMaps==null)
		{
			this.refreshAuthorizationPermissionsMaps();
		}
		
		if(newAuthorizationPermissionsMap.row.GetParentRow(this.DataSet.Relations["RoleIDAuthorizationPermissionsMap"])==this.row)
		{
			return this._AuthorizationPermissionsMaps.IndexOf(newAuthorizationPermissionsMap);
		}
		else
		{
			newAuthorizationPermissionsMap.row.SetParentRow(this.row, this.DataSet.Relations["RoleIDAuthorizationPermissionsMap"]);
			int res = this._AuthorizationPermissionsMaps.Add(newAuthorizationPermissionsMap);
			return res;
		}
	}
	public virtual AuthorizationPermissionsMap NewAuthorizationPermissionsMap ()
	{
		if(this._AuthorizationPermissionsMaps==null)
		{
			this.refreshAuthorizationPermissionsMaps();
		}
		AuthorizationPermissionsMap businessInstance = new AuthorizationPermissionsMap(this.DataContext, this.DataSet.Tables["AuthorizationPermissionsMap"].NewRow());
		// The row joins its table before being linked through AddAuthorizationPermissionsMap.
		this.DataSet.Tables["AuthorizationPermissionsMap"].Rows.Add(businessInstance.row);

		this.AddAuthorizationPermissionsMap(businessInstance);
		return businessInstance;
	}
	/// <summary>
	/// Same rebuild as above, driven by the "RoleIDPermissionGroupRoleAssignment" relation.
	/// </summary>
	internal void refreshPermissionGroupRoleAssignments()
	{
		if(this._PermissionGroupRoleAssignments==null){
			this._PermissionGroupRoleAssignments = new PermissionGroupRoleAssignmentCollection();
		}
		this._PermissionGroupRoleAssignments.Clear();
		DataRow[] childRows = this.row.GetChildRows("RoleIDPermissionGroupRoleAssignment");
		foreach(DataRow dr in childRows)
		{
			PermissionGroupRoleAssignment businessInstance = new PermissionGroupRoleAssignment(this.DataContext, dr);
			this._PermissionGroupRoleAssignments.Add(businessInstance);
		}
		this._PermissionGroupRoleAssignments.Parent = this;
	}
	public virtual PermissionGroupRoleAssignmentCollection PermissionGroupRoleAssignments
	{
		get
		{
			if(this._PermissionGroupRoleAssignments==null){
				this.refreshPermissionGroupRoleAssignments();
			}
			return this._PermissionGroupRoleAssignments;
		}
	}
	/// <summary>
	/// Returns the existing index when this role is already the parent, or re-parents the row and
	/// appends it.
	/// </summary>
	public virtual int AddPermissionGroupRoleAssignment (PermissionGroupRoleAssignment newPermissionGroupRoleAssignment)
	{
		if(this._PermissionGroupRoleAssignments==null)
		{
			this.refreshPermissionGroupRoleAssignments();
		}
		
		if(newPermissionGroupRoleAssignment.row.GetParentRow(this.DataSet.Relations["RoleIDPermissionGroupRoleAssignment"])==this.row)
		{
			return this._PermissionGroupRoleAssignments.IndexOf(newPermissionGroupRoleAssignment);
		}
		else
		{
			newPermissionGroupRoleAssignment.row.SetParentRow(this.row, this.DataSet.Relations["RoleIDPermissionGroupRoleAssignment"]);
			int res = this._PermissionGroupRoleAssignments.Add(newPermissionGroupRoleAssignment);
			return res;
		}
	}
	public virtual PermissionGroupRoleAssignment NewPermissionGroupRoleAssignment ()
	{
		if(this._PermissionGroupRoleAssignments==null)
		{
			this.refreshPermissionGroupRoleAssignments();
		}
		PermissionGroupRoleAssignment businessInstance = new PermissionGroupRoleAssignment(this.DataContext, this.DataSet.Tables["PermissionGroupRoleAssignment"].NewRow());
		// Added to its table first, then linked to this role by the Add method, which appends it.
		this.DataSet.Tables["PermissionGroupRoleAssignment"].Rows.Add(businessInstance.row);

		this.AddPermissionGroupRoleAssignment(businessInstance);
		return businessInstance;
	}
	/// <summary>
	/// Rebuilds the user assignments from the "RoleIDUserRoleAssignment" relation, with fresh
	/// wrappers in the same collection.
	/// </summary>
	internal void refreshUserRoleAssignments()
	{
		if(this._UserRoleAssignments==null){
			this._UserRoleAssignments = new UserRoleAssignmentCollection();
		}
		this._UserRoleAssignments.Clear();
		DataRow[] childRows = this.row.GetChildRows("RoleIDUserRoleAssignment");
		foreach(DataRow dr in childRows)
		{
			UserRoleAssignment businessInstance = new UserRoleAssignment(this.DataContext, dr);
			this._UserRoleAssignments.Add(businessInstance);
		}
		this._UserRoleAssignments.Parent = this;
	}
	public virtual UserRoleAssignmentCollection UserRoleAssignments
	{
		get
		{
			if(this._UserRoleAssignments==null){
				this.refreshUserRoleAssignments();
			}
			return this._UserRoleAssignments;
		}
	}
	/// <summary>
	/// A row already under this role is only looked up; any other row is moved under this role and
	/// appended.
	/// </summary>
	public virtual int AddUserRoleAssignment (UserRoleAssignment newUserRoleAssignment)
	{
		if(this._UserRoleAssignments==null)
		{
			this.refreshUserRoleAssignments();
		}
		
		if(newUserRoleAssignment.row.GetParentRow(this.DataSet.Relations["RoleIDUserRoleAssignment"])==this.row)
		{
			return this._UserRoleAssignments.IndexOf(newUserRoleAssignment);
		}
		else
		{
			newUserRoleAssignment.row.SetParentRow(this.row, this.DataSet.Relations["RoleIDUserRoleAssignment"]);
			int res = this._UserRoleAssignments.Add(newUserRoleAssignment);
			return res;
		}
	}
	public virtual UserRoleAssignment NewUserRoleAssignment ()
	{
		if(this._UserRoleAssignments==null)
		{
			this.refreshUserRoleAssignments();
		}
		// The new row has no parent yet, so the Add method below always links and appends it.
		UserRoleAssignment businessInstance = new UserRoleAssignment(this.DataContext, this.DataSet.Tables["UserRoleAssignment"].NewRow());
		this.DataSet.Tables["UserRoleAssignment"].Rows.Add(businessInstance.row);

		this.AddUserRoleAssignment(businessInstance);
		return businessInstance;
	}
}
}
