/*
 * Provides a typed collection of UserRoleAssignment items on top of OrmLib.CollectionTemplate.
 * Every Find method scans List in order and returns the first item whose value the base Match
 * accepts against the search value, or null. Every Filter method copies each such item into a new
 * UserRoleAssignmentCollection. Every Sort method reorders this collection in place and returns
 * it. Each typed Find and Filter has an overload that defaults to CompareType.Equals and string
 * overloads that parse the text first, so all routes end in the same loop. Sorting and its
 * returned cast require the running instance to be a UserRoleAssignmentCollection.
 */
namespace MimeRia.Infrastructure.JalriTo{
	using System;

	using OrmLib;
	
	/// <summary>
	/// This class is the base class for any <see cref="UserRoleAssignmentCollection"/> implementation. It provides typed methods to add, find, filter and sort the items of the collection.
	/// </summary>
	[OrmLib.TypedCollectionAttribute(typeof(UserRoleAssignment))]
	public abstract class UserRoleAssignmentCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		/// <summary>
		/// Hands typeof(UserRoleAssignment) to the base constructor. The class is abstract, so
		/// instances come from a derived type, and the casts in the Sort methods expect that type
		/// to be UserRoleAssignmentCollection.
		/// </summary>
		public UserRoleAssignmentCollectionOrmTemplate() : base(typeof (UserRoleAssignment)) {}
		/// <summary>
		/// Reads cast the stored object to UserRoleAssignment, so any other kind of object in List
		/// throws InvalidCastException here. Writes by index always throw NotSupportedException, so
		/// existing slots cannot be replaced through this indexer.
		/// </summary>
		public UserRoleAssignment this[int index]
		{
			get { return (UserRoleAssignment) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
 
		/// <summary>
		/// Defaults the comparison to CompareType.Equals and otherwise behaves like the
		/// three-argument FilterBy.
		/// </summary>
		public UserRoleAssignmentCollection FilterBy(string property, object searchValue){
			return FilterBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Returns a new collection of the matching items in their current order and leaves this
		/// collection unchanged. Unlike the typed Filter methods below, it does not copy Parent
		/// onto the result.
		/// </summary>
		public UserRoleAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				// The property is read by name through the item's string indexer. Match receives
				// the item's value first and the search value second. On an empty collection the
				// loop never runs, and an empty result is returned.
				if (Match(comparer, item[property], searchValue)) {
					coll.Add(item);
				}
			}
			return coll;
		}
		public UserRoleAssignmentCollection SortBy(string property){
			return SortBy(property, SortDirection.Ascending);
		}
		/// <summary>
		/// Sorts this collection itself, not a copy, so anyone holding a reference to it sees the
		/// new order. Descending order comes from an ascending sort followed by a full reverse; for
		/// example, keys 3,1,2 become 1,2,3 and then 3,2,1.
		/// </summary>
		public UserRoleAssignmentCollection SortBy(string property, SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			// The cast throws InvalidCastException if the running instance is not a
			// UserRoleAssignmentCollection.
			return (UserRoleAssignmentCollection)this;
		}
		
		public UserRoleAssignment FindBy(string property, object searchValue){
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Returns the first match in list order, so after a Sort call a different item can come
		/// back when several items match. Null means nothing matched, which includes the empty
		/// collection.
		/// </summary>
		public UserRoleAssignment FindBy(string property, object searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item[property], searchValue)) {
					return item;
				}
			}
			return null;
		}
		/// <summary>
		/// Returns the value from List.Add, which under the IList contract is the position of the
		/// new item. With the indexer setter throwing, this is the typed way to insert.
		/// </summary>
		public int Add(UserRoleAssignment newUserRoleAssignment){
			return List.Add(newUserRoleAssignment);
		}
		public UserRoleAssignment FindByUserRoleAssignmentID(int searchValue){
			return FindByUserRoleAssignmentID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Runs the same scan as FindBy but reads UserRoleAssignmentID directly instead of by name,
		/// so the compiler checks the property here.
		/// </summary>
		public UserRoleAssignment FindByUserRoleAssignmentID(int searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.UserRoleAssignmentID, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByUserRoleAssignmentID(string searchValue) {
			// int.Parse turns "42" into 42 before the scan. Null, non-numeric or out-of-range text
			// throws ArgumentNullException, FormatException or OverflowException before any item
			// is examined.
			return FindByUserRoleAssignmentID(int.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByUserRoleAssignmentID(string searchValue, CompareType comparer) {
			return FindByUserRoleAssignmentID(int.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByUserID(System.Data.SqlTypes.SqlInt32 searchValue){
			return FindByUserID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// UserID is a SqlInt32, so both the item's value and the search value reach Match as
		/// SqlInt32 values rather than plain ints.
		/// </summary>
		public UserRoleAssignment FindByUserID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.UserID, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByUserID(string searchValue) {
			// SqlInt32.Parse converts the text before the loop. Text it rejects throws an
			// exception, so a bad string never yields the null that means no item matched.
			return FindByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByUserID(string searchValue, CompareType comparer) {
			return FindByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByRoleID(System.Data.SqlTypes.SqlInt32 searchValue){
			return FindByRoleID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Returns only the first assignment with a matching RoleID. FilterByRoleID gives every
		/// assignment that matches.
		/// </summary>
		public UserRoleAssignment FindByRoleID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.RoleID, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByRoleID(string searchValue) {
			return FindByRoleID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByRoleID(string searchValue, CompareType comparer) {
			return FindByRoleID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByPermissionRead(System.Data.SqlTypes.SqlBoolean searchValue){
			return FindByPermissionRead(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// PermissionRead is a SqlBoolean, so an item may hold SqlBoolean.Null as well as true or
		/// false. How such a value compares is decided by Match.
		/// </summary>
		public UserRoleAssignment FindByPermissionRead(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionRead, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByPermissionRead(string searchValue) {
			// SqlBoolean.Parse turns text such as "true" into SqlBoolean.True before the scan.
			// Text it rejects throws an exception instead of returning null.
			return FindByPermissionRead(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByPermissionRead(string searchValue, CompareType comparer) {
			return FindByPermissionRead(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByPermissionCreate(System.Data.SqlTypes.SqlBoolean searchValue){
			return FindByPermissionCreate(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same first-match scan as the other Find methods, applied to the PermissionCreate flag.
		/// </summary>
		public UserRoleAssignment FindByPermissionCreate(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionCreate, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByPermissionCreate(string searchValue) {
			return FindByPermissionCreate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByPermissionCreate(string searchValue, CompareType comparer) {
			return FindByPermissionCreate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean searchValue){
			return FindByPersmissionUpdate(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same first-match scan, applied to the PersmissionUpdate flag, using the name as the
		/// property declares it.
		/// </summary>
		public UserRoleAssignment FindByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PersmissionUpdate, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByPersmissionUpdate(string searchValue) {
			return FindByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByPersmissionUpdate(string searchValue, CompareType comparer) {
			return FindByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignment FindByPermissionDelete(System.Data.SqlTypes.SqlBoolean searchValue){
			return FindByPermissionDelete(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same first-match scan, applied to the PermissionDelete flag. It returns null when no
		/// item matches or the collection is empty.
		/// </summary>
		public UserRoleAssignment FindByPermissionDelete(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionDelete, searchValue)) {
					return item;
				}
			}
			return null;
		}
		public UserRoleAssignment FindByPermissionDelete(string searchValue) {
			return FindByPermissionDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignment FindByPermissionDelete(string searchValue, CompareType comparer) {
			return FindByPermissionDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByUserRoleAssignmentID(int searchValue){
			return FilterByUserRoleAssignmentID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Collects every item with a matching ID, in list order, into a new collection and leaves
		/// this one unchanged. An empty result means nothing matched.
		/// </summary>
		public UserRoleAssignmentCollection FilterByUserRoleAssignmentID(int searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.UserRoleAssignmentID, searchValue)) {
					coll.Add(item);
				}
			}
			// Carries this collection's Parent over to the result, which the generic FilterBy does
			// not do.
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByUserRoleAssignmentID(string searchValue) {
			return FilterByUserRoleAssignmentID(int.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByUserRoleAssignmentID(string searchValue, CompareType comparer) {
			return FilterByUserRoleAssignmentID(int.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByUserID(System.Data.SqlTypes.SqlInt32 searchValue){
			return FilterByUserID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Gathers every assignment with a matching UserID, for example all role assignments of one
		/// user, and copies Parent onto the result.
		/// </summary>
		public UserRoleAssignmentCollection FilterByUserID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.UserID, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByUserID(string searchValue) {
			return FilterByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByUserID(string searchValue, CompareType comparer) {
			return FilterByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByRoleID(System.Data.SqlTypes.SqlInt32 searchValue){
			return FilterByRoleID(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Gathers every assignment with a matching RoleID into a new collection that shares this
		/// collection's Parent.
		/// </summary>
		public UserRoleAssignmentCollection FilterByRoleID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.RoleID, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByRoleID(string searchValue) {
			return FilterByRoleID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByRoleID(string searchValue, CompareType comparer) {
			return FilterByRoleID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByPermissionRead(System.Data.SqlTypes.SqlBoolean searchValue){
			return FilterByPermissionRead(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Keeps every item whose PermissionRead flag Match accepts against the search value. Items
		/// holding SqlBoolean.Null are judged by Match as well.
		/// </summary>
		public UserRoleAssignmentCollection FilterByPermissionRead(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionRead, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByPermissionRead(string searchValue) {
			return FilterByPermissionRead(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByPermissionRead(string searchValue, CompareType comparer) {
			return FilterByPermissionRead(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByPermissionCreate(System.Data.SqlTypes.SqlBoolean searchValue){
			return FilterByPermissionCreate(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same filter pattern applied to PermissionCreate. The result takes this collection's
		/// Parent.
		/// </summary>
		public UserRoleAssignmentCollection FilterByPermissionCreate(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionCreate, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByPermissionCreate(string searchValue) {
			return FilterByPermissionCreate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByPermissionCreate(string searchValue, CompareType comparer) {
			return FilterByPermissionCreate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean searchValue){
			return FilterByPersmissionUpdate(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same filter pattern applied to PersmissionUpdate. The result takes this collection's
		/// Parent.
		/// </summary>
		public UserRoleAssignmentCollection FilterByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PersmissionUpdate, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByPersmissionUpdate(string searchValue) {
			return FilterByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByPersmissionUpdate(string searchValue, CompareType comparer) {
			return FilterByPersmissionUpdate(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		public UserRoleAssignmentCollection FilterByPermissionDelete(System.Data.SqlTypes.SqlBoolean searchValue){
			return FilterByPermissionDelete(searchValue, CompareType.Equals);
		}
		/// <summary>
		/// Same filter pattern applied to PermissionDelete. An empty collection yields an empty
		/// result that still has Parent set.
		/// </summary>
		public UserRoleAssignmentCollection FilterByPermissionDelete(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer){
			UserRoleAssignmentCollection coll = new UserRoleAssignmentCollection();
			foreach (UserRoleAssignment item in this.List) {
				if (Match(comparer, item.PermissionDelete, searchValue)) {
					coll.Add(item);
				}
			}
			coll.Parent = Parent;
			return coll;
		}
		public UserRoleAssignmentCollection FilterByPermissionDelete(string searchValue) {
			return FilterByPermissionDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equals);
		}
		public UserRoleAssignmentCollection FilterByPermissionDelete(string searchValue, CompareType comparer) {
			return FilterByPermissionDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Works like SortBy but with a fixed property name. There is no overload without a
		/// direction, so callers must pass Ascending or Descending.
		/// </summary>
		public UserRoleAssignmentCollection SortByUserRoleAssignmentID(SortDirection sortDirection){
			// The property is named by a string literal that the compiler does not check, so
			// renaming UserRoleAssignmentID means editing this literal as well.
			InnerList.Sort(new ObjectPropertyComparer("UserRoleAssignmentID"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		public UserRoleAssignmentCollection SortByUserID(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("UserID"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		public UserRoleAssignmentCollection SortByRoleID(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("RoleID"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		public UserRoleAssignmentCollection SortByPermissionRead(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("PermissionRead"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		public UserRoleAssignmentCollection SortByPermissionCreate(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("PermissionCreate"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		public UserRoleAssignmentCollection SortByPersmissionUpdate(SortDirection sortDirection){
			// The literal uses the spelling PersmissionUpdate, matching the property that the Find
			// and Filter methods read.
			InnerList.Sort(new ObjectPropertyComparer("PersmissionUpdate"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
		/// <summary>
		/// Sorts in place and returns this collection, like the other Sort methods, so calls can be
		/// chained.
		/// </summary>
		public UserRoleAssignmentCollection SortByPermissionDelete(SortDirection sortDirection){
			InnerList.Sort(new ObjectPropertyComparer("PermissionDelete"));
			if (sortDirection == SortDirection.Descending) {
				InnerList.Reverse();
			}
			return (UserRoleAssignmentCollection)this;
		}
	}
}
