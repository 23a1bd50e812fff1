/*
 * Wraps rows of an ADO.NET DataSet in typed objects for two tables, AuthorizationPermissionsMap
 * and AuthorizationType, so callers work with properties instead of raw DataRow columns. Every
 * wrapper keeps the row in the inherited row field and reads and writes it directly, so two
 * wrappers over one row share the same data. Reads on a deleted row fall back to the Original
 * version, because the current version of a deleted DataRow cannot be read. The two tables are
 * linked through the relation named AuthorizationTypeIDAuthorizationPermissionsMap, which drives
 * both the parent property on a map and the cached child collection on a type. A typed collection
 * class adds linear find, filter and in-place sort helpers over the map wrappers.
 */
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Text.RegularExpressions;
using System.Reflection;
using System.Xml.Serialization;
using System.Security.Cryptography.X509Certificates;
using System.Collections.Generic;
using System.Data.Common;

using OrmLib;

using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Typed view over one AuthorizationPermissionsMap row: each property reads or writes one
	/// column of the wrapped row, and the Role and AuthorizationType properties follow parent
	/// relations in the same DataSet. Nothing is cached here, so every read sees the row's current
	/// state.
	/// </summary>
	public abstract class AuthorizationPermissionsMapOrmTemplate : Business
	{
		/// <summary>
		/// Stores the DataRow to wrap; the DataManager goes to the base class. Internal, so only
		/// this assembly can wrap a row.
		/// </summary>
		internal AuthorizationPermissionsMapOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
			: base(dataContext)
		{
			this.row = ROW;
		}

		/// <summary>
		/// Gets an attribute from it's ordinal.
		/// </summary>
		public object this[int index]
		{
			// Maps a database null to a C# null, so callers never see DBNull through this indexer.
			// Example: a DBNull in column 2 makes this[2] return null.
			get
			{
				if (row.IsNull(index))
					return null;
				else
					return row[index];
			}
			// The reverse mapping: a null value is stored as DBNull.Value, anything else is stored
			// as given and is left to the DataRow to type-check.
			set
			{
				if (value == null)
					row[index] = DBNull.Value;
				else
					row[index] = value;
			}
		}

		/// <summary>
		/// Gets an attribute from it's name (if a column), otherwise a method.
		/// </summary>
		public object this[string property]
		{
			// Looks first for a public property of that name and then for a parameterless method
			// named "Get" plus the name, returning null if neither exists. Example: this["RoleID"]
			// reads the RoleID property; this["Foo"] calls GetFoo() if there is one. FilterBy in
			// the collection relies on this lookup for every item.
			get
			{
				PropertyInfo prop = GetType().GetProperty(property);
				if (prop != null && prop.CanRead) return prop.GetValue(this, null);
				else
				{
					MethodInfo method = GetType().GetMethod("Get" + property, new Type[] { });
					if (method != null) return method.Invoke(this, null);
				}

				return null;
			}
			// A property counts only when it has a setter; otherwise a "Set" method whose single
			// parameter type equals the runtime type of the value is invoked. Example:
			// AuthorizationPermissionsMapID has no setter, so
			// this["AuthorizationPermissionsMapID"] = 5 looks for
			// SetAuthorizationPermissionsMapID(int) and does nothing if that method is absent.
			// Reflection applies no implicit conversion, so RoleID must be given a SqlInt32, not
			// an int.
			set
			{
				PropertyInfo prop = GetType().GetProperty(property);
				if (prop != null && prop.CanWrite) prop.SetValue(this, value, null);
				else
				{
					MethodInfo method = GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
					if (method != null) method.Invoke(this, new object[] { value });
				}
			}
		}

		/// <summary>
		/// Called to determine if this object has been deleted in the database.
		/// Any property or method should NOT be called if this returns true.
		/// </summary>
		public virtual bool IsDeleted()
		{
			// Only the Deleted state counts: once a deletion has been accepted the row becomes
			// Detached, and this then returns false.
			return row.RowState == DataRowState.Deleted;
		}

		#region Properties

		/// <summary>
		/// Gets the AuthorizationPermissionsMapID.  [Primary Key]
		/// </summary>
		public virtual int AuthorizationPermissionsMapID
		{
			get
			{
				// The key has no setter. A deleted row throws on current-version access, so the
				// Original version is read instead.
				if (row.RowState != DataRowState.Deleted)
					return (int)row["AuthorizationPermissionsMapID"];
				else
					return (int)row["AuthorizationPermissionsMapID", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
		}

		/// <summary>
		/// Gets or sets the RoleID.  [Null=True]
		/// </summary>
		public virtual SqlInt32 RoleID
		{
			get
			{
				// Nullable integer columns come back as SqlInt32, with SqlInt32.Null for a
				// database null, so no C# null ever reaches an int cast. The same check is
				// repeated against the Original version when the row is deleted.
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("RoleID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)row["RoleID"]);
				else
					if (row.IsNull(row.Table.Columns["RoleID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)row["RoleID", DataRowVersion.Original]); //if the object was deleted, return the original value
			}
			set
			{
				// SqlInt32.Null is written as DBNull.Value; any other value is unwrapped to a
				// plain int before it is stored.
				if (value.IsNull)
					row["RoleID"] = DBNull.Value;
				else
					row["RoleID"] = value.Value;
			}
		}

		/// <summary>
		/// Gets or sets the AuthorizationTypeID.  [Null=True]
		/// </summary>
		public virtual SqlInt32 AuthorizationTypeID
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("AuthorizationTypeID"))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)row["AuthorizationTypeID"]);
				else
					if (row.IsNull(row.Table.Columns["AuthorizationTypeID"], DataRowVersion.Original))
						return SqlInt32.Null;
					else
						return new SqlInt32((int)row["AuthorizationTypeID", DataRowVersion.Original]); //if the object was deleted, return the original value
			}
			set
			{
				if (value.IsNull)
					row["AuthorizationTypeID"] = DBNull.Value;
				else
					row["AuthorizationTypeID"] = value.Value;
			}
		}

		/// <summary>
		/// Gets or sets the AttributeName.  [Null=True]
		/// </summary>
		public virtual string AttributeName
		{
			get
			{
				// String columns return null for a database null; the same pattern repeats for
				// PropertyKey, PropertyValue and CRUDPermission below.
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("AttributeName"))
						return null;
					else
						return (string)row["AttributeName"];
				else
					if (row.IsNull(row.Table.Columns["AttributeName"], DataRowVersion.Original))
						return null;
					else
						return (string)row["AttributeName", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
			set
			{
				// The value is assigned as given, with no separate null branch, unlike the
				// SqlInt32 setters above.
				row["AttributeName"] = value;
			}
		}

		/// <summary>
		/// Gets or sets the PropertyKey.  [Null=True]
		/// </summary>
		public virtual string PropertyKey
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("PropertyKey"))
						return null;
					else
						return (string)row["PropertyKey"];
				else
					if (row.IsNull(row.Table.Columns["PropertyKey"], DataRowVersion.Original))
						return null;
					else
						return (string)row["PropertyKey", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
			set
			{
				row["PropertyKey"] = value;
			}
		}

		/// <summary>
		/// Gets or sets the PropertyValue.  [Null=True]
		/// </summary>
		public virtual string PropertyValue
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("PropertyValue"))
						return null;
					else
						return (string)row["PropertyValue"];
				else
					if (row.IsNull(row.Table.Columns["PropertyValue"], DataRowVersion.Original))
						return null;
					else
						return (string)row["PropertyValue", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
			set
			{
				row["PropertyValue"] = value;
			}
		}

		/// <summary>
		/// Gets or sets the CRUDPermission.  [Null=True]
		/// </summary>
		public virtual string CRUDPermission
		{
			get
			{
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("CRUDPermission"))
						return null;
					else
						return (string)row["CRUDPermission"];
				else
					if (row.IsNull(row.Table.Columns["CRUDPermission"], DataRowVersion.Original))
						return null;
					else
						return (string)row["CRUDPermission", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
			set
			{
				row["CRUDPermission"] = value;
			}
		}

		#endregion

		#region ChildRelations

		public virtual AuthorizationType AuthorizationType
		{
			get
			{
				// Looks the parent row up through the named relation and builds a fresh wrapper
				// around it on each read, so two reads return different AuthorizationType
				// instances over one row. Null means no matching parent row.
				if (row.GetParentRow(DataSet.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"]) != null)
					return new AuthorizationType(DataContext, row.GetParentRow("AuthorizationTypeIDAuthorizationPermissionsMap"));
				else
					return null;
			}
			set
			{
				// Passing null detaches the row from its parent through the relation; otherwise
				// the parent's wrapped row is linked, which sets the foreign key column in this
				// row.
				if (value == null)
					row.SetParentRow((DataRow)null, DataSet.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"]);
				else
					row.SetParentRow(value.row, DataSet.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"]);
			}
		}

		public virtual Role Role
		{
			get
			{
				// Same pattern as AuthorizationType, over the relation to the Role table.
				if (row.GetParentRow(DataSet.Relations["RoleIDAuthorizationPermissionsMap"]) != null)
					return new Role(DataContext, row.GetParentRow("RoleIDAuthorizationPermissionsMap"));
				else
					return null;
			}
			set
			{
				if (value == null)
					row.SetParentRow((DataRow)null, DataSet.Relations["RoleIDAuthorizationPermissionsMap"]);
				else
					row.SetParentRow(value.row, DataSet.Relations["RoleIDAuthorizationPermissionsMap"]);
			}
		}

		#endregion
	}

	/// <summary>
	/// Concrete map type that collections and the AuthorizationType parent create. Its constructor
	/// assigns the same row the base constructor already stored.
	/// </summary>
	public class AuthorizationPermissionsMap : AuthorizationPermissionsMapOrmTemplate
	{
		internal AuthorizationPermissionsMap(DataManager dataContext, System.Data.DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}

    /// <summary>
    /// Base for a list of map wrappers. Every find and filter is a linear scan in list order, and
    /// the sorts reorder this instance in place.
    /// </summary>
    [TypedCollection(typeof(AuthorizationPermissionsMap))]
	public abstract class AuthorizationPermissionsMapCollectionOrmTemplate : CollectionTemplate
	{
		public AuthorizationPermissionsMapCollectionOrmTemplate() : base(typeof(AuthorizationPermissionsMap))
		{
		}

		public AuthorizationPermissionsMap this[int index]
		{
			// Reads by position; replacing an item through the indexer is refused, so new items go
			// through Add.
			get { return (AuthorizationPermissionsMap)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		public AuthorizationPermissionsMapCollection FilterBy(string property, object searchValue)
		{
			// Equality is the default comparison for every find and filter overload that omits a
			// CompareType.
			return this.FilterBy(property, searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			// Reads each item's value through the string indexer, so any property or Get-method
			// name works here. The result is a new collection holding the same wrapper instances,
			// not copies.
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj[property], searchValue))
					collection.Add(obj);
			}
			return collection;
		}

		public AuthorizationPermissionsMapCollection SortBy(string property)
		{
			return this.SortBy(property, SortDirection.Ascending);
		}

		public AuthorizationPermissionsMapCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts this list in place and returns it, so the caller's collection is reordered
			// too. Descending is an ascending sort followed by a reverse. Example: IDs 3, 1, 2
			// sort to 1, 2, 3 and reverse to 3, 2, 1. The cast requires the instance to be an
			// AuthorizationPermissionsMapCollection.
			this.InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMap FindBy(string property, object searchValue)
		{
			return this.FindBy(property, searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				// Returns the first match in list order and null when nothing matches, so later
				// duplicates are never reached.
				if (this.Match(comparer, obj[property], searchValue)) return obj;
			}
			return null;
		}

		public int Add(AuthorizationPermissionsMap newAuthorizationPermissionsMap)
		{
			// Returns the index the item got in the list; no check is made for items already
			// present.
			return List.Add(newAuthorizationPermissionsMap);
		}

		public AuthorizationPermissionsMap FindByAuthorizationPermissionsMapID(int searchValue)
		{
			return this.FindByAuthorizationPermissionsMapID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByAuthorizationPermissionsMapID(int searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				// Compares the typed key property directly, avoiding the reflection lookup
				// FilterBy and FindBy use.
				if (this.Match(comparer, obj.AuthorizationPermissionsMapID, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByAuthorizationPermissionsMapID(string searchValue)
		{
			// The string overloads parse before searching. Example: "12" becomes 12; a string that
			// is not an integer throws FormatException before the scan starts.
			return this.FindByAuthorizationPermissionsMapID(int.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByAuthorizationPermissionsMapID(string searchValue, CompareType comparer)
		{
			return this.FindByAuthorizationPermissionsMapID(int.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMap FindByRoleID(SqlInt32 searchValue)
		{
			return this.FindByRoleID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByRoleID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				// SqlInt32 values, including SqlInt32.Null, are handed to Match unchanged, so how
				// a null column compares is decided there.
				if (this.Match(comparer, obj.RoleID, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByRoleID(string searchValue)
		{
			// Parses the text to SqlInt32 first, so a malformed string throws before the list is
			// scanned.
			return this.FindByRoleID(SqlInt32.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByRoleID(string searchValue, CompareType comparer)
		{
			return this.FindByRoleID(SqlInt32.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMap FindByAuthorizationTypeID(SqlInt32 searchValue)
		{
			return this.FindByAuthorizationTypeID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByAuthorizationTypeID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.AuthorizationTypeID, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByAuthorizationTypeID(string searchValue)
		{
			return this.FindByAuthorizationTypeID(SqlInt32.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByAuthorizationTypeID(string searchValue, CompareType comparer)
		{
			return this.FindByAuthorizationTypeID(SqlInt32.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMap FindByAttributeName(string searchValue)
		{
			return this.FindByAttributeName(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByAttributeName(string searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				// String comparisons go through the same Match call; a null AttributeName is
				// passed as null.
				if (this.Match(comparer, obj.AttributeName, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByPropertyKey(string searchValue)
		{
			return this.FindByPropertyKey(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByPropertyKey(string searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.PropertyKey, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByPropertyValue(string searchValue)
		{
			return this.FindByPropertyValue(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByPropertyValue(string searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.PropertyValue, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMap FindByCRUDPermission(string searchValue)
		{
			return this.FindByCRUDPermission(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMap FindByCRUDPermission(string searchValue, CompareType comparer)
		{
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.CRUDPermission, searchValue)) return obj;
			}
			return null;
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationPermissionsMapID(int searchValue)
		{
			return this.FilterByAuthorizationPermissionsMapID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationPermissionsMapID(int searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				// Collects every matching wrapper, unlike FindBy which stops at the first.
				if (this.Match(comparer, obj.AuthorizationPermissionsMapID, searchValue))
					collection.Add(obj);
			}
			// Copies the source collection's Parent to the result, so a filtered set of a type's
			// maps keeps that type as its parent.
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationPermissionsMapID(string searchValue)
		{
			return this.FilterByAuthorizationPermissionsMapID(int.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationPermissionsMapID(string searchValue, CompareType comparer)
		{
			return this.FilterByAuthorizationPermissionsMapID(int.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMapCollection FilterByRoleID(SqlInt32 searchValue)
		{
			return this.FilterByRoleID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByRoleID(SqlInt32 searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.RoleID, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByRoleID(string searchValue)
		{
			return this.FilterByRoleID(SqlInt32.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByRoleID(string searchValue, CompareType comparer)
		{
			return this.FilterByRoleID(SqlInt32.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationTypeID(SqlInt32 searchValue)
		{
			return this.FilterByAuthorizationTypeID(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationTypeID(SqlInt32 searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.AuthorizationTypeID, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationTypeID(string searchValue)
		{
			return this.FilterByAuthorizationTypeID(SqlInt32.Parse(searchValue), CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByAuthorizationTypeID(string searchValue, CompareType comparer)
		{
			return this.FilterByAuthorizationTypeID(SqlInt32.Parse(searchValue), comparer);
		}

		public AuthorizationPermissionsMapCollection FilterByAttributeName(string searchValue)
		{
			return this.FilterByAttributeName(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByAttributeName(string searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.AttributeName, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByPropertyKey(string searchValue)
		{
			return this.FilterByPropertyKey(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByPropertyKey(string searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.PropertyKey, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByPropertyValue(string searchValue)
		{
			return this.FilterByPropertyValue(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByPropertyValue(string searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.PropertyValue, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection FilterByCRUDPermission(string searchValue)
		{
			return this.FilterByCRUDPermission(searchValue, CompareType.Equals);
		}

		public AuthorizationPermissionsMapCollection FilterByCRUDPermission(string searchValue, CompareType comparer)
		{
			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();
			foreach (AuthorizationPermissionsMap obj in List)
			{
				if (this.Match(comparer, obj.CRUDPermission, searchValue))
					collection.Add(obj);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public AuthorizationPermissionsMapCollection SortByAuthorizationPermissionsMapID(SortDirection sortDirection)
		{
			// Fixed-property versions of SortBy: the same in-place sort and optional reverse, with
			// the property name written in.
			this.InnerList.Sort(new ObjectPropertyComparer("AuthorizationPermissionsMapID"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByRoleID(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("RoleID"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByAuthorizationTypeID(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("AuthorizationTypeID"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByAttributeName(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("AttributeName"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByPropertyKey(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("PropertyKey"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByPropertyValue(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("PropertyValue"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}

		public AuthorizationPermissionsMapCollection SortByCRUDPermission(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("CRUDPermission"));
			if (sortDirection == SortDirection.Descending)
				this.InnerList.Reverse();
			return (AuthorizationPermissionsMapCollection)this;
		}
	}

	public class AuthorizationPermissionsMapCollection : AuthorizationPermissionsMapCollectionOrmTemplate
	{
		public AuthorizationPermissionsMapCollection()
		{
		}
	}

	public abstract class AuthorizationTypeOrmTemplate : Business
	{
		/// <summary>
		/// Lazily built cache of this type's child maps; null means not loaded yet. Changes to the
		/// child rows made elsewhere in the DataSet show up only after the next refresh.
		/// </summary>
		private AuthorizationPermissionsMapCollection _AuthorizationPermissionsMaps;

		/// <summary>
		/// Same wrapping as the map constructor: the row is kept and the DataManager goes to the
		/// base class.
		/// </summary>
		internal AuthorizationTypeOrmTemplate(DataManager dataContext, System.Data.DataRow ROW)
			: base(dataContext)
		{
			this.row = ROW;
		}

		/// <summary>
		/// Gets an attribute from it's ordinal.
		/// </summary>
		public object this[int index]
		{
			get
			{
				if (row.IsNull(index))
					return null;
				else
					return row[index];
			}
			set
			{
				if (value == null)
					row[index] = DBNull.Value;
				else
					row[index] = value;
			}
		}

		/// <summary>
		/// Gets an attribute from it's name (if a column), otherwise a method.
		/// </summary>
		public object this[string property]
		{
			get
			{
				PropertyInfo prop = GetType().GetProperty(property);
				if (prop != null && prop.CanRead) return prop.GetValue(this, null);
				else
				{
					MethodInfo method = GetType().GetMethod("Get" + property, new Type[] { });
					if (method != null) return method.Invoke(this, null);
				}

				return null;
			}
			set
			{
				PropertyInfo prop = GetType().GetProperty(property);
				if (prop != null && prop.CanWrite) prop.SetValue(this, value, null);
				else
				{
					MethodInfo method = GetType().GetMethod("Set" + property, new Type[] { value.GetType() });
					if (method != null) method.Invoke(this, new object[] { value });
				}
			}
		}

		/// <summary>
		/// Called to determine if this object has been deleted in the database.
		/// Any property or method should NOT be called if this returns true.
		/// </summary>
		public virtual bool IsDeleted()
		{
			return row.RowState == DataRowState.Deleted;
		}

		#region Properties

		/// <summary>
		/// Gets the AuthorizationTypeID.  [Primary Key]
		/// </summary>
		public virtual int AuthorizationTypeID
		{
			// Read-only key; uses the Original version when the row is deleted, as the map key
			// does.
			get
			{
				if (row.RowState != DataRowState.Deleted)
					return (int)row["AuthorizationTypeID"];
				else
					return (int)row["AuthorizationTypeID", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
		}

		/// <summary>
		/// Gets or sets the AuthorizationTypeName.  [Null=True]
		/// </summary>
		public virtual string AuthorizationTypeName
		{
			get
			{
				// Returns null for a database null, and reads the Original version for a deleted
				// row.
				if (row.RowState != DataRowState.Deleted)
					if (row.IsNull("AuthorizationTypeName"))
						return null;
					else
						return (string)row["AuthorizationTypeName"];
				else
					if (row.IsNull(row.Table.Columns["AuthorizationTypeName"], DataRowVersion.Original))
						return null;
					else
						return (string)row["AuthorizationTypeName", DataRowVersion.Original]; //if the object was deleted, return the original value
			}
			set
			{
				row["AuthorizationTypeName"] = value;
			}
		}

		#endregion

		#region ChildRelations

		internal void refreshAuthorizationPermissionsMaps()
		{
			// Creates the cache on first use and empties it, then refills it, so after a call it
			// matches exactly the current child rows.
			if (_AuthorizationPermissionsMaps == null) _AuthorizationPermissionsMaps = new AuthorizationPermissionsMapCollection();
			_AuthorizationPermissionsMaps.Clear();
			// Child rows come from the same relation that the map's AuthorizationType property
			// uses in the other direction.
			DataRow[] rows = this.row.GetChildRows("AuthorizationTypeIDAuthorizationPermissionsMap");

			AuthorizationPermissionsMap r;
			foreach (DataRow row in rows)
			{
				// Each child row gets a new wrapper, so wrappers taken from an earlier load are
				// not the instances in the refreshed list.
				r = new AuthorizationPermissionsMap(DataContext, row);
				_AuthorizationPermissionsMaps.Add(r);
			}
			// Marks this type as the owner of the collection; filters on the collection carry this
			// Parent forward.
			_AuthorizationPermissionsMaps.Parent = this;
		}

		public virtual AuthorizationPermissionsMapCollection AuthorizationPermissionsMaps
		{
			get
			{
				// First access loads the children; later reads return the cached list without
				// going back to the rows.
				if (_AuthorizationPermissionsMaps == null) refreshAuthorizationPermissionsMaps();
				return _AuthorizationPermissionsMaps;
			}
		}

		public virtual int AddAuthorizationPermissionsMap(AuthorizationPermissionsMap newAuthorizationPermissionsMap)
		{
			if (_AuthorizationPermissionsMaps == null) refreshAuthorizationPermissionsMaps();
			// If the map already belongs to this type, nothing is relinked and the index of that
			// instance in the cache is returned.
			if (newAuthorizationPermissionsMap.row.GetParentRow(DataSet.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"]) == row)
				return _AuthorizationPermissionsMaps.IndexOf(newAuthorizationPermissionsMap);
			else
				newAuthorizationPermissionsMap.row.SetParentRow(this.row, DataSet.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"]);
			// Otherwise the row has just been reparented to this type, and the wrapper is appended
			// to the cache, with its new index returned.
			return _AuthorizationPermissionsMaps.Add(newAuthorizationPermissionsMap);
		}

		public virtual AuthorizationPermissionsMap NewAuthorizationPermissionsMap()
		{
			if (_AuthorizationPermissionsMaps == null) refreshAuthorizationPermissionsMaps();
			// A new row is created from the AuthorizationPermissionsMap table and added to its
			// Rows before being linked to this type, so it is attached to the table when its
			// parent is set. Its key and other columns hold whatever defaults the table supplies.
			AuthorizationPermissionsMap newAuthorizationPermissionsMap = new AuthorizationPermissionsMap(DataContext, DataSet.Tables["AuthorizationPermissionsMap"].NewRow());
			DataSet.Tables["AuthorizationPermissionsMap"].Rows.Add(newAuthorizationPermissionsMap.row);
			this.AddAuthorizationPermissionsMap(newAuthorizationPermissionsMap);
			return newAuthorizationPermissionsMap;
		}
		#endregion
	}

	/// <summary>
	/// Concrete type that the map's AuthorizationType property creates. Its constructor assigns the
	/// same row the base constructor already stored.
	/// </summary>
	public class AuthorizationType : AuthorizationTypeOrmTemplate
	{
		internal AuthorizationType(DataManager dataContext, System.Data.DataRow ROW)
			: base(dataContext, ROW)
		{
			this.row = ROW;
		}
	}
}
