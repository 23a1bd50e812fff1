/*
 * Presents the base CollectionTemplate's list as ProjectSeq items added only through Add, since
 * assigning by index throws NotSupportedException. Searches pass each item's value, taken by
 * property name or from sequence or DummyName, to the base Match along with a CompareType that is
 * Is unless given. Find returns the first match in list order or null. Filter returns a new
 * ProjectSeqCollection and leaves this one as it was. Sort reorders this list in place and returns
 * it as ProjectSeqCollection.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Collection Template
	/// </summary>
	[TypedCollection(typeof(ProjectSeq))]
    public abstract class ProjectSeqCollectionOrmTemplate : CollectionTemplate
	{
		public ProjectSeqCollectionOrmTemplate()
			: base(typeof(ProjectSeq))
		{
		}

		#region Indexers
		/// <summary>
		/// The getter only casts the stored element, so an out-of-range index fails in the
		/// underlying list.
		/// </summary>
		public new ProjectSeq this[int index]
		{
			get
			{
				return (ProjectSeq)this.List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion

		#region Filtering methods
		public ProjectSeqCollection FilterBy(string property,
			 object      searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// This list is only read; matches go into a fresh collection in their original order, and
		/// no match gives an empty one.
		/// </summary>
		public ProjectSeqCollection FilterBy(string  property,
			 object           searchValue,
			 CompareType comparer)
		{
			ProjectSeqCollection collection = new ProjectSeqCollection();

			foreach (ProjectSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					collection.Add(item);
			}

			return collection;
		}
		#endregion

		#region Sorting methods
		public ProjectSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		/// <summary>
		/// For DESC the ascending result is reversed: 5, 2, 9 sorts to 2, 5, 9 and becomes 9, 5, 2.
		/// The cast requires this instance to be a ProjectSeqCollection.
		/// </summary>
		public ProjectSeqCollection SortBy(string        property,
		   SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectSeqCollection)this;
		}
		#endregion

		#region Find methods
		public ProjectSeq FindBy(string property,
				 object      searchValue)
		{
			return FindBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Stops at the first item that matches, so the order of the list decides which of several
		/// equal items comes back.
		/// </summary>
		public ProjectSeq FindBy(string  property,
				 object           searchValue,
				 CompareType comparer)
		{
			foreach (ProjectSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Add methods
		public int Add(ProjectSeq newProjectSeq)
		{
			return this.List.Add(newProjectSeq);
		}
		#endregion

		#region Find methods
		public ProjectSeq FindBysequence(int searchValue)
		{
			return FindBysequence(searchValue, CompareType.Is);
		}
		/// <summary>
		/// A linear scan, so the cost grows with the list length and an empty list returns null at
		/// once.
		/// </summary>
		public ProjectSeq FindBysequence(int searchValue, CompareType comparer)
		{
			foreach (ProjectSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					return item;
			}

			return null;
		}
		/// <summary>
		/// Parsing happens first: "7" searches for 7, but text that is not an int throws from
		/// int.Parse before any item is read.
		/// </summary>
		public ProjectSeq FindBysequence(string searchValue)
		{
			return FindBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public ProjectSeq FindBysequence(string searchValue, CompareType comparer)
		{
			return FindBysequence(int.Parse(searchValue), comparer);
		}
		public ProjectSeq FindByDummyName(string searchValue)
		{
			return FindByDummyName(searchValue, CompareType.Is);
		}
		public ProjectSeq FindByDummyName(string searchValue, CompareType comparer)
		{
			foreach (ProjectSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Filter methods
		public ProjectSeqCollection FilterBysequence(int searchValue)
		{
			return FilterBysequence(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Every matching item is kept, and the result takes this collection's Parent value.
		/// </summary>
		public ProjectSeqCollection FilterBysequence(int searchValue, CompareType comparer)
		{
			ProjectSeqCollection collection = new ProjectSeqCollection();

			foreach (ProjectSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		public ProjectSeqCollection FilterBysequence(string searchValue)
		{
			return FilterBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public ProjectSeqCollection FilterBysequence(string searchValue, CompareType comparer)
		{
			return FilterBysequence(int.Parse(searchValue), comparer);
		}
		public ProjectSeqCollection FilterByDummyName(string searchValue)
		{
			return FilterByDummyName(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Works like the sequence filter but matches the DummyName member against the string.
		/// </summary>
		public ProjectSeqCollection FilterByDummyName(string searchValue, CompareType comparer)
		{
			ProjectSeqCollection collection = new ProjectSeqCollection();

			foreach (ProjectSeq item in this.List)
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
		/// Sorts this list in place and hands back the same instance, not a copy.
		/// </summary>
		public ProjectSeqCollection SortBysequence(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("sequence"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectSeqCollection)this;
		}

		public ProjectSeqCollection SortByDummyName(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("DummyName"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (ProjectSeqCollection)this;
		}
		#endregion
	}
}
