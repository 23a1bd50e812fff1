/*
 * Keeps Process entities in the OrmLib CollectionTemplate base and offers in-memory find, filter
 * and sort operations on them. ProcessID is matched as an int, and each ID finder and ID filter
 * has string overloads that parse the text first. Finders return the first match in list order, or
 * null. Filters build a new ProcessCollection and leave this one unchanged. Sorts reorder this
 * instance in place and return it.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	#region Summary
	/// <summary>
	///     Process collection.
	/// </summary>
	[TypedCollectionAttribute(typeof(Process))]
	public abstract class ProcessCollectionOrmTemplate : CollectionTemplate
		{
		public ProcessCollectionOrmTemplate() : base(typeof(Process))
			{
			}
			
		/// <summary>
		/// The indexer is read-only in effect: the getter casts to Process, and the setter always
		/// throws, so Add is the only way to insert an item.
		/// </summary>
		public Process this[int index]
			{
			get { return (Process)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
			}

		public ProcessCollection FilterBy(string property, object searchValue)
			{
			return FilterBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Matches each item's named property, read through the item's string indexer, with the
		/// inherited Match. Unlike FilterByProcessID and FilterByProcessName, it leaves the new
		/// collection's Parent unset.
		/// </summary>
		public ProcessCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
			ProcessCollection tempCollection = new ProcessCollection();
			
			foreach (Process item in List)
				{
				if (Match(comparer, item[property], searchValue))
					tempCollection.Add(item);
				}
			
			return tempCollection;
			}		
			
		public ProcessCollection SortBy(string property)
			{
			return SortBy(property, SortDirection.Ascending);
			}

        /// <summary>
        /// Sorts in place, reverses the list for Descending, and returns this instance cast to
        /// ProcessCollection. The cast throws if the instance is not a ProcessCollection.
        /// </summary>
        public ProcessCollection SortBy(string property, SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessCollection)this;
			}	
						
			public Process FindBy(string property, object searchValue)
			{
			return FindBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Stops at the first item that passes the test and returns null for an empty list or no
		/// match.
		/// </summary>
		public Process FindBy(string property, object searchValue, CompareType comparer)
			{
			foreach (Process item in List)
				{
				if (Match(comparer, item[property], searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
	/// <summary>
	/// Passes the new item to List.Add and returns what List.Add returns.
	/// </summary>
	public int Add(Process newProcess)
			{
			return List.Add(newProcess);				
			}
			
		public Process FindByProcessID(int searchValue)
			{
			return FindByProcessID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// With a comparer other than Equals, several items may pass, and the one earliest in the
		/// current order is returned.
		/// </summary>
		public Process FindByProcessID(int searchValue, CompareType comparer)
			{
			foreach (Process item in List)
				{
				if (Match(comparer, item.ProcessID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// Parses the text with int.Parse before searching, so "17" becomes 17. Null, non-numeric
		/// or out-of-range text throws instead of returning null.
		/// </summary>
		public Process FindByProcessID(string searchValue)
			{
			return FindByProcessID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public Process FindByProcessID(string searchValue, CompareType comparer)
			{
			return FindByProcessID(int.Parse(searchValue), comparer);
			}
			
		public Process FindByProcessName(string searchValue)
			{
			return FindByProcessName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Compares ProcessName against the text using the given comparer and returns the first
		/// hit, or null.
		/// </summary>
		public Process FindByProcessName(string searchValue, CompareType comparer)
			{
			foreach (Process item in List)
				{
				if (Match(comparer, item.ProcessName, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		public ProcessCollection FilterByProcessID(int searchValue)
			{
			return FilterByProcessID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Collects every item whose ProcessID passes the test and copies this collection's Parent
		/// onto the result.
		/// </summary>
		public ProcessCollection FilterByProcessID(int searchValue, CompareType comparer)
			{
			ProcessCollection tempCollection = new ProcessCollection();
			
			foreach (Process item in List)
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
		/// The same int.Parse rule applies here: text that cannot be parsed throws before any
		/// filtering happens.
		/// </summary>
		public ProcessCollection FilterByProcessID(string searchValue)
			{
			return FilterByProcessID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessCollection FilterByProcessID(string searchValue, CompareType comparer)
			{
			return FilterByProcessID(int.Parse(searchValue), comparer);
			}

		public ProcessCollection FilterByProcessName(string searchValue)
			{
			return FilterByProcessName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Collects every item whose ProcessName passes the test and copies this collection's
		/// Parent onto the result.
		/// </summary>
		public ProcessCollection FilterByProcessName(string searchValue, CompareType comparer)
			{
			ProcessCollection tempCollection = new ProcessCollection();
			
			foreach (Process item in List)
				{
				if (Match(comparer, item.ProcessName, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
							
		public ProcessCollection SortByProcessID(SortDirection sortDirection)
			{
			// The property name is a string literal, so the compiler does not check it against
			// ProcessID.
			InnerList.Sort(new ObjectPropertyComparer("ProcessID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessCollection)this;
			}
			
		public ProcessCollection SortByProcessName(SortDirection sortDirection)
			{
			// Because Descending reverses an ascending sort, items with equal names also swap
			// their relative order.
			InnerList.Sort(new ObjectPropertyComparer("ProcessName"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessCollection)this;
			}
		}
	#endregion
}
