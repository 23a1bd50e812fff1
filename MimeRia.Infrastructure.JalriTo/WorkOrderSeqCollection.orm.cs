/*
 * Holds an ordered, typed list of WorkOrderSeq objects on top of OrmLib's CollectionTemplate, and
 * offers lookup, filtering and sorting over it. Items enter only through Add, because the indexer
 * setter throws. The general FilterBy, FindBy and SortBy take a property name and read each item
 * through item[property]; the typed variants read sequence or DummyName directly. Filters build a
 * new collection and leave this one unchanged, while sorts reorder this collection in place and
 * return it. The typed filters copy Parent onto the result, but the property-name FilterBy does
 * not.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// This object represents the properties and methods of a WorkOrderSeqCollection.
	/// </summary>
	[TypedCollectionAttribute(typeof(WorkOrderSeq))]
	public abstract class WorkOrderSeqCollectionOrmTemplate: CollectionTemplate
	{
		public WorkOrderSeqCollectionOrmTemplate(): base(typeof(WorkOrderSeq))
		{
		}

		#region Overloaded Methods
		/// <summary>
		/// Read-only positional access. The setter always throws, so Add is the only way to insert
		/// an item.
		/// </summary>
		public WorkOrderSeq this[int index]
		{
			get
			{
				return (WorkOrderSeq) List[index];
			}
			set
			{
				throw new System.NotSupportedException("Please use the Add() method.");
			}
		}

		/// <summary>
		/// Returns a filtered collection of objects.
		/// </summary>
		/// <param name="property">The property to filter by.</param>
		/// <param name="searchValue">The value to search for.</param>
		/// <returns>A collection containing the filtered list.</returns>
		public WorkOrderSeqCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns a filtered collection of objects.
		/// </summary>
		/// <param name="property">The property to filter by.</param>
		/// <param name="searchValue">The value to search for.</param>
		/// <param name="comparer">The CompareType to use when filtering.</param>
		/// <returns>A collection containing the filtered list.</returns>
		public WorkOrderSeqCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			// The result holds the same item references as this collection, in the same order. An
			// empty source gives an empty result.
			WorkOrderSeqCollection filteredList = new WorkOrderSeqCollection();
		
			foreach (WorkOrderSeq item in List)
			{
				// item[property] reads the named property by string. Match then compares that
				// value with searchValue using the chosen CompareType.
				if (this.Match(comparer, item[property], searchValue))
				{
					filteredList.Add(item);
				}
			}
		
			return filteredList;
		}
		
		public WorkOrderSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}
		
		public WorkOrderSeqCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts ascending in place, so every holder of this collection sees the new order.
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			// Descending order comes from reversing the ascending sort. For example, values 3, 1,
			// 2 sort to 1, 2, 3 and then reverse to 3, 2, 1.
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			
			// The cast succeeds only when the runtime object is a WorkOrderSeqCollection; any
			// other subclass throws InvalidCastException here.
			return (WorkOrderSeqCollection) this;
		}
		
		public WorkOrderSeq FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}
		
		public WorkOrderSeq FindBy(string property, object searchValue, CompareType comparer)
		{
			// Scans in list order and returns the first match. It returns null when nothing
			// matches or the list is empty.
			foreach (WorkOrderSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
				{
					return item;
				}
			}
			
			return null;
		}
		
		public int Add(WorkOrderSeq newWorkOrderSeq)
		{
			// Returns the zero-based index at which the item was stored.
			return List.Add(newWorkOrderSeq);
		}
		
		#endregion
		
		#region Abstract Properties and Methods
		public WorkOrderSeq FindBysequence(int searchValue)
		{
			return FindBysequence(searchValue, CompareType.Equal);
		}
		
		public WorkOrderSeq FindBysequence(int searchValue, CompareType comparer)
		{
			foreach (WorkOrderSeq item in this.List)
			{
				// The comparison reads the sequence property itself rather than looking it up by
				// name.
				if (this.Match(comparer, item.sequence, searchValue))
				{
					return item;
				}
			}
			
			return null;
		}
		
		public WorkOrderSeq FindBysequence(String searchValue)
		{
			// Int32.Parse turns "42" into 42. It throws on null, non-numeric or out-of-range text
			// before any search runs.
			return FindBysequence(Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrderSeq FindBysequence(String searchValue, CompareType comparer)
		{
			return FindBysequence(Int32.Parse(searchValue), comparer);
		}
		
		
		public WorkOrderSeq FindByDummyName(String searchValue)
		{
			return FindByDummyName(searchValue, CompareType.Equal);
		}
		
		public WorkOrderSeq FindByDummyName(String searchValue, CompareType comparer)
		{
			foreach (WorkOrderSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
				{
					return item;
				}
			}
			
			return null;
		}
		
	
		public WorkOrderSeqCollection FilterBysequence(int searchValue)
		{
			return FilterBysequence(searchValue, CompareType.Equal);
		}
		
		public WorkOrderSeqCollection FilterBysequence(int searchValue, CompareType comparer)
		{
			WorkOrderSeqCollection filteredList = new WorkOrderSeqCollection();
			
			foreach (WorkOrderSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
				{
					filteredList.Add(item);
				}
			}
			
			// The filtered list gets the same Parent as its source.
			filteredList.Parent = this.Parent;
			return filteredList;
		}
		
		public WorkOrderSeqCollection FilterBysequence(String searchValue)
		{
			return FilterBysequence(Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrderSeqCollection FilterBysequence(String searchValue, CompareType comparer)
		{
			return FilterBysequence(Int32.Parse(searchValue), comparer);
		}
		
		
		public WorkOrderSeqCollection FilterByDummyName(String searchValue)
		{
			return FilterByDummyName(searchValue, CompareType.Equal);
		}
		
		public WorkOrderSeqCollection FilterByDummyName(String searchValue, CompareType comparer)
		{
			WorkOrderSeqCollection filteredList = new WorkOrderSeqCollection();
			
			foreach (WorkOrderSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
				{
					filteredList.Add(item);
				}
			}
			
			filteredList.Parent = this.Parent;
			return filteredList;
		}
		
	
		public WorkOrderSeqCollection SortBysequence(SortDirection sortDirection)
		{
			
			// Gives the same result as SortBy("sequence", sortDirection).
			InnerList.Sort(new ObjectPropertyComparer("sequence"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderSeqCollection) this;
			
		}
		public WorkOrderSeqCollection SortByDummyName(SortDirection sortDirection)
		{
			
			// Sorts by DummyName through the same name-based comparer that SortBy uses.
			InnerList.Sort(new ObjectPropertyComparer("DummyName"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderSeqCollection) this;
			
		}
		
		#endregion
	}
}
