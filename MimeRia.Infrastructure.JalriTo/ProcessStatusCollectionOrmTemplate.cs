/*
 * Keeps ProcessStatus entities in the OrmLib CollectionTemplate base and offers in-memory
 * searches, filters and sorts over them. Every search passes through the inherited Match with a
 * CompareType, which is CompareType.Equals whenever the caller gives none. Find methods return the
 * first matching status in list order, or null. Filter methods return a new
 * ProcessStatusCollection holding all matches. Sort methods rearrange this instance and return it.
 * ProcessStatusID is an int, and string inputs for it go through int.Parse.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	#region Summary
	/// <summary>
	///     ProcessStatus collection.
	/// </summary>
	[TypedCollectionAttribute(typeof(ProcessStatus))]
	public abstract class ProcessStatusCollectionOrmTemplate : CollectionTemplate
		{
		/// <summary>
		/// Gives typeof(ProcessStatus) to the base constructor, the same type named in the
		/// attribute.
		/// </summary>
		public ProcessStatusCollectionOrmTemplate() : base(typeof(ProcessStatus))
			{
			}
			
		/// <summary>
		/// The getter casts to ProcessStatus. Assigning through the indexer always throws
		/// NotSupportedException, which leaves Add as the way to insert a status.
		/// </summary>
		public ProcessStatus this[int index]
			{
			get { return (ProcessStatus)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
			}

		public ProcessStatusCollection FilterBy(string property, object searchValue)
			{
			return FilterBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Pulls the named property from each status through its string indexer and keeps the
		/// statuses that match. An empty collection yields an empty result. The result's Parent is
		/// not assigned here, in contrast with FilterByProcessStatusID and
		/// FilterByProcessStatusName.
		/// </summary>
		public ProcessStatusCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
			ProcessStatusCollection tempCollection = new ProcessStatusCollection();
			
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item[property], searchValue))
					tempCollection.Add(item);
				}
			
			return tempCollection;
			}		
			
		public ProcessStatusCollection SortBy(string property)
			{
			return SortBy(property, SortDirection.Ascending);
			}

        /// <summary>
        /// Orders the inner list ascending with ObjectPropertyComparer, reverses it for Descending,
        /// and returns this instance cast to ProcessStatusCollection. The cast throws
        /// InvalidCastException if the object is not that type.
        /// </summary>
        public ProcessStatusCollection SortBy(string property, SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessStatusCollection)this;
			}	
						
			public ProcessStatus FindBy(string property, object searchValue)
			{
			return FindBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Walks the list from the start and returns the first status that passes. It returns null
		/// for an empty list or when no status passes.
		/// </summary>
		public ProcessStatus FindBy(string property, object searchValue, CompareType comparer)
			{
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item[property], searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
	/// <summary>
	/// Forwards to List.Add and returns its result.
	/// </summary>
	public int Add(ProcessStatus newProcessStatus)
			{
			return List.Add(newProcessStatus);				
			}
			
		public ProcessStatus FindByProcessStatusID(int searchValue)
			{
			return FindByProcessStatusID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Compares ProcessStatusID as an int. If more than one status passes the chosen comparer,
		/// the one earliest in the current order is returned.
		/// </summary>
		public ProcessStatus FindByProcessStatusID(int searchValue, CompareType comparer)
			{
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item.ProcessStatusID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// int.Parse converts text such as "4" to 4. Null, non-numeric or out-of-range text throws
		/// rather than returning null.
		/// </summary>
		public ProcessStatus FindByProcessStatusID(string searchValue)
			{
			return FindByProcessStatusID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessStatus FindByProcessStatusID(string searchValue, CompareType comparer)
			{
			return FindByProcessStatusID(int.Parse(searchValue), comparer);
			}
			
		public ProcessStatus FindByProcessStatusName(string searchValue)
			{
			return FindByProcessStatusName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Tests ProcessStatusName against the text and returns the first status that passes, or
		/// null.
		/// </summary>
		public ProcessStatus FindByProcessStatusName(string searchValue, CompareType comparer)
			{
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item.ProcessStatusName, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		public ProcessStatusCollection FilterByProcessStatusID(int searchValue)
			{
			return FilterByProcessStatusID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Puts every status whose ProcessStatusID passes into a new collection and copies this
		/// collection's Parent to it.
		/// </summary>
		public ProcessStatusCollection FilterByProcessStatusID(int searchValue, CompareType comparer)
			{
			ProcessStatusCollection tempCollection = new ProcessStatusCollection();
			
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item.ProcessStatusID, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
			
		/// <summary>
		/// The text is parsed before the scan, so invalid input throws and no collection is
		/// returned.
		/// </summary>
		public ProcessStatusCollection FilterByProcessStatusID(string searchValue)
			{
			return FilterByProcessStatusID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessStatusCollection FilterByProcessStatusID(string searchValue, CompareType comparer)
			{
			return FilterByProcessStatusID(int.Parse(searchValue), comparer);
			}

		public ProcessStatusCollection FilterByProcessStatusName(string searchValue)
			{
			return FilterByProcessStatusName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Collects each status whose name passes the test and copies Parent across, as the ID
		/// filter does.
		/// </summary>
		public ProcessStatusCollection FilterByProcessStatusName(string searchValue, CompareType comparer)
			{
			ProcessStatusCollection tempCollection = new ProcessStatusCollection();
			
			foreach (ProcessStatus item in List)
				{
				if (Match(comparer, item.ProcessStatusName, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
							
		public ProcessStatusCollection SortByProcessStatusID(SortDirection sortDirection)
			{
			// The property name is given as a string literal, so the compiler does not check it
			// against ProcessStatusID.
			InnerList.Sort(new ObjectPropertyComparer("ProcessStatusID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessStatusCollection)this;
			}
			
		public ProcessStatusCollection SortByProcessStatusName(SortDirection sortDirection)
			{
			// Descending reverses the ascending sort, so statuses with identical names end up in
			// the opposite relative order.
			InnerList.Sort(new ObjectPropertyComparer("ProcessStatusName"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessStatusCollection)this;
			}
		}
	#endregion
}
