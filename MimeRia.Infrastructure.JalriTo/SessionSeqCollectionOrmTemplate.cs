/*
 * Presents the base CollectionTemplate's list as SessionSeq items that enter only through Add,
 * because setting by index throws. Every search walks the list in order and passes each item's
 * value to the base Match with a CompareType that is Is when omitted. The value comes from a named
 * property read through the item indexer, or from sequence or DummyName. Find methods give the
 * first hit or null, while filter methods collect hits into a new SessionSeqCollection. Sort
 * methods reorder this list in place and return it as SessionSeqCollection.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Collection Template
	/// </summary>
	[TypedCollection(typeof(SessionSeq))]
    public abstract class SessionSeqCollectionOrmTemplate : CollectionTemplate
	{
		public SessionSeqCollectionOrmTemplate()
			: base(typeof(SessionSeq))
		{
		}

		#region Indexers
		/// <summary>
		/// The getter casts the stored element to SessionSeq; writes are refused to keep Add as the
		/// only way in.
		/// </summary>
		public new SessionSeq this[int index]
		{
			get
			{
				return (SessionSeq)this.List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion

		#region Filtering methods
		public SessionSeqCollection FilterBy(string property,
			 object      searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Collects matching items into a fresh collection in their current order, without changing
		/// this list; no match returns an empty one.
		/// </summary>
		public SessionSeqCollection FilterBy(string  property,
			 object           searchValue,
			 CompareType comparer)
		{
			SessionSeqCollection collection = new SessionSeqCollection();

			foreach (SessionSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					collection.Add(item);
			}

			return collection;
		}
		#endregion

		#region Sorting methods
		public SessionSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		/// <summary>
		/// Sorts ascending first, then reverses for DESC, so 8, 2, 6 becomes 2, 6, 8 and then 8, 6,
		/// 2. The cast on return throws if this instance is not a SessionSeqCollection.
		/// </summary>
		public SessionSeqCollection SortBy(string        property,
		   SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (SessionSeqCollection)this;
		}
		#endregion

		#region Find methods
		public SessionSeq FindBy(string property,
				 object      searchValue)
		{
			return FindBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// The loop returns on the first match, so of several equal items only the earliest in the
		/// list is returned.
		/// </summary>
		public SessionSeq FindBy(string  property,
				 object           searchValue,
				 CompareType comparer)
		{
			foreach (SessionSeq item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Add methods
		public int Add(SessionSeq newSessionSeq)
		{
			return this.List.Add(newSessionSeq);
		}
		#endregion

		#region Find methods
		public SessionSeq FindBysequence(int searchValue)
		{
			return FindBysequence(searchValue, CompareType.Is);
		}
		public SessionSeq FindBysequence(int searchValue, CompareType comparer)
		{
			foreach (SessionSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					return item;
			}

			return null;
		}
		/// <summary>
		/// The string is parsed before searching: "3" finds sequence 3, but non-numeric or null
		/// text throws rather than yielding null.
		/// </summary>
		public SessionSeq FindBysequence(string searchValue)
		{
			return FindBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public SessionSeq FindBysequence(string searchValue, CompareType comparer)
		{
			return FindBysequence(int.Parse(searchValue), comparer);
		}
		public SessionSeq FindByDummyName(string searchValue)
		{
			return FindByDummyName(searchValue, CompareType.Is);
		}
		public SessionSeq FindByDummyName(string searchValue, CompareType comparer)
		{
			foreach (SessionSeq item in this.List)
			{
				if (this.Match(comparer, item.DummyName, searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Filter methods
		public SessionSeqCollection FilterBysequence(int searchValue)
		{
			return FilterBysequence(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Keeps every match and gives the result this collection's Parent.
		/// </summary>
		public SessionSeqCollection FilterBysequence(int searchValue, CompareType comparer)
		{
			SessionSeqCollection collection = new SessionSeqCollection();

			foreach (SessionSeq item in this.List)
			{
				if (this.Match(comparer, item.sequence, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		public SessionSeqCollection FilterBysequence(string searchValue)
		{
			return FilterBysequence(int.Parse(searchValue), CompareType.Is);
		}
		public SessionSeqCollection FilterBysequence(string searchValue, CompareType comparer)
		{
			return FilterBysequence(int.Parse(searchValue), comparer);
		}
		public SessionSeqCollection FilterByDummyName(string searchValue)
		{
			return FilterByDummyName(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Matches the DummyName member against the string in the same way the sequence filter
		/// matches numbers.
		/// </summary>
		public SessionSeqCollection FilterByDummyName(string searchValue, CompareType comparer)
		{
			SessionSeqCollection collection = new SessionSeqCollection();

			foreach (SessionSeq item in this.List)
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
		/// Sorts the list in place and returns this same instance, so other holders of this
		/// collection also see the new order.
		/// </summary>
		public SessionSeqCollection SortBysequence(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("sequence"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (SessionSeqCollection)this;
		}

		public SessionSeqCollection SortByDummyName(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("DummyName"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (SessionSeqCollection)this;
		}
		#endregion
	}
}
