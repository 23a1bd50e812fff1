/*
 * Keeps ProcessGroup entities in the OrmLib CollectionTemplate base and provides in-memory queries
 * on them. Single-result finders walk the list and return the first item accepted by the inherited
 * Match, or null. Filters gather all accepted items into a fresh ProcessGroupCollection. Sorts
 * rearrange this collection itself and hand it back. ProcessGroupID is an int, and its string
 * overloads convert the text with int.Parse and then delegate to the int versions.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	#region Summary
	/// <summary>
	///     ProcessGroup collection.
	/// </summary>
	[TypedCollectionAttribute(typeof(ProcessGroup))]
	public abstract class ProcessGroupCollectionOrmTemplate : CollectionTemplate
		{
		/// <summary>
		/// Supplies typeof(ProcessGroup) to the base constructor, the same type that the attribute
		/// above names.
		/// </summary>
		public ProcessGroupCollectionOrmTemplate() : base(typeof(ProcessGroup))
			{
			}
			
		/// <summary>
		/// The getter casts each stored object to ProcessGroup. The setter always throws
		/// NotSupportedException, so an item cannot be replaced by index and must be added through
		/// Add.
		/// </summary>
		public ProcessGroup this[int index]
			{
			get { return (ProcessGroup)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
			}

		public ProcessGroupCollection FilterBy(string property, object searchValue)
			{
			return FilterBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Looks up the named property on each item through its string indexer. A match keeps the
		/// item in the new collection. This generic filter does not copy Parent, while the ID and
		/// name filters below do.
		/// </summary>
		public ProcessGroupCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
			ProcessGroupCollection tempCollection = new ProcessGroupCollection();
			
			foreach (ProcessGroup item in List)
				{
				if (Match(comparer, item[property], searchValue))
					tempCollection.Add(item);
				}
			
			return tempCollection;
			}		
			
		public ProcessGroupCollection SortBy(string property)
			{
			return SortBy(property, SortDirection.Ascending);
			}

        /// <summary>
        /// ObjectPropertyComparer orders the inner list by the named property. Descending reverses
        /// that order afterwards. The return value is this very instance, cast to
        /// ProcessGroupCollection, so the cast fails if the object is of another type.
        /// </summary>
        public ProcessGroupCollection SortBy(string property, SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupCollection)this;
			}	
						
			public ProcessGroup FindBy(string property, object searchValue)
			{
			return FindBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Gives back the earliest matching item in the current list order. If the list is empty or
		/// nothing matches, it returns null.
		/// </summary>
		public ProcessGroup FindBy(string property, object searchValue, CompareType comparer)
			{
			foreach (ProcessGroup item in List)
				{
				if (Match(comparer, item[property], searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
	/// <summary>
	/// Returns the value that List.Add reports for the added group.
	/// </summary>
	public int Add(ProcessGroup newProcessGroup)
			{
			return List.Add(newProcessGroup);				
			}
			
		public ProcessGroup FindByProcessGroupID(int searchValue)
			{
			return FindByProcessGroupID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Equality is the usual test, but any CompareType can be passed. The first group in the
		/// current order that passes is returned.
		/// </summary>
		public ProcessGroup FindByProcessGroupID(int searchValue, CompareType comparer)
			{
			foreach (ProcessGroup item in List)
				{
				if (Match(comparer, item.ProcessGroupID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		/// <summary>
		/// int.Parse turns text like "3" into 3 before the search. Null text, or text that is not
		/// an in-range integer, throws an exception.
		/// </summary>
		public ProcessGroup FindByProcessGroupID(string searchValue)
			{
			return FindByProcessGroupID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroup FindByProcessGroupID(string searchValue, CompareType comparer)
			{
			return FindByProcessGroupID(int.Parse(searchValue), comparer);
			}
			
		public ProcessGroup FindByProcessGroupName(string searchValue)
			{
			return FindByProcessGroupName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Searches by ProcessGroupName and returns the first accepted item, or null when none
		/// passes.
		/// </summary>
		public ProcessGroup FindByProcessGroupName(string searchValue, CompareType comparer)
			{
			foreach (ProcessGroup item in List)
				{
				if (Match(comparer, item.ProcessGroupName, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		public ProcessGroupCollection FilterByProcessGroupID(int searchValue)
			{
			return FilterByProcessGroupID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Every group whose ProcessGroupID passes the test goes into the result. The result also
		/// takes this collection's Parent.
		/// </summary>
		public ProcessGroupCollection FilterByProcessGroupID(int searchValue, CompareType comparer)
			{
			ProcessGroupCollection tempCollection = new ProcessGroupCollection();
			
			foreach (ProcessGroup item in List)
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
		/// Parsing happens before filtering, so bad text throws and no partial result is produced.
		/// </summary>
		public ProcessGroupCollection FilterByProcessGroupID(string searchValue)
			{
			return FilterByProcessGroupID(int.Parse(searchValue), CompareType.Equals);
			}
						
		public ProcessGroupCollection FilterByProcessGroupID(string searchValue, CompareType comparer)
			{
			return FilterByProcessGroupID(int.Parse(searchValue), comparer);
			}

		public ProcessGroupCollection FilterByProcessGroupName(string searchValue)
			{
			return FilterByProcessGroupName(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Collects the groups whose ProcessGroupName passes the test and copies Parent across,
		/// like the ID filter does.
		/// </summary>
		public ProcessGroupCollection FilterByProcessGroupName(string searchValue, CompareType comparer)
			{
			ProcessGroupCollection tempCollection = new ProcessGroupCollection();
			
			foreach (ProcessGroup item in List)
				{
				if (Match(comparer, item.ProcessGroupName, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
							
		public ProcessGroupCollection SortByProcessGroupID(SortDirection sortDirection)
			{
			// The property is named by a string literal, so the compiler does not check it against
			// ProcessGroupID.
			InnerList.Sort(new ObjectPropertyComparer("ProcessGroupID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupCollection)this;
			}
			
		public ProcessGroupCollection SortByProcessGroupName(SortDirection sortDirection)
			{
			// Because Descending reverses the ascending result, groups with equal names come out
			// in the opposite relative order.
			InnerList.Sort(new ObjectPropertyComparer("ProcessGroupName"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (ProcessGroupCollection)this;
			}
		}
	#endregion
}
