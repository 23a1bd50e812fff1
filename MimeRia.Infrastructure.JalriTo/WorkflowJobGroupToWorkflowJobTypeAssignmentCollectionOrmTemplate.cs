using System;
using OrmLib;
using System.Data.SqlTypes;


namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// This object represents a collection of WorkflowJobGroupToWorkflowJobTypeAssignment objects.
    /// </summary>    
    [TypedCollectionAttribute(typeof(WorkflowJobGroupToWorkflowJobTypeAssignment))]
    public abstract class WorkflowJobGroupToWorkflowJobTypeAssignmentCollectionOrmTemplate : CollectionTemplate
    {
        /// <summary>
        /// Hands the element type to the base class so that the untyped base members work with
        /// WorkflowJobGroupToWorkflowJobTypeAssignment items.
        /// </summary>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollectionOrmTemplate()
            : base(typeof(WorkflowJobGroupToWorkflowJobTypeAssignment))
        {
        }

        /// <summary>
        /// Typed indexer for WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        public WorkflowJobGroupToWorkflowJobTypeAssignment this[int index]
        {
            // The cast relies on the typed Add being the way items enter this collection. An
            // out-of-range index is rejected by the underlying list.
            get { return (WorkflowJobGroupToWorkflowJobTypeAssignment)List[index]; }
            // Replacing an item by position is never allowed. Items can only be appended through
            // Add.
            set { throw new NotSupportedException("Please use the Add() method."); }
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection using equality operator
        /// </summary>
        /// <param name="property">Property to filter out on</param>
        /// <param name="searchValue">Exact value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterBy(string property, object searchValue)
        {
            // Equality shortcut for the three-argument FilterBy. The current collection is not
            // changed.
            return this.FilterBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="property">Property to filter out on</param>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>
        /// A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items
        /// </returns>      
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            // A fresh collection is built and filled with the same item references, not copies, so
            // editing an item in the result also changes it here.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection filteredItems = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            // Visits items in their current order, so the result keeps the source's order.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // The property is read by name through the item's string indexer. A wrong name
                // only shows up at run time, and Match applies the comparer.
                if (this.Match(comparer, currentItem[property], searchValue)) filteredItems.Add(currentItem);
            }


            // Unlike the typed FilterByXXX methods, this one does not copy Parent into the result.
            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with the ascending order
        /// </summary>
        /// <param name="property">A string value reprensting the propery's name to sort on</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns> 
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortBy(string property)
        {
            // Shorthand for an ascending sort on the named property.
            return this.SortBy(property, SortDirection.Asc);
        }

        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="property">A string value reprensting the propery's name to sort on</param>
        /// <param name="sortDirection">SortDirection.Asc or SortDirection.Desc</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns> 
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortBy(string property, SortDirection sortDirection)
        {
            // Sorts this collection in place with an ArrayList sort, which is not stable, so the
            // order of equal keys is not kept.
            InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending is the ascending result reversed. For example, ascending [A1, A2, B]
            // becomes [B, A2, A1], so ties are reversed too.
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance. The cast only succeeds when the runtime object is a
            // WorkflowJobGroupToWorkflowJobTypeAssignmentCollection.
            return (WorkflowJobGroupToWorkflowJobTypeAssignmentCollection)this;
        }

        /// <summary>
        /// Finds the first WorkflowJobGroupToWorkflowJobTypeAssignment instance whose property equals the specified value
        /// </summary>
        /// <param name="property">Property to search on</param>
        /// <param name="searchValue">Exact value to match</param>
        /// <returns>The first matching WorkflowJobGroupToWorkflowJobTypeAssignment instance if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindBy(string property, object searchValue)
        {
            // Equality shortcut for the three-argument FindBy.
            return FindBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds the first WorkflowJobGroupToWorkflowJobTypeAssignment instance whose property matches the specified value
        /// </summary>
        /// <param name="property">Property to search on</param>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>The first matching WorkflowJobGroupToWorkflowJobTypeAssignment instance if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindBy(string property, object searchValue, CompareType comparer)
        {
            // Scans in the current order and stops at the first hit, so the result depends on any
            // earlier sort.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                if (this.Match(comparer, currentItem[property], searchValue)) return currentItem;
            }

            // Null when nothing matches or the collection is empty. Callers must check for it.
            return null;
        }

        /// <summary>
        /// Adds an instance of type WorkflowJobGroupToWorkflowJobTypeAssignment to the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="newWorkflowJobGroupToWorkflowJobTypeAssignment">The WorkflowJobGroupToWorkflowJobTypeAssignment instance to add to the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection</param>
        /// <returns>A zero-based index value of the position of the added WorkflowJobGroupToWorkflowJobTypeAssignment instance if the operation was successfull, otherwise -1</returns>
        public int Add(WorkflowJobGroupToWorkflowJobTypeAssignment newWorkflowJobGroupToWorkflowJobTypeAssignment)
        {
            // Appends at the end and returns its zero-based position. For example, the first item
            // added to an empty collection returns 0.
            return List.Add(newWorkflowJobGroupToWorkflowJobTypeAssignment);
        }


        // FindByXXX Methods


        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupToWorkflowJobTypeAssignmentID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int searchValue)
        {
            // Equality shortcut on the primary key.
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupToWorkflowJobTypeAssignmentID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int searchValue, CompareType comparer)
        {
            // The primary key is a plain int here, while the three link keys are SqlInt32 and may
            // hold a SQL null.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // The first match in the current order is returned.
                if (this.Match(comparer, currentItem.WorkflowJobGroupToWorkflowJobTypeAssignmentID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupToWorkflowJobTypeAssignmentID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue)
        {
            // int.Parse throws on null, non-numeric or out-of-range text. No null is returned for
            // bad input.
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupToWorkflowJobTypeAssignmentID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue, CompareType comparer)
        {
            // The text is parsed before searching, so a parse failure throws even on an empty
            // collection.
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobGroupID.
            return FindByWorkflowJobGroupID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupID(SqlInt32 searchValue, CompareType comparer)
        {
            // A job group can be linked to many job types, and only the first link in the current
            // order comes back. Use FilterByWorkflowJobGroupID to get all of them.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // Both sides are SqlInt32, and Match decides how a SQL null compares.
                if (this.Match(comparer, currentItem.WorkflowJobGroupID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupID(string searchValue)
        {
            // SqlInt32.Parse throws on malformed text or values outside the 32-bit range.
            return FindByWorkflowJobGroupID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobGroupID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobGroupID(string searchValue, CompareType comparer)
        {
            // Parses first, then searches with the given comparer.
            return FindByWorkflowJobGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobTypeID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobTypeID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobTypeID.
            return FindByWorkflowJobTypeID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobTypeID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobTypeID(SqlInt32 searchValue, CompareType comparer)
        {
            // Only the first item is returned, although a job type may appear under several groups
            // or workflows.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // The comparison is between SqlInt32 values through Match.
                if (this.Match(comparer, currentItem.WorkflowJobTypeID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobTypeID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobTypeID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FindByWorkflowJobTypeID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowJobTypeID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowJobTypeID(string searchValue, CompareType comparer)
        {
            // Parses first, then searches with the given comparer.
            return FindByWorkflowJobTypeID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowID.
            return FindByWorkflowID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to search on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowID property equal to searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowID(SqlInt32 searchValue, CompareType comparer)
        {
            // Only the first assignment of the workflow is returned. Use FilterByWorkflowID to get
            // every one.
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // The comparison is between SqlInt32 values through Match.
                if (this.Match(comparer, currentItem.WorkflowID, searchValue)) return currentItem;
            }

            return null;
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value.
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>    
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FindByWorkflowID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Finds a WorkflowJobGroupToWorkflowJobTypeAssignment instance matching the specified value
        /// </summary>
        /// <param name="searchValue">Value to serch on</param>
        /// <param name="comparer">Comparison type</param>
        /// <returns>A WorkflowJobGroupToWorkflowJobTypeAssignment instance with its WorkflowID property equal to the specified searchValue if successful, otherwise null</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignment FindByWorkflowID(string searchValue, CompareType comparer)
        {
            // Parses first, then searches with the given comparer.
            return FindByWorkflowID(SqlInt32.Parse(searchValue), comparer);
        }



        // FilterByXXX


        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int searchValue)
        {
            // Equality shortcut on the primary key.
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int searchValue, CompareType comparer)
        {
            // The result is a new collection that shares item references with this one, so the
            // source is left whole.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection filteredItems = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // Any CompareType is allowed, so this can select a range of IDs as well as one
                // exact ID.
                if (this.Match(comparer, currentItem.WorkflowJobGroupToWorkflowJobTypeAssignmentID, searchValue)) filteredItems.Add(currentItem);
            }

            // Copies this collection's Parent so the subset stays tied to the same owner.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue)
        {
            // Throws on null, non-numeric or out-of-range text before any filtering.
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobGroupID.
            return FilterByWorkflowJobGroupID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupID(SqlInt32 searchValue, CompareType comparer)
        {
            // Gathers every link for the group, not just the first one as FindByWorkflowJobGroupID
            // does.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection filteredItems = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // Keeps the source order of the matches. Match applies the comparer to the
                // SqlInt32 values.
                if (this.Match(comparer, currentItem.WorkflowJobGroupID, searchValue)) filteredItems.Add(currentItem);
            }

            // Carries the owner over to the subset.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FilterByWorkflowJobGroupID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobGroupID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowJobGroupID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobTypeID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowJobTypeID.
            return FilterByWorkflowJobTypeID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobTypeID(SqlInt32 searchValue, CompareType comparer)
        {
            // The result is a new collection that shares item references with this one.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection filteredItems = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // Keeps the source order of the matches. Match applies the comparer to the
                // SqlInt32 values.
                if (this.Match(comparer, currentItem.WorkflowJobTypeID, searchValue)) filteredItems.Add(currentItem);
            }

            // Carries the owner over to the subset.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobTypeID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FilterByWorkflowJobTypeID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowJobTypeID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowJobTypeID(SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowID(SqlInt32 searchValue)
        {
            // Equality shortcut on WorkflowID.
            return FilterByWorkflowID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowID(SqlInt32 searchValue, CompareType comparer)
        {
            // The result is a new collection that shares item references with this one.
            WorkflowJobGroupToWorkflowJobTypeAssignmentCollection filteredItems = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();
            foreach (WorkflowJobGroupToWorkflowJobTypeAssignment currentItem in List)
            {
                // Keeps the source order of the matches. Match applies the comparer to the
                // SqlInt32 values.
                if (this.Match(comparer, currentItem.WorkflowID, searchValue)) filteredItems.Add(currentItem);
            }

            // Carries the owner over to the subset.
            filteredItems.Parent = Parent;

            // The result is empty, not null, when nothing matches.
            return filteredItems;
        }

        /// <summary>
        /// Filter the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowID(string searchValue)
        {
            // Throws when the text is not a valid 32-bit integer.
            return FilterByWorkflowID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>
        /// Filter current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="searchValue">Value to match</param>
        /// <param name="comparer">Type of comparison to perform</param>
        /// <returns>A subset of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection containing the filtered items</returns>
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection FilterByWorkflowID(string searchValue, CompareType comparer)
        {
            // Parses first, then filters with the given comparer.
            return FilterByWorkflowID(SqlInt32.Parse(searchValue), comparer);
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SortDirection sortDirection)
        {
            // The property name is a string literal, so renaming the property only fails at run
            // time. The sort is in place and not stable.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupToWorkflowJobTypeAssignmentID"));
            // Descending reverses the ascending order, ties included.
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance, not a sorted copy.
            return (WorkflowJobGroupToWorkflowJobTypeAssignmentCollection)this;
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortByWorkflowJobGroupID(SortDirection sortDirection)
        {
            // In-place sort by the "WorkflowJobGroupID" name. Items in the same group have no
            // guaranteed order.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupID"));
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance for chaining.
            return (WorkflowJobGroupToWorkflowJobTypeAssignmentCollection)this;
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortByWorkflowJobTypeID(SortDirection sortDirection)
        {
            // In-place sort by the "WorkflowJobTypeID" name.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobTypeID"));
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance for chaining.
            return (WorkflowJobGroupToWorkflowJobTypeAssignmentCollection)this;
        }


        /// <summary>
        /// Sort the content of the current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection
        /// </summary>
        /// <param name="sortDirection">Direction to sort</param>
        /// <returns>The current WorkflowJobGroupToWorkflowJobTypeAssignmentCollection with its items sorted</returns>     
        public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection SortByWorkflowID(SortDirection sortDirection)
        {
            // In-place sort by the "WorkflowID" name. To order by workflow and then by group, two
            // unstable sorts in a row will not do it.
            InnerList.Sort(new ObjectPropertyComparer("WorkflowID"));
            if (sortDirection == SortDirection.Desc)
            {
                InnerList.Reverse();
            }
            // Returns this same instance for chaining.
            return (WorkflowJobGroupToWorkflowJobTypeAssignmentCollection)this;
        }

    }
}
