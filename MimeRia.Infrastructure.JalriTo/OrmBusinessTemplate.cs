/*
 * Wraps single DataRow records of three tables (units of measure, users, and
 * user-to-permission-group assignments) in abstract typed classes built on Business. Each class
 * exposes the row's columns as properties and the table relations as child collections or parent
 * references. Every read and write goes straight to the wrapped row, so the DataRow and its
 * DataSet hold the shared state, and several wrapper objects can exist for one row. Column getters
 * read the original row version once a row is deleted, and turn database nulls into null or into
 * Sql-type nulls. Child collections are built lazily from the row's child rows under a named
 * relation and cached per wrapper; the Add and New methods link rows through that relation and
 * then update the cache.
 */
using System;
using System.Xml.Serialization;  
using System.Data;  
using System.Reflection;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary> 
	/// Represents a strongly typed in-memory cache of data.
	/// </summary>
	public abstract class UnitOfMeasureOrmTemplate : Business 
	{
		/// <summary>
		/// Keeps the given row as the backing store for every member below; the constructor is
		/// internal, so instances are created inside this assembly, the way the refresh methods
		/// build child wrappers.
		/// </summary>
		internal UnitOfMeasureOrmTemplate(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext)
		{ 
			row = ROW;
		}

		/// <summary>
		/// Gets value of a column given its index
		/// </summary>
		public object this[int index] 
		{ 
			get 
			{
				// DBNull is mapped to null, so callers test for null instead of DBNull.Value; a
				// column holding 0 or an empty string is returned as it is.
				if(row.IsNull(index))
					return null;
				return row[index];
			}
			set 
			{
				// The reverse mapping stores null as DBNull.Value, so a value written through this
				// indexer reads back the same way.
				if(value == null)
					row[index] = DBNull.Value;
				else row[index] = value;
			}
		}

		/// <summary>
		/// Gets value of a column or property given the column/property name
		/// </summary>
		public object this[string property] 
		{ 
			get 
			{
				// Lookup order is a public property of the runtime type first, then a
				// parameterless method named Get plus the name; this["UOMDescription"] reaches the
				// virtual property, including any subclass override. Unknown names return null
				// rather than throwing, so a misspelt name looks the same as a null column.
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanRead)
					return info.GetValue(this, null);

				MethodInfo getInfo = GetType().GetMethod("Get" + property, new System.Type[]{});
				if( !(getInfo == null) )
					return getInfo.Invoke( this, null );
				return null;
			}
			set 
			{
				// A property with a setter wins; a property with no setter, such as a read-only
				// key, falls through to the Set-method search.
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanWrite)
				{
					info.SetValue(this, value, null);
					return;
				}

				// The Set method is matched by the runtime type of value, so value must be
				// non-null on this path; when no matching method exists the assignment is silently
				// ignored.
				MethodInfo setInfo = GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
				if( !(setInfo == null) )
					setInfo.Invoke( this, new object[]{ value } );
			}
		}

		/// <summary>
		/// Returns true if the row is deleted
		/// </summary>
		public virtual bool IsDeleted()
		{
			// A deleted row stays in its table until changes are accepted, so a wrapper can
			// outlive the deletion; the column getters below use the same test.
			return row.RowState == DataRowState.Deleted;
		}		
		public virtual string UnitOfMeasureID { 
			get 
			{
				// Reading current values of a deleted DataRow throws, so the getter switches to
				// the Original version, which lets code still read the values of a row it has just
				// deleted.
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("UnitOfMeasureID"))
						return null;
					return (string)row["UnitOfMeasureID"];
				}
				else
				{
					// The null test asks for the Original version explicitly, since the name-only
					// IsNull overload would read the inaccessible current version.
					if(row.IsNull(row.Table.Columns["UnitOfMeasureID"], DataRowVersion.Original))
						return null;
					return (string)row["UnitOfMeasureID", DataRowVersion.Original];
				}
			} 
			set 
			{
				// Writes always go to the current version; unlike the integer indexer, this setter
				// does no explicit null-to-DBNull mapping.
				row["UnitOfMeasureID"] = value;
			} 
		}
		public virtual string UOMDescription { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("UOMDescription"))
						return null;
					return (string)row["UOMDescription"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["UOMDescription"], DataRowVersion.Original))
						return null;
					return (string)row["UOMDescription", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["UOMDescription"] = value;
			} 
		}
		/// <summary>
		/// Cache of wrappers for this unit's child rows; null means not loaded yet, and only
		/// refreshTJProductItems fills it.
		/// </summary>
		TJProductItemCollection _TJProductItems;

		/// <summary>
		/// Rebuilds the cache in place, reusing the same collection object so references handed out
		/// earlier see the new contents. Each call creates fresh TJProductItem wrappers, one per
		/// child row under UnitOfMeasureIDTJProductItem; with no child rows the collection ends up
		/// empty, not null.
		/// </summary>
		internal void refreshTJProductItems()
		{
			if(_TJProductItems== null)
				_TJProductItems= new TJProductItemCollection();
			_TJProductItems.Clear();
			
			DataRow[] subRows = row.GetChildRows("UnitOfMeasureIDTJProductItem");			
			foreach(DataRow subRow in subRows)
			{
				TJProductItem subRecord = new TJProductItem(DataContext, subRow);
				_TJProductItems.Add(subRecord);
			}
			// Parent is assigned only after the collection is filled.
			_TJProductItems.Parent = this;
		}

		public virtual TJProductItemCollection TJProductItems 
		{
			get
			{
				// Loads on first access only; later reads return the cached list even if other
				// code has linked rows through the relation, until a refresh method runs.
				if(_TJProductItems== null)
					refreshTJProductItems();
				return _TJProductItems;
			}
		}

		public virtual int AddTJProductItem(TJProductItem newTJProductItem)
		{
			// The cache is loaded before linking: loaded after SetParentRow, the row would already
			// be a child, be picked up by the refresh, and then be added to the collection a
			// second time.
			if(_TJProductItems== null)
				refreshTJProductItems();
			// Only a row not yet under this parent is re-linked and appended. Re-linking a row
			// that belonged to another unit moves it here, but that unit's cached collection keeps
			// listing it until refreshed.
			if(newTJProductItem.row.GetParentRow(DataSet.Relations["UnitOfMeasureIDTJProductItem"]) != row)
			{
				// SetParentRow copies the parent's key values into the child's foreign key columns
				// of the relation, so the link is stored in the child row itself.
				newTJProductItem.row.SetParentRow(row, DataSet.Relations["UnitOfMeasureIDTJProductItem"]);			
				return _TJProductItems.Add(newTJProductItem);
			}
			// When the row already belongs here, its current position is returned; since refreshes
			// create fresh wrappers, finding this particular object depends on how the collection
			// compares items.
			return _TJProductItems.IndexOf(newTJProductItem);
		}

		public virtual TJProductItem NewTJProductItem()
		{
			if(_TJProductItems== null)
				refreshTJProductItems();
			// The new row takes the TJProductItem table's schema and is added to that table before
			// it is linked, so it is already part of the DataSet when the parent is set.
			TJProductItem newTJProductItem = new TJProductItem(DataContext, DataSet.Tables["TJProductItem"].NewRow());
			DataSet.Tables["TJProductItem"].Rows.Add(newTJProductItem.row);
			// AddTJProductItem links the row and appends the wrapper, so the returned object is
			// already listed in TJProductItems.
			AddTJProductItem(newTJProductItem);
			return newTJProductItem;
		}
	}

	/// <summary> 
	/// Represents a strongly typed in-memory cache of data.
	/// </summary>
	public abstract class UserOrmTemplate : Business 
	{
		internal UserOrmTemplate(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext)
		{ 
			row = ROW;
		}

		/// <summary>
		/// Gets value of a column given its index
		/// </summary>
		public object this[int index] 
		{ 
			get 
			{
				if(row.IsNull(index))
					return null;
				return row[index];
			}
			set 
			{
				if(value == null)
					row[index] = DBNull.Value;
				else row[index] = value;
			}
		}

		/// <summary>
		/// Gets value of a column or property given the column/property name
		/// </summary>
		public object this[string property] 
		{ 
			get 
			{
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanRead)
					return info.GetValue(this, null);

				MethodInfo getInfo = GetType().GetMethod("Get" + property, new System.Type[]{});
				if( !(getInfo == null) )
					return getInfo.Invoke( this, null );
				return null;
			}
			set 
			{
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanWrite)
				{
					info.SetValue(this, value, null);
					return;
				}

				MethodInfo setInfo = GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
				if( !(setInfo == null) )
					setInfo.Invoke( this, new object[]{ value } );
			}
		}

		/// <summary>
		/// Returns true if the row is deleted
		/// </summary>
		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted;
		}		
		/// <summary>
		/// Read-only key with no setter; the value is cast straight to int without a null test, so
		/// the column must hold a value, and a deleted row still reports its original ID.
		/// </summary>
		public virtual int UserID { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
					return (int)row["UserID"];
				else
					return (int)row["UserID", DataRowVersion.Original];
			} 
		}
		public virtual string UserName { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("UserName"))
						return null;
					return (string)row["UserName"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["UserName"], DataRowVersion.Original))
						return null;
					return (string)row["UserName", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["UserName"] = value;
			} 
		}
		public virtual string Password { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("Password"))
						return null;
					return (string)row["Password"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["Password"], DataRowVersion.Original))
						return null;
					return (string)row["Password", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["Password"] = value;
			} 
		}
		/// <summary>
		/// Nullable flag mapped to SqlBoolean: DBNull becomes SqlBoolean.Null, and a stored bool
		/// converts implicitly to SqlBoolean.True or SqlBoolean.False.
		/// </summary>
		public virtual System.Data.SqlTypes.SqlBoolean IsActive { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("IsActive"))
						return System.Data.SqlTypes.SqlBoolean.Null;
					return (bool)row["IsActive"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["IsActive"], DataRowVersion.Original))
						return System.Data.SqlTypes.SqlBoolean.Null;
					return (bool)row["IsActive", DataRowVersion.Original];
				}
			} 
			set 
			{
				// Inverse mapping: SqlBoolean.Null is written as DBNull, otherwise the explicit
				// conversion stores a plain bool in the column.
				if(value.IsNull)
					row["IsActive"] = System.DBNull.Value;
				else row["IsActive"] = (bool)value;
			} 
		}
		public virtual string FirstName { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("FirstName"))
						return null;
					return (string)row["FirstName"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["FirstName"], DataRowVersion.Original))
						return null;
					return (string)row["FirstName", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["FirstName"] = value;
			} 
		}
		public virtual string LastName { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("LastName"))
						return null;
					return (string)row["LastName"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["LastName"], DataRowVersion.Original))
						return null;
					return (string)row["LastName", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["LastName"] = value;
			} 
		}
		public virtual string DisplayName { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("DisplayName"))
						return null;
					return (string)row["DisplayName"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["DisplayName"], DataRowVersion.Original))
						return null;
					return (string)row["DisplayName", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["DisplayName"] = value;
			} 
		}
		public virtual string Initials { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("Initials"))
						return null;
					return (string)row["Initials"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["Initials"], DataRowVersion.Original))
						return null;
					return (string)row["Initials", DataRowVersion.Original];
				}
			} 
			set 
			{
				row["Initials"] = value;
			} 
		}
		/// <summary>
		/// Each child relation of User below keeps its own lazy cache; refreshing one collection
		/// leaves the other four as they were.
		/// </summary>
		ContactInformationCollection _ContactInformations;

		internal void refreshContactInformations()
		{
			if(_ContactInformations== null)
				_ContactInformations= new ContactInformationCollection();
			_ContactInformations.Clear();
			
			// Child rows are found by the relation name UserIDContactInformation, the same
			// relation the Add and New methods link through.
			DataRow[] subRows = row.GetChildRows("UserIDContactInformation");			
			foreach(DataRow subRow in subRows)
			{
				ContactInformation subRecord = new ContactInformation(DataContext, subRow);
				_ContactInformations.Add(subRecord);
			}
			_ContactInformations.Parent = this;
		}

		public virtual ContactInformationCollection ContactInformations 
		{
			get
			{
				if(_ContactInformations== null)
					refreshContactInformations();
				return _ContactInformations;
			}
		}

		public virtual int AddContactInformation(ContactInformation newContactInformation)
		{
			if(_ContactInformations== null)
				refreshContactInformations();
			if(newContactInformation.row.GetParentRow(DataSet.Relations["UserIDContactInformation"]) != row)
			{
				// Linking moves the contact row under this user even if it was under another one;
				// that other user's cached list is not updated.
				newContactInformation.row.SetParentRow(row, DataSet.Relations["UserIDContactInformation"]);			
				return _ContactInformations.Add(newContactInformation);
			}
			return _ContactInformations.IndexOf(newContactInformation);
		}

		public virtual ContactInformation NewContactInformation()
		{
			if(_ContactInformations== null)
				refreshContactInformations();
			ContactInformation newContactInformation = new ContactInformation(DataContext, DataSet.Tables["ContactInformation"].NewRow());
			// The new contact row is added to its table first, then linked to this user through
			// AddContactInformation.
			DataSet.Tables["ContactInformation"].Rows.Add(newContactInformation.row);
			AddContactInformation(newContactInformation);
			return newContactInformation;
		}
		LockCollection _Locks;

		internal void refreshLocks()
		{
			if(_Locks== null)
				_Locks= new LockCollection();
			_Locks.Clear();
			
			// Lock rows under this user are read through the UserIDLock relation; each refresh
			// replaces every wrapper in the list.
			DataRow[] subRows = row.GetChildRows("UserIDLock");			
			foreach(DataRow subRow in subRows)
			{
				Lock subRecord = new Lock(DataContext, subRow);
				_Locks.Add(subRecord);
			}
			_Locks.Parent = this;
		}

		public virtual LockCollection Locks 
		{
			get
			{
				if(_Locks== null)
					refreshLocks();
				return _Locks;
			}
		}

		public virtual int AddLock(Lock newLock)
		{
			if(_Locks== null)
				refreshLocks();
			if(newLock.row.GetParentRow(DataSet.Relations["UserIDLock"]) != row)
			{
				newLock.row.SetParentRow(row, DataSet.Relations["UserIDLock"]);			
				// The wrapper is appended only when the row was not already under this user, which
				// keeps the list free of duplicates made through this method.
				return _Locks.Add(newLock);
			}
			return _Locks.IndexOf(newLock);
		}

		public virtual Lock NewLock()
		{
			if(_Locks== null)
				refreshLocks();
			Lock newLock = new Lock(DataContext, DataSet.Tables["Lock"].NewRow());
			DataSet.Tables["Lock"].Rows.Add(newLock.row);
			AddLock(newLock);
			return newLock;
		}
		PermissionGroupCollection _PermissionGroups;

		internal void refreshPermissionGroups()
		{
			if(_PermissionGroups== null)
				_PermissionGroups= new PermissionGroupCollection();
			_PermissionGroups.Clear();
			
			// Permission groups are children of a user through UserIDPermissionGroup, separately
			// from the assignment rows that also point at permission groups.
			DataRow[] subRows = row.GetChildRows("UserIDPermissionGroup");			
			foreach(DataRow subRow in subRows)
			{
				PermissionGroup subRecord = new PermissionGroup(DataContext, subRow);
				_PermissionGroups.Add(subRecord);
			}
			_PermissionGroups.Parent = this;
		}

		public virtual PermissionGroupCollection PermissionGroups 
		{
			get
			{
				if(_PermissionGroups== null)
					refreshPermissionGroups();
				return _PermissionGroups;
			}
		}

		public virtual int AddPermissionGroup(PermissionGroup newPermissionGroup)
		{
			if(_PermissionGroups== null)
				refreshPermissionGroups();
			if(newPermissionGroup.row.GetParentRow(DataSet.Relations["UserIDPermissionGroup"]) != row)
			{
				newPermissionGroup.row.SetParentRow(row, DataSet.Relations["UserIDPermissionGroup"]);			
				return _PermissionGroups.Add(newPermissionGroup);
			}
			return _PermissionGroups.IndexOf(newPermissionGroup);
		}

		public virtual PermissionGroup NewPermissionGroup()
		{
			if(_PermissionGroups== null)
				refreshPermissionGroups();
			PermissionGroup newPermissionGroup = new PermissionGroup(DataContext, DataSet.Tables["PermissionGroup"].NewRow());
			DataSet.Tables["PermissionGroup"].Rows.Add(newPermissionGroup.row);
			AddPermissionGroup(newPermissionGroup);
			return newPermissionGroup;
		}
		UserPermissionGroupAssignmentCollection _UserPermissionGroupAssignments;

		internal void refreshUserPermissionGroupAssignments()
		{
			if(_UserPermissionGroupAssignments== null)
				_UserPermissionGroupAssignments= new UserPermissionGroupAssignmentCollection();
			_UserPermissionGroupAssignments.Clear();
			
			// Assignment rows whose UserIDUserPermissionGroupAssignment relation points at this
			// row are gathered here; their User property reads the same relation from the other
			// side.
			DataRow[] subRows = row.GetChildRows("UserIDUserPermissionGroupAssignment");			
			foreach(DataRow subRow in subRows)
			{
				UserPermissionGroupAssignment subRecord = new UserPermissionGroupAssignment(DataContext, subRow);
				_UserPermissionGroupAssignments.Add(subRecord);
			}
			_UserPermissionGroupAssignments.Parent = this;
		}

		public virtual UserPermissionGroupAssignmentCollection UserPermissionGroupAssignments 
		{
			get
			{
				if(_UserPermissionGroupAssignments== null)
					refreshUserPermissionGroupAssignments();
				return _UserPermissionGroupAssignments;
			}
		}

		public virtual int AddUserPermissionGroupAssignment(UserPermissionGroupAssignment newUserPermissionGroupAssignment)
		{
			if(_UserPermissionGroupAssignments== null)
				refreshUserPermissionGroupAssignments();
			// An assignment already linked to this user is not re-linked; its existing position is
			// returned instead.
			if(newUserPermissionGroupAssignment.row.GetParentRow(DataSet.Relations["UserIDUserPermissionGroupAssignment"]) != row)
			{
				newUserPermissionGroupAssignment.row.SetParentRow(row, DataSet.Relations["UserIDUserPermissionGroupAssignment"]);			
				return _UserPermissionGroupAssignments.Add(newUserPermissionGroupAssignment);
			}
			return _UserPermissionGroupAssignments.IndexOf(newUserPermissionGroupAssignment);
		}

		public virtual UserPermissionGroupAssignment NewUserPermissionGroupAssignment()
		{
			if(_UserPermissionGroupAssignments== null)
				refreshUserPermissionGroupAssignments();
			UserPermissionGroupAssignment newUserPermissionGroupAssignment = new UserPermissionGroupAssignment(DataContext, DataSet.Tables["UserPermissionGroupAssignment"].NewRow());
			DataSet.Tables["UserPermissionGroupAssignment"].Rows.Add(newUserPermissionGroupAssignment.row);
			AddUserPermissionGroupAssignment(newUserPermissionGroupAssignment);
			return newUserPermissionGroupAssignment;
		}
		UserRoleAssignmentCollection _UserRoleAssignments;

		internal void refreshUserRoleAssignments()
		{
			if(_UserRoleAssignments== null)
				_UserRoleAssignments= new UserRoleAssignmentCollection();
			_UserRoleAssignments.Clear();
			
			// Role assignments follow the same lazy pattern through the UserIDUserRoleAssignment
			// relation.
			DataRow[] subRows = row.GetChildRows("UserIDUserRoleAssignment");			
			foreach(DataRow subRow in subRows)
			{
				UserRoleAssignment subRecord = new UserRoleAssignment(DataContext, subRow);
				_UserRoleAssignments.Add(subRecord);
			}
			_UserRoleAssignments.Parent = this;
		}

		public virtual UserRoleAssignmentCollection UserRoleAssignments 
		{
			get
			{
				if(_UserRoleAssignments== null)
					refreshUserRoleAssignments();
				return _UserRoleAssignments;
			}
		}

		public virtual int AddUserRoleAssignment(UserRoleAssignment newUserRoleAssignment)
		{
			if(_UserRoleAssignments== null)
				refreshUserRoleAssignments();
			if(newUserRoleAssignment.row.GetParentRow(DataSet.Relations["UserIDUserRoleAssignment"]) != row)
			{
				newUserRoleAssignment.row.SetParentRow(row, DataSet.Relations["UserIDUserRoleAssignment"]);			
				return _UserRoleAssignments.Add(newUserRoleAssignment);
			}
			return _UserRoleAssignments.IndexOf(newUserRoleAssignment);
		}

		public virtual UserRoleAssignment NewUserRoleAssignment()
		{
			if(_UserRoleAssignments== null)
				refreshUserRoleAssignments();
			UserRoleAssignment newUserRoleAssignment = new UserRoleAssignment(DataContext, DataSet.Tables["UserRoleAssignment"].NewRow());
			DataSet.Tables["UserRoleAssignment"].Rows.Add(newUserRoleAssignment.row);
			// Because the row was created with no parent, AddUserRoleAssignment always takes the
			// linking branch here and appends the new wrapper.
			AddUserRoleAssignment(newUserRoleAssignment);
			return newUserRoleAssignment;
		}
	}

	/// <summary> 
	/// Represents a strongly typed in-memory cache of data.
	/// </summary>
	public abstract class UserPermissionGroupAssignmentOrmTemplate : Business 
	{
		internal UserPermissionGroupAssignmentOrmTemplate(DataManager dataContext, System.Data.DataRow ROW) : base(dataContext)
		{ 
			row = ROW;
		}

		/// <summary>
		/// Gets value of a column given its index
		/// </summary>
		public object this[int index] 
		{ 
			get 
			{
				if(row.IsNull(index))
					return null;
				return row[index];
			}
			set 
			{
				if(value == null)
					row[index] = DBNull.Value;
				else row[index] = value;
			}
		}

		/// <summary>
		/// Gets value of a column or property given the column/property name
		/// </summary>
		public object this[string property] 
		{ 
			get 
			{
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanRead)
					return info.GetValue(this, null);

				MethodInfo getInfo = GetType().GetMethod("Get" + property, new System.Type[]{});
				if( !(getInfo == null) )
					return getInfo.Invoke( this, null );
				return null;
			}
			set 
			{
				PropertyInfo info = GetType().GetProperty(property);
				if(info!=null && info.CanWrite)
				{
					info.SetValue(this, value, null);
					return;
				}

				MethodInfo setInfo = GetType().GetMethod("Set" + property, new System.Type[]{value.GetType()});
				if( !(setInfo == null) )
					setInfo.Invoke( this, new object[]{ value } );
			}
		}

		/// <summary>
		/// Returns true if the row is deleted
		/// </summary>
		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted;
		}		
		/// <summary>
		/// Read-only integer key, cast without a null test; after deletion it keeps returning the
		/// Original value.
		/// </summary>
		public virtual int UserPermissionGroupAssignmentID { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
					return (int)row["UserPermissionGroupAssignmentID"];
				else
					return (int)row["UserPermissionGroupAssignmentID", DataRowVersion.Original];
			} 
		}
		/// <summary>
		/// Foreign key exposed as SqlInt32 so an unlinked row reads as SqlInt32.Null instead of
		/// failing on the int cast.
		/// </summary>
		public virtual System.Data.SqlTypes.SqlInt32 UserID { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("UserID"))
						return System.Data.SqlTypes.SqlInt32.Null;
					return (int)row["UserID"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["UserID"], DataRowVersion.Original))
						return System.Data.SqlTypes.SqlInt32.Null;
					return (int)row["UserID", DataRowVersion.Original];
				}
			} 
			set 
			{
				// Writing the ID sets the column directly; the User property below reaches the
				// same link through the relation.
				if(value.IsNull)
					row["UserID"] = System.DBNull.Value;
				else row["UserID"] = (int)value;
			} 
		}
		public virtual System.Data.SqlTypes.SqlInt32 PermissionGroupID { 
			get 
			{
				if(row.RowState != DataRowState.Deleted)
				{
					if(row.IsNull("PermissionGroupID"))
						return System.Data.SqlTypes.SqlInt32.Null;
					return (int)row["PermissionGroupID"];
				}
				else
				{
					if(row.IsNull(row.Table.Columns["PermissionGroupID"], DataRowVersion.Original))
						return System.Data.SqlTypes.SqlInt32.Null;
					return (int)row["PermissionGroupID", DataRowVersion.Original];
				}
			} 
			set 
			{
				if(value.IsNull)
					row["PermissionGroupID"] = System.DBNull.Value;
				else row["PermissionGroupID"] = (int)value;
			} 
		}
		/// <summary>
		/// Each read builds a new PermissionGroup wrapper around the parent row, so two reads
		/// return different objects for the same row; null comes back when no parent row is linked.
		/// </summary>
		public virtual PermissionGroup PermissionGroup {
			get {
				// The parent is looked up twice, once by relation object for the test and once by
				// relation name to build the wrapper; both name the same relation.
				if(row.GetParentRow(DataSet.Relations["PermissionGroupIDUserPermissionGroupAssignment"]) != null)
					return new PermissionGroup(DataContext, row.GetParentRow("PermissionGroupIDUserPermissionGroupAssignment"));
				return null;
			}
			set {
				// Assigning null detaches the row from its permission group; a non-null value
				// links it to value.row, which copies that row's key values into this row's
				// foreign key columns of the relation.
				if(value == null)
					row.SetParentRow(null, DataSet.Relations["PermissionGroupIDUserPermissionGroupAssignment"]);
				else row.SetParentRow(value.row,	DataSet.Relations["PermissionGroupIDUserPermissionGroupAssignment"]);
			}
		}		
		/// <summary>
		/// Works like PermissionGroup, through the UserIDUserPermissionGroupAssignment relation
		/// that a User's UserPermissionGroupAssignments collection reads.
		/// </summary>
		public virtual User User {
			get {
				if(row.GetParentRow(DataSet.Relations["UserIDUserPermissionGroupAssignment"]) != null)
					return new User(DataContext, row.GetParentRow("UserIDUserPermissionGroupAssignment"));
				return null;
			}
			set {
				// Changing the link here leaves any cached UserPermissionGroupAssignments
				// collection of the old or new User wrapper unchanged until it is refreshed.
				if(value == null)
					row.SetParentRow(null, DataSet.Relations["UserIDUserPermissionGroupAssignment"]);
				else row.SetParentRow(value.row,	DataSet.Relations["UserIDUserPermissionGroupAssignment"]);
			}
		}		
	}
}
