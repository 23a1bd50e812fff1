/*
 * Keeps ProcessGroupToProcessAssignment entities in the OrmLib CollectionTemplate base and answers
 * in-memory queries over them. Three keys can be searched: the assignment's own ID, which is typed
 * int, and ProcessGroupID and ProcessID, which are typed SqlInt32. Each key has string overloads,
 * parsed with int.Parse or SqlInt32.Parse to match its type. Finders return the first match in
 * list order, or null. Filters return a new collection holding every match. Sorts reorder this
 * instance in place.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	#region Summary
	/// <summary>
	///     ProcessGroupToProcessAssignment collection.
	/// </summary>
	[TypedCollectionAttribute(typeof(ProcessGroupToProcessAssignment))]
	public abstract class ProcessGroupToProcessAssignmentCollectionOrmTemplate : CollectionTemplate
		{
		/// <summary>
		/// Passes the element type to the base, matching the type given in the
		/// TypedCollectionAttribute.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollectionOrmTemplate() : base(typeof(ProcessGroupToProcessAssignment))
			{
			}
			
		/// <summary>
		/// Reads cast the stored object to ProcessGroupToProcessAssignment. Any write through the
		/// indexer throws, so Add is the only way in.
		/// </summary>
		public ProcessGroupToProcessAssignment this[int index]
			{
			get { return (ProcessGroupToProcessAssignment)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
			}

		public ProcessGroupToProcessAssignmentCollection FilterBy(string property, object searchValue)
			{
			return FilterBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Gets each item's value for the named property through its string indexer and tests it
		/// with the inherited Match. The new collection's Parent is not set here, unlike in the
		/// key-specific filters.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
			ProcessGroupToProcessAssignmentCollection tempCollection = new ProcessGroupToProcessAssignmentCollection();
			
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item[property], searchValue))
					tempCollection.Add(item);
				}
			
			return tempCollection;
			}		
			
		public ProcessGroupToProcessAssignmentCollection SortBy(string property)
			{
			return SortBy(property, SortDirection.Ascending);
			}

        /// <summary>
        /// Sorts the inner list ascending by the named property and reverses it for Descending. It
        /// then returns this instance cast to ProcessGroupToProcessAssignmentCollection, and that
        /// cast throws if the runtime type differs.
        /// </summary>
        public ProcessGroupToProcessAssignmentCollection SortBy(string property, SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupToProcessAssignmentCollection)this;
			}	
						
			public ProcessGroupToProcessAssignment FindBy(string property, object searchValue)
			{
			return FindBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Returns as soon as one item passes, so with duplicate values the current ordering
		/// decides the result. An empty list or no match gives null.
		/// </summary>
		public ProcessGroupToProcessAssignment FindBy(string property, object searchValue, CompareType comparer)
			{
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item[property], searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
	/// <summary>
	/// Returns what List.Add returns for the added assignment.
	/// </summary>
	public int Add(ProcessGroupToProcessAssignment newProcessGroupToProcessAssignment)
			{
			return List.Add(newProcessGroupToProcessAssignment);				
			}
			
		public ProcessGroupToProcessAssignment FindByProcessGroupToProcessAssignmentID(int searchValue)
			{
			return FindByProcessGroupToProcessAssignmentID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// The assignment's own ID is compared as an int. With a non-Equals comparer, the earliest
		/// passing item in the current order is returned.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessGroupToProcessAssignmentID(int searchValue, CompareType comparer)
			{
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessGroupToProcessAssignmentID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// Converts the text with int.Parse, so "12" is searched as 12. Null, non-numeric or
		/// out-of-range text throws before the scan starts.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessGroupToProcessAssignmentID(string searchValue)
			{
			return FindByProcessGroupToProcessAssignmentID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignment FindByProcessGroupToProcessAssignmentID(string searchValue, CompareType comparer)
			{
			return FindByProcessGroupToProcessAssignmentID(int.Parse(searchValue), comparer);
			}
			
		public ProcessGroupToProcessAssignment FindByProcessGroupID(SqlInt32 searchValue)
			{
			return FindByProcessGroupID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// ProcessGroupID is matched as a SqlInt32. An int argument such as 5 converts to SqlInt32
		/// implicitly, so callers can pass plain integers. Only the first matching assignment is
		/// returned, so use FilterByProcessGroupID to get all items with that group ID.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessGroupID(SqlInt32 searchValue, CompareType comparer)
			{
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessGroupID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// Converts the text with SqlInt32.Parse, so "8" becomes SqlInt32 8, and then calls the
		/// SqlInt32 overload.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessGroupID(string searchValue)
			{
			return FindByProcessGroupID(SqlInt32.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignment FindByProcessGroupID(string searchValue, CompareType comparer)
			{
			return FindByProcessGroupID(SqlInt32.Parse(searchValue), comparer);
			}
			
		public ProcessGroupToProcessAssignment FindByProcessID(SqlInt32 searchValue)
			{
			return FindByProcessID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Works like FindByProcessGroupID but against ProcessID. Several assignments can share a
		/// ProcessID value, and this returns only the one earliest in the list.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessID(SqlInt32 searchValue, CompareType comparer)
			{
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// Parses with SqlInt32.Parse and hands the result, with the Equals comparer, to the
		/// SqlInt32 overload.
		/// </summary>
		public ProcessGroupToProcessAssignment FindByProcessID(string searchValue)
			{
			return FindByProcessID(SqlInt32.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignment FindByProcessID(string searchValue, CompareType comparer)
			{
			return FindByProcessID(SqlInt32.Parse(searchValue), comparer);
			}
			
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupToProcessAssignmentID(int searchValue)
			{
			return FilterByProcessGroupToProcessAssignmentID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Gathers every item whose own ID passes the test and copies this collection's Parent onto
		/// the result.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupToProcessAssignmentID(int searchValue, CompareType comparer)
			{
			ProcessGroupToProcessAssignmentCollection tempCollection = new ProcessGroupToProcessAssignmentCollection();
			
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessGroupToProcessAssignmentID, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
			
		/// <summary>
		/// The int.Parse conversion happens first, so invalid text throws and no filtering takes
		/// place.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupToProcessAssignmentID(string searchValue)
			{
			return FilterByProcessGroupToProcessAssignmentID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupToProcessAssignmentID(string searchValue, CompareType comparer)
			{
			return FilterByProcessGroupToProcessAssignmentID(int.Parse(searchValue), comparer);
			}
			
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupID(SqlInt32 searchValue)
			{
			return FilterByProcessGroupID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Returns every assignment whose ProcessGroupID passes the test, in current list order,
		/// and copies Parent across. A group ID that no assignment has gives an empty collection,
		/// not null.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupID(SqlInt32 searchValue, CompareType comparer)
			{
			ProcessGroupToProcessAssignmentCollection tempCollection = new ProcessGroupToProcessAssignmentCollection();
			
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessGroupID, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
			
		/// <summary>
		/// The text becomes a SqlInt32 through SqlInt32.Parse, and the comparer is passed through
		/// unchanged.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupID(string searchValue)
			{
			return FilterByProcessGroupID(SqlInt32.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignmentCollection FilterByProcessGroupID(string searchValue, CompareType comparer)
			{
			return FilterByProcessGroupID(SqlInt32.Parse(searchValue), comparer);
			}

		public ProcessGroupToProcessAssignmentCollection FilterByProcessID(SqlInt32 searchValue)
			{
			return FilterByProcessID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Same pattern as FilterByProcessGroupID, but it tests ProcessID. The result keeps this
		/// collection's Parent.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessID(SqlInt32 searchValue, CompareType comparer)
			{
			ProcessGroupToProcessAssignmentCollection tempCollection = new ProcessGroupToProcessAssignmentCollection();
			
			foreach (ProcessGroupToProcessAssignment item in List)
				{
				if (Match(comparer, item.ProcessID, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
			
		/// <summary>
		/// Parses the text with SqlInt32.Parse and then uses the Equals comparison.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection FilterByProcessID(string searchValue)
			{
			return FilterByProcessID(SqlInt32.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupToProcessAssignmentCollection FilterByProcessID(string searchValue, CompareType comparer)
			{
			return FilterByProcessID(SqlInt32.Parse(searchValue), comparer);
			}
							
		public ProcessGroupToProcessAssignmentCollection SortByProcessGroupToProcessAssignmentID(SortDirection sortDirection)
			{
			// The property name is a literal, so the compiler does not check it against the
			// ProcessGroupToProcessAssignmentID property.
			InnerList.Sort(new ObjectPropertyComparer("ProcessGroupToProcessAssignmentID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupToProcessAssignmentCollection)this;
			}
			
		public ProcessGroupToProcessAssignmentCollection SortByProcessGroupID(SortDirection sortDirection)
			{
			// Sorts on ProcessGroupID in place. After this, assignments that share a group sit
			// next to each other.
			InnerList.Sort(new ObjectPropertyComparer("ProcessGroupID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupToProcessAssignmentCollection)this;
			}
			
		public ProcessGroupToProcessAssignmentCollection SortByProcessID(SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer("ProcessID"));
			
			// Descending reverses the ascending order, so assignments with the same ProcessID also
			// appear in reversed relative order.
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupToProcessAssignmentCollection)this;
			}
		}
	#endregion
}
