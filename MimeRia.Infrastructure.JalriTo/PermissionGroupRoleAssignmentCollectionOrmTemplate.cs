/*
 * Provides typed in-memory queries over a collection of PermissionGroupRoleAssignment objects.
 * Each object carries an assignment ID, a PermissionGroupID and a RoleID searched as SqlInt32, and
 * four SqlBoolean flags for read, create, update and delete. Find methods walk the list in its
 * current order and return the first item Match accepts under a CompareType, or null. Filter
 * methods gather every accepted item into a new PermissionGroupRoleAssignmentCollection that
 * shares the same item objects. Sort methods reorder this collection in place and return it.
 * String overloads parse their text first, so bad text throws before any item is examined.
 */
using System;
using System.Xml.Serialization;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// This class contains all business methods for the PermissionGroupRoleAssignment object.
	/// </summary>
	[TypedCollection(typeof(PermissionGroupRoleAssignment))]
	public abstract class PermissionGroupRoleAssignmentCollectionOrmTemplate : CollectionTemplate
    {
        #region Constructors...

        /// <summary>
        /// Hands PermissionGroupRoleAssignment to the base as the element type, the same type the
        /// TypedCollection attribute names.
        /// </summary>
        public  PermissionGroupRoleAssignmentCollectionOrmTemplate() : base(typeof(PermissionGroupRoleAssignment))
        {
        }
        #endregion
        #region List produced ... no FK..

        /// <summary>
        /// Gives position lookup only. The getter casts the stored object back to
        /// PermissionGroupRoleAssignment. The setter always throws NotSupportedException, so
        /// entries are appended with Add and never replaced at an index.
        /// </summary>
        public PermissionGroupRoleAssignment this[int index]
        {
            get { return (MimeRia.Infrastructure.JalriTo.PermissionGroupRoleAssignment)List[index]; }
            set { throw new NotSupportedException("Please use the Add() method."); }
        }

        #endregion

        #region Filter methods...

        /// <summary>
        /// Filters the collection by using an equals comparison to meet the search criteria.
        /// </summary>
        /// <param name="property"></param>
        /// <param name="searchValue"></param>
        /// <returns></returns>
        public PermissionGroupRoleAssignmentCollection FilterBy(string property, object searchValue)
        {
            // Delegates with CompareType.Equals, so FilterBy(p, v) and FilterBy(p, v,
            // CompareType.Equals) give the same items.
            return FilterBy(property, searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Filters the collection looking for a match in the property for the search value.
        /// </summary>
        /// <param name="property"></param>
        /// <param name="searchValue"></param>
        /// <param name="comparer"></param>
        /// <returns></returns>
        public PermissionGroupRoleAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            // Fills a new collection instead of removing non-matches, so this collection stays
            // untouched. The result holds the same item references in source order. Unlike the
            // typed FilterBy<Property> methods, it does not set the result's Parent from this
            // collection.
            PermissionGroupRoleAssignmentCollection tempCol = new PermissionGroupRoleAssignmentCollection();

            foreach (PermissionGroupRoleAssignment permissiongrouproleassignment in this.List)
			{
                // Resolves the property name through the item's string indexer. Any name that
                // indexer accepts can be filtered on, including names with no typed FilterBy
                // method.
                if (Match(comparer, permissiongrouproleassignment[property], searchValue))
				{
                    tempCol.Add(permissiongrouproleassignment);
				}
			}                
            return tempCol;
        }
        #endregion

        #region Sorting methods...

        /// <summary>
        /// Sorts the objects in the collection by a property.
        /// </summary>
        /// <param name="property"></param>
        /// <returns></returns>
        public PermissionGroupRoleAssignmentCollection SortBy(string property)
        {
            // Ascending is used when no direction is given.
            return SortBy(property, SortDirection.Ascending);
        }

        /// <summary>
        /// Sorts the objects in the collection by a property in ascending or descending order.
        /// </summary>
        /// <param name="property"></param>
        /// <param name="sortDirection"></param>
        /// <returns></returns>
        public PermissionGroupRoleAssignmentCollection SortBy(string property, SortDirection sortDirection)
        {
            // Sorts the inner list that every other member reads. Afterwards Find, Filter and the
            // indexer all see the new order, and earlier index positions may refer to different
            // entries.
            InnerList.Sort(new ObjectPropertyComparer(property));

            // Descending order is the ascending result reversed. RoleIDs 4, 1, 9 sort to 1, 4, 9
            // and then become 9, 4, 1.
            if (sortDirection == SortDirection.Descending)
                InnerList.Reverse();

            // Returns the same instance so calls can chain, for example
            // SortBy("RoleID").FilterByPermissionRead(SqlBoolean.True). The cast throws unless the
            // runtime type is a PermissionGroupRoleAssignmentCollection.
            return (PermissionGroupRoleAssignmentCollection)this;
        }

        #endregion
        #region Find methods...

        public PermissionGroupRoleAssignment FindBy(string property, object searchValue) 
        {
            // Defaults the comparer to Equals. The property name goes through the same string
            // indexer used by FilterBy.
            return FindBy(property, searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindBy(string property, object searchValue, CompareType comparer) 
        {
            // Returns the first match in the current order as soon as it is found. An empty
            // collection or no match yields null, so callers must check the result before using
            // it.
            foreach (PermissionGroupRoleAssignment permissiongrouproleassignment in List)
            {
                if (Match(comparer, permissiongrouproleassignment[property], searchValue))
                    return permissiongrouproleassignment;
            }
            return null;
        }
        public int Add(PermissionGroupRoleAssignment newPermissionGroupRoleAssignment)
        {
            // Returns the zero-based position that IList.Add reports for the appended entry.
            return List.Add(newPermissionGroupRoleAssignment);
        }


        public PermissionGroupRoleAssignment FindByPermissionGroupRoleAssignmentID(int searchValue)
        {
            	return FindByPermissionGroupRoleAssignmentID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupRoleAssignmentID(int searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// The search value here is a plain int rather than a SqlInt32, so unlike the group
				// and role searches it cannot be SqlInt32.Null.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionGroupRoleAssignmentID, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupRoleAssignmentID(string searchValue)
        {
        	// Int32.Parse rejects null, empty, non-numeric and out-of-range text with an
        	// exception. "12" searches for 12, while "12a" throws before the list is scanned.
        	return FindByPermissionGroupRoleAssignmentID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupRoleAssignmentID(string searchValue, CompareType comparer)
        {
        	// Parses first and then delegates with the caller's comparer, so a parse failure never
        	// reaches Match.
        	return FindByPermissionGroupRoleAssignmentID(Int32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupID(SqlInt32 searchValue)
        {
            	return FindByPermissionGroupID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupID(SqlInt32 searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// When several assignments carry the same PermissionGroupID, only the first in
				// list order is returned. FilterByPermissionGroupID returns all of them.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionGroupID, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupID(string searchValue)
        {
        	// SqlInt32.Parse maps the text "Null" to SqlInt32.Null and otherwise parses a whole
        	// number, throwing on anything else. "Null" therefore searches for a null group ID.
        	return FindByPermissionGroupID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionGroupID(string searchValue, CompareType comparer)
        {
        	// Parses the text and then delegates with the caller's comparer.
        	return FindByPermissionGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByRoleID(SqlInt32 searchValue)
        {
            	return FindByRoleID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByRoleID(SqlInt32 searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// Runs the same first-match scan keyed on RoleID. With entries whose RoleIDs are
				// 2, 5, 2, a search for 2 returns the first entry, never the third.
				if (Match(comparer, permissionGroupRoleAssignment.RoleID, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByRoleID(string searchValue)
        {
        	return FindByRoleID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByRoleID(string searchValue, CompareType comparer)
        {
        	// Uses SqlInt32.Parse, so "Null" selects SqlInt32.Null and non-numeric text throws.
        	return FindByRoleID(SqlInt32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByPermissionRead(SqlBoolean searchValue)
        {
            	return FindByPermissionRead(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionRead(SqlBoolean searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// The four flag searches compare SqlBoolean values. A search for SqlBoolean.True
				// returns the first entry, in current list order, whose read flag Match accepts
				// against true.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionRead, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionRead(string searchValue)
        {
        	// SqlBoolean.Parse accepts "true" or "false" in any letter case and also integer text,
        	// where any nonzero number means true. So "1" and "True" search for the same value,
        	// and "Null" gives SqlBoolean.Null.
        	return FindByPermissionRead(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionRead(string searchValue, CompareType comparer)
        {
        	return FindByPermissionRead(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByPermissionCreate(SqlBoolean searchValue)
        {
            	return FindByPermissionCreate(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionCreate(SqlBoolean searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// Scans like the read-flag search but on PermissionCreate; the first accepted
				// entry wins and no match gives null.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionCreate, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionCreate(string searchValue)
        {
        	// Parses the text with SqlBoolean.Parse, so text that is neither a boolean word, an
        	// integer nor "Null" throws before the scan.
        	return FindByPermissionCreate(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionCreate(string searchValue, CompareType comparer)
        {
        	return FindByPermissionCreate(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByPermissionUpdate(SqlBoolean searchValue)
        {
            	return FindByPermissionUpdate(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionUpdate(SqlBoolean searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// Scans on PermissionUpdate with the same first-match rule; after a sort, a
				// different entry may be found first.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionUpdate, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionUpdate(string searchValue)
        {
        	// Uses the same string rules as the other flag searches, so "0" means false.
        	return FindByPermissionUpdate(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionUpdate(string searchValue, CompareType comparer)
        {
        	return FindByPermissionUpdate(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignment FindByPermissionDelete(SqlBoolean searchValue)
        {
            	return FindByPermissionDelete(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionDelete(SqlBoolean searchValue, CompareType comparer)
        {

            foreach (PermissionGroupRoleAssignment permissionGroupRoleAssignment in List)
			{
				// Scans on PermissionDelete and returns null when the list is empty or nothing
				// matches.
				if (Match(comparer, permissionGroupRoleAssignment.PermissionDelete, searchValue))
					return permissionGroupRoleAssignment;
			
			}

       		return null;
        }

        public PermissionGroupRoleAssignment FindByPermissionDelete(string searchValue)
        {
        	// Parses and delegates with CompareType.Equals.
        	return FindByPermissionDelete(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignment FindByPermissionDelete(string searchValue, CompareType comparer)
        {
        	return FindByPermissionDelete(SqlBoolean.Parse(searchValue), comparer);
        }
        #endregion
        #region  Filter By<PropertyName>

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupRoleAssignmentID(int searchValue)
        {
  	        return FilterByPermissionGroupRoleAssignmentID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupRoleAssignmentID(int searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionGroupRoleAssignmentID, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            // Gives the subset this collection's Parent, so it reports the same Parent as the
            // collection it was filtered from.
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupRoleAssignmentID(string searchValue)
        {
        	// Parses before delegating, so a bad string throws and no collection is built.
        	return FilterByPermissionGroupRoleAssignmentID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupRoleAssignmentID(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionGroupRoleAssignmentID(Int32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupID(SqlInt32 searchValue)
        {
  	        return FilterByPermissionGroupID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupID(SqlInt32 searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Gathers every assignment with the given PermissionGroupID. With IDs 3, 7, 3 and
		        // a search for 3, the result holds the first and third entries in that order.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionGroupID, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupID(string searchValue)
        {
        	// Uses SqlInt32.Parse, so the text "Null" filters on SqlInt32.Null.
        	return FilterByPermissionGroupID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionGroupID(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByRoleID(SqlInt32 searchValue)
        {
  	        return FilterByRoleID(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByRoleID(SqlInt32 searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Collects all entries for one RoleID. An empty source or no match gives an empty
		        // collection rather than null, which differs from the Find methods.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.RoleID, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByRoleID(string searchValue)
        {
        	// Parses with SqlInt32.Parse and then filters with Equals.
        	return FilterByRoleID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByRoleID(string searchValue, CompareType comparer)
        {
        	return FilterByRoleID(SqlInt32.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionRead(SqlBoolean searchValue)
        {
  	        return FilterByPermissionRead(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionRead(SqlBoolean searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Keeps each entry whose read flag Match accepts. Filters can be chained to narrow
		        // further, for example FilterByRoleID(5).FilterByPermissionRead(SqlBoolean.True),
		        // and each step keeps the source order.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionRead, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionRead(string searchValue)
        {
        	// Uses SqlBoolean.Parse, so "1", "true" and "True" all filter on true.
        	return FilterByPermissionRead(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionRead(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionRead(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionCreate(SqlBoolean searchValue)
        {
  	        return FilterByPermissionCreate(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionCreate(SqlBoolean searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Filters on PermissionCreate with the same rules: a new collection, shared
		        // entries and the copied Parent.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionCreate, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionCreate(string searchValue)
        {
        	// Text that SqlBoolean.Parse cannot read throws before filtering.
        	return FilterByPermissionCreate(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionCreate(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionCreate(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionUpdate(SqlBoolean searchValue)
        {
  	        return FilterByPermissionUpdate(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionUpdate(SqlBoolean searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Filters on PermissionUpdate. This collection is left unchanged, and the subset
		        // keeps the source order.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionUpdate, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionUpdate(string searchValue)
        {
        	// Parses with SqlBoolean.Parse and then filters with Equals.
        	return FilterByPermissionUpdate(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionUpdate(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionUpdate(SqlBoolean.Parse(searchValue), comparer);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionDelete(SqlBoolean searchValue)
        {
  	        return FilterByPermissionDelete(searchValue, CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionDelete(SqlBoolean searchValue, CompareType comparer)
        {
	        PermissionGroupRoleAssignmentCollection tmpCol = new PermissionGroupRoleAssignmentCollection();

	        foreach (PermissionGroupRoleAssignment tmpPermissionGroupRoleAssignment in List)
	        {
		        // Filters on PermissionDelete. Like the other flag filters, it returns a new
		        // collection sharing the same entries and leaves this one unchanged.
		        if (Match(comparer, tmpPermissionGroupRoleAssignment.PermissionDelete, searchValue))
			        tmpCol.Add(tmpPermissionGroupRoleAssignment);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionDelete(string searchValue)
        {
        	// Parses the text and filters with Equals.
        	return FilterByPermissionDelete(SqlBoolean.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupRoleAssignmentCollection FilterByPermissionDelete(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionDelete(SqlBoolean.Parse(searchValue), comparer);
        }
        #endregion
        #region Sort By<PropertyName>
        public PermissionGroupRoleAssignmentCollection SortByPermissionGroupRoleAssignmentID(SortDirection sortDirection)
        {
	        // The property name literal must stay equal to the PermissionGroupRoleAssignmentID
	        // property name; renaming the property would not update this string.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionGroupRoleAssignmentID"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByPermissionGroupID(SortDirection sortDirection)
        {
	        // Sorts in place by PermissionGroupID, so entries of the same group become adjacent.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionGroupID"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByRoleID(SortDirection sortDirection)
        {
	        // Sorts in place by RoleID, and Descending reverses the result.
	        InnerList.Sort(new ObjectPropertyComparer("RoleID"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByPermissionRead(SortDirection sortDirection)
        {
	        // Sorting on a SqlBoolean flag places entries with equal flag values next to each
	        // other. Direction again comes only from reversing the ascending result.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionRead"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByPermissionCreate(SortDirection sortDirection)
        {
	        // Sorts on PermissionCreate; the literal must match that property name.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionCreate"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByPermissionUpdate(SortDirection sortDirection)
        {
	        // Sorts on PermissionUpdate in place and returns this collection.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionUpdate"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }

        public PermissionGroupRoleAssignmentCollection SortByPermissionDelete(SortDirection sortDirection)
        {
	        // Reorders by PermissionDelete. There is no single-argument form, so callers must
	        // always pass a direction.
	        InnerList.Sort(new ObjectPropertyComparer("PermissionDelete"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupRoleAssignmentCollection)this;
        }
        #endregion

    }
}
