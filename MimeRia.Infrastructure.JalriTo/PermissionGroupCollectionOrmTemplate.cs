/*
 * Gives a typed collection of PermissionGroup objects three kinds of query over its in-memory
 * list. Find methods walk the list and return the first item that Match accepts under a
 * CompareType, or null. Filter methods copy every accepted item into a new
 * PermissionGroupCollection. Sort methods reorder this collection in place and return it. Each
 * typed By<Property> method has an overload that defaults the comparer to Equals and overloads
 * that parse a string into the property's type before delegating. Because sorting changes the
 * shared list, later Find and Filter calls see the sorted order.
 */
using System;
using System.Xml.Serialization;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// This class contains all business methods for the PermissionGroup object.
	/// </summary>
	[TypedCollection(typeof(PermissionGroup))]
	public abstract class PermissionGroupCollectionOrmTemplate : CollectionTemplate
    {
        #region Constructors...

        /// <summary>
        /// Passes PermissionGroup to the base as the element type, the same type named in the
        /// TypedCollection attribute above.
        /// </summary>
        public  PermissionGroupCollectionOrmTemplate() : base(typeof(PermissionGroup))
        {
        }
        #endregion
        #region List produced ... no FK..

        /// <summary>
        /// Gives read-only access by position. The getter casts the stored object back to
        /// PermissionGroup. The setter always throws, so items can only be appended through Add and
        /// never replaced at an index.
        /// </summary>
        public PermissionGroup this[int index]
        {
            get { return (MimeRia.Infrastructure.JalriTo.PermissionGroup)List[index]; }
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
        public PermissionGroupCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Filters the collection looking for a match in the property for the search value.
        /// </summary>
        /// <param name="property"></param>
        /// <param name="searchValue"></param>
        /// <param name="comparer"></param>
        /// <returns></returns>
        public PermissionGroupCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            // Builds a fresh collection and leaves this one unchanged. The result holds the same
            // item references in source order, so edits to an item show through both. Unlike the
            // typed FilterBy<Property> methods, this one does not copy Parent onto the result.
            PermissionGroupCollection tempCol = new PermissionGroupCollection();

            foreach (PermissionGroup permissiongroup in this.List)
			{
                // Reads the value through the item's string-keyed indexer, so property must be a
                // name that indexer accepts. The item's value goes to Match first and the search
                // value second.
                if (Match(comparer, permissiongroup[property], searchValue))
				{
                    tempCol.Add(permissiongroup);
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
        public PermissionGroupCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }

        /// <summary>
        /// Sorts the objects in the collection by a property in ascending or descending order.
        /// </summary>
        /// <param name="property"></param>
        /// <param name="sortDirection"></param>
        /// <returns></returns>
        public PermissionGroupCollection SortBy(string property, SortDirection sortDirection)
        {
            // Sorts the shared inner list in place, so this collection itself is reordered and any
            // positions read earlier through the indexer may now point at different items.
            InnerList.Sort(new ObjectPropertyComparer(property));

            // Descending order is the ascending result reversed. For IDs 2, 7, 4 the sort gives 2,
            // 4, 7 and the reverse gives 7, 4, 2. Items that compare equal end up in the opposite
            // order to the ascending result.
            if (sortDirection == SortDirection.Descending)
                InnerList.Reverse();

            // Returns this same instance rather than a copy, so calls can be chained. The cast
            // needs the runtime object to be a PermissionGroupCollection, otherwise it throws
            // InvalidCastException.
            return (PermissionGroupCollection)this;
        }

        #endregion
        #region Find methods...

        public PermissionGroup FindBy(string property, object searchValue) 
        {
            return FindBy(property, searchValue, CompareType.Equals);
        }

        public PermissionGroup FindBy(string property, object searchValue, CompareType comparer) 
        {
            // Scans in the current list order and stops at the first match, so the result depends
            // on any earlier sort. An empty list or no match gives null rather than an exception.
            foreach (PermissionGroup permissiongroup in List)
            {
                if (Match(comparer, permissiongroup[property], searchValue))
                    return permissiongroup;
            }
            return null;
        }
        public int Add(PermissionGroup newPermissionGroup)
        {
            // IList.Add returns the index at which the item was stored, and callers get that index
            // back.
            return List.Add(newPermissionGroup);
        }


        public PermissionGroup FindByPermissionGroupID(int searchValue)
        {
            	return FindByPermissionGroupID(searchValue, CompareType.Equals);
        }

        public PermissionGroup FindByPermissionGroupID(int searchValue, CompareType comparer)
        {

            foreach (PermissionGroup permissionGroup in List)
			{
				// With list IDs 5, 3, 8 and a search for 3 under Equals, the second item is
				// returned. After SortByPermissionGroupID(Descending) the order is 8, 5, 3, so a
				// comparer other than Equals may now meet a different first match.
				if (Match(comparer, permissionGroup.PermissionGroupID, searchValue))
					return permissionGroup;
			
			}

       		return null;
        }

        public PermissionGroup FindByPermissionGroupID(string searchValue)
        {
        	// Int32.Parse throws on null, non-numeric or out-of-range text such as "abc" or
        	// "99999999999", so the string overloads fail before any item is examined.
        	return FindByPermissionGroupID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroup FindByPermissionGroupID(string searchValue, CompareType comparer)
        {
        	return FindByPermissionGroupID(Int32.Parse(searchValue), comparer);
        }

        public PermissionGroup FindByPermissionGroupName(string searchValue)
        {
            	return FindByPermissionGroupName(searchValue, CompareType.Equals);        
        }

        public PermissionGroup FindByPermissionGroupName(string searchValue, CompareType comparer)
        {

            foreach (PermissionGroup permissionGroup in List)
			{
				if (Match(comparer, permissionGroup.PermissionGroupName, searchValue))
					return permissionGroup;
			
			}

       		return null;
        }

        public PermissionGroup FindByPermissionGroupDescription(string searchValue)
        {
            	return FindByPermissionGroupDescription(searchValue, CompareType.Equals);        
        }

        public PermissionGroup FindByPermissionGroupDescription(string searchValue, CompareType comparer)
        {

            foreach (PermissionGroup permissionGroup in List)
			{
				if (Match(comparer, permissionGroup.PermissionGroupDescription, searchValue))
					return permissionGroup;
			
			}

       		return null;
        }

        public PermissionGroup FindByUserID(SqlInt32 searchValue)
        {
            	return FindByUserID(searchValue, CompareType.Equals);
        }

        public PermissionGroup FindByUserID(SqlInt32 searchValue, CompareType comparer)
        {

            foreach (PermissionGroup permissionGroup in List)
			{
				// UserID is compared as a SqlInt32, so the search value may be SqlInt32.Null;
				// whether such a search finds anything depends on how Match treats null values.
				if (Match(comparer, permissionGroup.UserID, searchValue))
					return permissionGroup;
			
			}

       		return null;
        }

        public PermissionGroup FindByUserID(string searchValue)
        {
        	// SqlInt32.Parse turns the text "Null" into SqlInt32.Null and otherwise parses a whole
        	// number, throwing on anything else.
        	return FindByUserID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroup FindByUserID(string searchValue, CompareType comparer)
        {
        	return FindByUserID(SqlInt32.Parse(searchValue), comparer);
        }
        #endregion
        #region  Filter By<PropertyName>

        public PermissionGroupCollection FilterByPermissionGroupID(int searchValue)
        {
  	        return FilterByPermissionGroupID(searchValue, CompareType.Equals);
        }

        public PermissionGroupCollection FilterByPermissionGroupID(int searchValue, CompareType comparer)
        {
	        // Collects every match rather than only the first. An empty source or no match gives
	        // an empty collection, never null.
	        PermissionGroupCollection tmpCol = new PermissionGroupCollection();

	        foreach (PermissionGroup tmpPermissionGroup in List)
	        {
		        if (Match(comparer, tmpPermissionGroup.PermissionGroupID, searchValue))
			        tmpCol.Add(tmpPermissionGroup);
	        }
            // Copies this collection's Parent onto the subset, so the subset reports the same
            // Parent as the collection it came from.
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupCollection FilterByPermissionGroupID(string searchValue)
        {
        	return FilterByPermissionGroupID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupCollection FilterByPermissionGroupID(string searchValue, CompareType comparer)
        {
        	return FilterByPermissionGroupID(Int32.Parse(searchValue), comparer);
        }

        public PermissionGroupCollection FilterByPermissionGroupName(string searchValue)
        {
   	        return FilterByPermissionGroupName(searchValue, CompareType.Equals);
        }

        public PermissionGroupCollection FilterByPermissionGroupName(string searchValue, CompareType comparer)
        {
	        PermissionGroupCollection tmpCol = new PermissionGroupCollection();

	        foreach (PermissionGroup tmpPermissionGroup in List)
	        {
		        if (Match(comparer, tmpPermissionGroup.PermissionGroupName, searchValue))
			        tmpCol.Add(tmpPermissionGroup);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupCollection FilterByPermissionGroupDescription(string searchValue)
        {
   	        return FilterByPermissionGroupDescription(searchValue, CompareType.Equals);
        }

        public PermissionGroupCollection FilterByPermissionGroupDescription(string searchValue, CompareType comparer)
        {
	        PermissionGroupCollection tmpCol = new PermissionGroupCollection();

	        foreach (PermissionGroup tmpPermissionGroup in List)
	        {
		        if (Match(comparer, tmpPermissionGroup.PermissionGroupDescription, searchValue))
			        tmpCol.Add(tmpPermissionGroup);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupCollection FilterByUserID(SqlInt32 searchValue)
        {
  	        return FilterByUserID(searchValue, CompareType.Equals);
        }

        public PermissionGroupCollection FilterByUserID(SqlInt32 searchValue, CompareType comparer)
        {
	        PermissionGroupCollection tmpCol = new PermissionGroupCollection();

	        foreach (PermissionGroup tmpPermissionGroup in List)
	        {
		        if (Match(comparer, tmpPermissionGroup.UserID, searchValue))
			        tmpCol.Add(tmpPermissionGroup);
	        }
            tmpCol.Parent = this.Parent;
	        return tmpCol;
        }

        public PermissionGroupCollection FilterByUserID(string searchValue)
        {
        	return FilterByUserID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public PermissionGroupCollection FilterByUserID(string searchValue, CompareType comparer)
        {
        	return FilterByUserID(SqlInt32.Parse(searchValue), comparer);
        }
        #endregion
        #region Sort By<PropertyName>
        /// <summary>
        /// The property name is a string literal, so it must be kept equal to the PermissionGroupID
        /// property name if that property is renamed. These typed sorts have no overload without a
        /// direction.
        /// </summary>
        public PermissionGroupCollection SortByPermissionGroupID(SortDirection sortDirection)
        {
	        InnerList.Sort(new ObjectPropertyComparer("PermissionGroupID"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupCollection)this;
        }

        public PermissionGroupCollection SortByPermissionGroupName(SortDirection sortDirection)
        {
	        InnerList.Sort(new ObjectPropertyComparer("PermissionGroupName"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupCollection)this;
        }

        public PermissionGroupCollection SortByPermissionGroupDescription(SortDirection sortDirection)
        {
	        InnerList.Sort(new ObjectPropertyComparer("PermissionGroupDescription"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupCollection)this;
        }

        /// <summary>
        /// Uses the same in-place sort as the others, keyed on UserID. Because the result is this
        /// collection, a filter chained afterwards returns its matches in UserID order.
        /// </summary>
        public PermissionGroupCollection SortByUserID(SortDirection sortDirection)
        {
	        InnerList.Sort(new ObjectPropertyComparer("UserID"));

	        if (sortDirection == SortDirection.Descending)
		        InnerList.Reverse();

	        return (PermissionGroupCollection)this;
        }
        #endregion

    }
}
