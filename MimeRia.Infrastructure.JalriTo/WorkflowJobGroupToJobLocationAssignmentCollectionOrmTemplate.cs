using System;
using OrmLib;
using System.Data.SqlTypes;


namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// This object represents a collection of WorkflowJobGroupToJobLocationAssignment objects.
    /// </summary>    
    [TypedCollectionAttribute(typeof(WorkflowJobGroupToJobLocationAssignment))]
    public abstract class WorkflowJobGroupToJobLocationAssignmentCollectionOrmTemplate : CollectionTemplate
    {
        /// <summary>
        /// Hands the element type to the base class so that the untyped base members work with
        /// WorkflowJobGroupToJobLocationAssignment items.
        /// </summary>
        public WorkflowJobGroupToJobLocationAssignmentCollectionOrmTemplate()
            : base(typeof(WorkflowJobGroupToJobLocationAssignment))
        {
        }

        /// <summary>
        /// Typed indexer for WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        public WorkflowJobGroupToJobLocationAssignment this[int index]
        {
            // The cast trusts that every stored element is a
            // WorkflowJobGroupToJobLocationAssignment, because the typed Add is the way items
            // enter this collection. An index outside 0..Count-1 is rejected by the underlying
            // list, not here.
            get { return (WorkflowJobGroupToJobLocationAssignment)List[index]; }
            // Replacing an item by position is never allowed, even at a valid index. Items can
            // only be appended through Add.
            set { throw new NotSupportedException("Please use the Add() method."); }
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection using equality operator
        /// </summary>
        /// <param name="property">Property to filter out on</param>
        /// <param name="searchValue">Exact value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterBy(string property, object searchValue)
        {
            // Same as the three-argument overload with CompareType.Equal. The result is a new
            // collection and the current one is not changed.
            return this.FilterBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="property">Property to filter out on</param>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>
        /// A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items
        /// </returns>      
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            // A fresh collection is built so the source keeps all its items. It holds the same
            // item references, not copies, so editing an item in the result also changes it here.
            WorkflowJobGroupToJobLocationAssignmentCollection filteredItems = new WorkflowJobGroupToJobLocationAssignmentCollection();
            // Visits items in their current order, so the result keeps the order the source had,
            // including any earlier SortBy.
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                // The property is read by name through the item's string indexer. A misspelled
                // name is only found at run time, and Match decides how the two values compare
                // under the chosen comparer.
                if (this.Match(comparer, currentItem[property], searchValue)) filteredItems.Add(currentItem);
            }


            // Unlike the typed FilterByXXX methods, this one does not copy Parent into the result.
            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToJobLocationAssignmentCollection with the ascending order
        /// </summary>
        /// <param name="property">A string value reprensting the propery's name to sort on</param>
        /// <returns>The current WorkflowJobGroupToJobLocationAssignmentCollection with its items sorted</returns> 
        public WorkflowJobGroupToJobLocationAssignmentCollection SortBy(string property)
        {
            // Shorthand for an ascending sort on the named property.
            return this.SortBy(property, SortDirection.Asc);
        }

        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="property">A string value reprensting the propery's name to sort on</param>
        /// <param name="sortDirection">SortDirection.Asc or SortDirection.Desc</param>
        /// <returns>The current WorkflowJobGroupToJobLocationAssignmentCollection with its items sorted</returns> 
        public WorkflowJobGroupToJobLocationAssignmentCollection SortBy(string property, SortDirection sortDirection)
        {
            // Sorts this collection in place; no copy is made. The order of items that compare
            // equal is not kept, because an ArrayList sort is not stable.
            InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending is produced by reversing the ascending result. Equal items also come out
            // reversed, for example ascending [A1, A2, B] becomes [B, A2, A1].
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance so calls can be chained. The cast only succeeds when the
            // runtime object is a WorkflowJobGroupToJobLocationAssignmentCollection.
            return (WorkflowJobGroupToJobLocationAssignmentCollection)this;
        }

        /// <summary>
        /// Finds the first WorkflowJobGroupToJobLocationAssignment instance whose property equals the specified value
        /// </summary>
        /// <param name="property">Property to search on</param>
        /// <param name="searchValue">Exact value to match</param>
        /// <returns>The first matching WorkflowJobGroupToJobLocationAssignment instance if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindBy(string property, object searchValue)
        {
            // Equality shortcut for the three-argument FindBy.
            return FindBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds the first WorkflowJobGroupToJobLocationAssignment instance whose property matches the specified value
        /// </summary>
        /// <param name="property">Property to search on</param>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>The first matching WorkflowJobGroupToJobLocationAssignment instance if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindBy(string property, object searchValue, CompareType comparer)
        {
            // Scans in the current order and stops at the first hit. After a sort, a different
            // item may come back for the same search.
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                if (this.Match(comparer, currentItem[property], searchValue)) return currentItem;
            }

            // Null means no item matched, and that includes an empty collection. Callers must
            // check for it before using the result.
            return null;
        }

        /// <summary>
        /// Adds an instance of type WorkflowJobGroupToJobLocationAssignment to the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="newWorkflowJobGroupToJobLocationAssignment">The WorkflowJobGroupToJobLocationAssignment instance to add to the current WorkflowJobGroupToJobLocationAssignmentCollection</param>
        /// <returns>A zero-based index value of the position of the added WorkflowJobGroupToJobLocationAssignment instance if the operation was successfull, otherwise -1</returns>
        public int Add(WorkflowJobGroupToJobLocationAssignment newWorkflowJobGroupToJobLocationAssignment)
        {
            // Appends at the end and returns the zero-based position given by the underlying list.
            // For example, the third item added to an empty collection returns 2.
            return List.Add(newWorkflowJobGroupToJobLocationAssignment);
        }


        // FindByXXX Methods


        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupToJobLocationAssignmentID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(int searchValue)
        {
            // Equality shortcut on the primary key.
            return FindByWorkflowJobGroupToJobLocationAssignmentID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupToJobLocationAssignmentID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(int searchValue, CompareType comparer)
        {
            // This key is a plain int, unlike the SqlInt32 foreign keys below, so it cannot hold a
            // SQL null. The first match in the current order is returned.
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                if (this.Match(comparer, currentItem.WorkflowJobGroupToJobLocationAssignmentID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupToJobLocationAssignmentID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(string searchValue)
        {
            // int.Parse throws on null, non-numeric or out-of-range text, for example
            // "2147483648". No null is returned for bad input.
            return FindByWorkflowJobGroupToJobLocationAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupToJobLocationAssignmentID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(string searchValue, CompareType comparer)
        {
            // The text is parsed before any comparison, so a parse failure throws even when the
            // collection is empty.
            return FindByWorkflowJobGroupToJobLocationAssignmentID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobGroupID.
            return FindByWorkflowJobGroupID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupID(SqlInt32 searchValue, CompareType comparer)
        {
            // Only the first item is returned, although several assignments can share one job
            // group. Use FilterByWorkflowJobGroupID to get them all.
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                // Both sides are SqlInt32, so either side may be SQL null. How a null compares is
                // decided by Match.
                if (this.Match(comparer, currentItem.WorkflowJobGroupID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupID(string searchValue)
        {
            // SqlInt32.Parse reads the text as a 32-bit integer and throws on malformed or
            // out-of-range input.
            return FindByWorkflowJobGroupID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its WorkflowJobGroupID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByWorkflowJobGroupID(string searchValue, CompareType comparer)
        {
            // Parses first, then searches with the given comparer.
            return FindByWorkflowJobGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its JobLocationID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByJobLocationID(SqlInt32 searchValue)
        {
            // Equality shortcut on JobLocationID.
            return FindByJobLocationID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its JobLocationID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByJobLocationID(SqlInt32 searchValue, CompareType comparer)
        {
            // Returns only the first assignment for the location in the current order. Use
            // FilterByJobLocationID to get every one.
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                if (this.Match(comparer, currentItem.JobLocationID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its JobLocationID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByJobLocationID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FindByJobLocationID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToJobLocationAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToJobLocationAssignment instance with its JobLocationID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToJobLocationAssignment FindByJobLocationID(string searchValue, CompareType comparer)
        {
            // Parses first, then searches with the given comparer.
            return FindByJobLocationID(SqlInt32.Parse(searchValue), comparer);
        }



        // FilterByXXX


        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(int searchValue)
        {
            // Equality shortcut. With a unique primary key the result normally holds at most one
            // item.
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(int searchValue, CompareType comparer)
        {
            // The result is a new collection that shares item references with this one.
            WorkflowJobGroupToJobLocationAssignmentCollection filteredItems = new WorkflowJobGroupToJobLocationAssignmentCollection();
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                // The comparer allows range filters, for example all IDs greater than a given
                // value, not only equality.
                if (this.Match(comparer, currentItem.WorkflowJobGroupToJobLocationAssignmentID, searchValue)) filteredItems.Add(currentItem);
            }

            // Copies this collection's Parent so the subset stays attached to the same owner as
            // the source.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(string searchValue)
        {
            // Throws on null, non-numeric or out-of-range text before any filtering.
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobGroupID.
            return FilterByWorkflowJobGroupID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupID(SqlInt32 searchValue, CompareType comparer)
        {
            // Gathers every assignment that matches, not only the first one.
            WorkflowJobGroupToJobLocationAssignmentCollection filteredItems = new WorkflowJobGroupToJobLocationAssignmentCollection();
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                // The comparison is between SqlInt32 values, and Match decides how a SQL null is
                // treated.
                if (this.Match(comparer, currentItem.WorkflowJobGroupID, searchValue)) filteredItems.Add(currentItem);
            }

            // Carries the owner over to the subset, as the other typed filters do.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FilterByWorkflowJobGroupID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByWorkflowJobGroupID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowJobGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByJobLocationID(SqlInt32 searchValue)
        {
            // Equality shortcut on JobLocationID.
            return FilterByJobLocationID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByJobLocationID(SqlInt32 searchValue, CompareType comparer)
        {
            // The result is a new collection that shares item references with this one.
            WorkflowJobGroupToJobLocationAssignmentCollection filteredItems = new WorkflowJobGroupToJobLocationAssignmentCollection();
            foreach (WorkflowJobGroupToJobLocationAssignment currentItem in List)
            {
                // Keeps the original order of the matching items.
                if (this.Match(comparer, currentItem.JobLocationID, searchValue)) filteredItems.Add(currentItem);
            }

            // Carries the owner over to the subset.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByJobLocationID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FilterByJobLocationID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToJobLocationAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToJobLocationAssignmentCollection FilterByJobLocationID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByJobLocationID(SqlInt32.Parse(searchValue), comparer);
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToJobLocationAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToJobLocationAssignmentCollection SortByWorkflowJobGroupToJobLocationAssignmentID(SortDirection sortDirection)
        {
            // The property name is a string literal, so renaming the property on the item type
            // breaks this sort at run time, not at compile time. The sort is in place and not
            // stable.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupToJobLocationAssignmentID"));
            // Descending reverses the ascending order, so ties come out reversed as well.
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance, not a sorted copy.
            return (WorkflowJobGroupToJobLocationAssignmentCollection)this;
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToJobLocationAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToJobLocationAssignmentCollection SortByWorkflowJobGroupID(SortDirection sortDirection)
        {
            // Same in-place pattern, keyed by the "WorkflowJobGroupID" name. Items with equal
            // group IDs have no guaranteed order.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupID"));
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance for chaining.
            return (WorkflowJobGroupToJobLocationAssignmentCollection)this;
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToJobLocationAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToJobLocationAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToJobLocationAssignmentCollection SortByJobLocationID(SortDirection sortDirection)
        {
            // Same in-place pattern, keyed by the "JobLocationID" name.
            InnerList.Sort(new ObjectPropertyComparer("JobLocationID"));
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance for chaining.
            return (WorkflowJobGroupToJobLocationAssignmentCollection)this;
        }

    }
}
