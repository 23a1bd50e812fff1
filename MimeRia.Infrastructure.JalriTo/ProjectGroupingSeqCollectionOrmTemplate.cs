/*
 * Wraps the base CollectionTemplate's untyped list as a list of ProjectGroupingSeq items that can
 * only be filled through Add, because the indexer's setter throws. Lookups walk the list in order.
 * Each item's value, read by property name through the item indexer or from sequence or DummyName,
 * goes to the base Match together with a CompareType that defaults to Is. Find methods return the
 * first hit or null. Filter methods build a new ProjectGroupingSeqCollection and leave this one
 * unchanged, while sort methods reorder this list in place and return it cast to
 * ProjectGroupingSeqCollection.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Collection Template
	/// </summary>
	[TypedCollection(typeof(ProjectGroupingSeq))]
    public abstract class ProjectGroupingSeqCollectionOrmTemplate : CollectionTemplate
	{
		public ProjectGroupingSeqCollectionOrmTemplate()
			: base(typeof(ProjectGroupingSeq))
		{
		}

		#region Indexers
		/// <summary>
		/// Reading casts the stored object to ProjectGroupingSeq; writing by index is refused so
		/// items enter only through Add.
		/// </summary>
		public new ProjectGroupingSeq this[int index]
		{
			get
			{
				return (ProjectGroupingSeq)this.List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion

		#region Filtering methods
		public ProjectGroupingSeqCollection FilterBy(string property,
			 object      searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Gathers every item whose named property matches under comparer, keeping list order; an
		/// empty list or no hit yields an empty collection.
		/// </summary>
		public ProjectGroupingSeqCollection FilterBy(string  property,
			 object           searchValue,
			 CompareType comparer)
		{
			ProjectGroupingSeqCollection collection = new ProjectGroupingSeqCollection();

			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					collection.Add(item);
			}

			return collection;
		}
		#endregion

		#region Sorting methods
		public ProjectGroupingSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		/// <summary>
		/// Sorts ascending first, then reverses the whole list for DESC, so values 3, 1, 2 become
		/// 1, 2, 3 and then 3, 2, 1. The return cast throws InvalidCastException if this instance
		/// is not a ProjectGroupingSeqCollection.
		/// </summary>
		public ProjectGroupingSeqCollection SortBy(string        property,
		   SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectGroupingSeqCollection)this;
		}
		#endregion

		#region Find methods
		public ProjectGroupingSeq FindBy(string property,
				 object      searchValue)
		{
			return FindBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Returns the earliest match in list order, so later duplicates are never reached; null
		/// means no match or an empty list.
		/// </summary>
		public ProjectGroupingSeq FindBy(string  property,
				 object           searchValue,
				 CompareType comparer)
		{
			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Add methods
		/// <summary>
		/// Returns the index the underlying list reports for the added item.
		/// </summary>
		public int Add(ProjectGroupingSeq newProjectGroupingSeq)
		{
			return this.List.Add(newProjectGroupingSeq);
		}
		#endregion

		#region Find methods
		public ProjectGroupingSeq FindBysequence(int searchValue)
		{
			return FindBysequence(searchValue, CompareType.Is);
		}
		public ProjectGroupingSeq FindBysequence(int searchValue, CompareType comparer)
		{
			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					return item;
			}

			return null;
		}
		/// <summary>
		/// int.Parse runs before the search, so "12" looks for sequence 12, while a null,
		/// non-numeric or out-of-range string throws instead of returning null.
		/// </summary>
		public ProjectGroupingSeq FindBysequence(string searchValue)
		{
			return FindBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public ProjectGroupingSeq FindBysequence(string searchValue, CompareType comparer)
		{
			return FindBysequence(int.Parse(searchValue), comparer);
		}
		public ProjectGroupingSeq FindByDummyName(string searchValue)
		{
			return FindByDummyName(searchValue, CompareType.Is);
		}
		public ProjectGroupingSeq FindByDummyName(string searchValue, CompareType comparer)
		{
			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Filter methods
		public ProjectGroupingSeqCollection FilterBysequence(int searchValue)
		{
			return FilterBysequence(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Keeps every match rather than the first and copies this collection's Parent onto the
		/// result.
		/// </summary>
		public ProjectGroupingSeqCollection FilterBysequence(int searchValue, CompareType comparer)
		{
			ProjectGroupingSeqCollection collection = new ProjectGroupingSeqCollection();

			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		public ProjectGroupingSeqCollection FilterBysequence(string searchValue)
		{
			return FilterBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public ProjectGroupingSeqCollection FilterBysequence(string searchValue, CompareType comparer)
		{
			return FilterBysequence(int.Parse(searchValue), comparer);
		}
		public ProjectGroupingSeqCollection FilterByDummyName(string searchValue)
		{
			return FilterByDummyName(searchValue, CompareType.Is); ;
		}
		public ProjectGroupingSeqCollection FilterByDummyName(string searchValue, CompareType comparer)
		{
			ProjectGroupingSeqCollection collection = new ProjectGroupingSeqCollection();

			foreach (ProjectGroupingSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		#endregion

		#region Sort methods
		/// <summary>
		/// Reorders this list itself, so an index read before the call may point at a different
		/// item afterwards.
		/// </summary>
		public ProjectGroupingSeqCollection SortBysequence(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("sequence"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectGroupingSeqCollection)this;
		}

		public ProjectGroupingSeqCollection SortByDummyName(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("DummyName"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectGroupingSeqCollection)this;
		}
		#endregion
	}
}
