/*
 * Gives a typed collection of MarkOperationSeq items lookups, filters and in-place sorts on top of
 * CollectionTemplate. Every search walks List in its current order and passes each item's value,
 * the caller's value and a CompareType to Match. Find methods stop at the first hit and return
 * null when nothing matches, while Filter methods copy every hit into a new
 * MarkOperationSeqCollection. Overloads without a comparer default to CompareType.Equal, and
 * string overloads parse their text before delegating. Sort methods reorder this instance itself,
 * so a later Find can return a different first match.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;
namespace MimeRia.Infrastructure.JalriTo
{
	[TypedCollectionAttribute(typeof(MarkOperationSeq))]
	public abstract class MarkOperationSeqCollectionOrmTemplate : CollectionTemplate
	{
		#region constructor
		/// <summary>
		/// Passes MarkOperationSeq to CollectionTemplate as the element type; the methods below
		/// create and cast to the concrete MarkOperationSeqCollection.
		/// </summary>
		public MarkOperationSeqCollectionOrmTemplate():
			base(typeof(MarkOperationSeq))
		{
			}
		#endregion constructor
		#region default member
		public MarkOperationSeq this[int index]
		{
				get { return (MarkOperationSeq)List[index]; }
				// Replacing an item by index throws NotSupportedException, so callers append with
				// Add instead.
				set { throw new NotSupportedException("Please use the Add() method."); }
			}		
		#endregion default member
		#region Find and Filter Methods
			public MarkOperationSeqCollection FilterBy(string property, object searchValue)
			{
				return FilterBy(property,searchValue,CompareType.Equal);
			}

			/// <summary>
			/// Reads the property by name through each item's string indexer, so a misspelled name
			/// only surfaces at run time. The result keeps its default Parent; only the
			/// property-specific filters below copy Parent.
			/// </summary>
			public MarkOperationSeqCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
				MarkOperationSeqCollection collection = new MarkOperationSeqCollection();
			
			foreach(MarkOperationSeq item in List)
			{
				if(Match(comparer,item[property],searchValue))
				{
					collection.Add(item);
				}
			}
			return collection;
			}
			public MarkOperationSeqCollection SortBy(string property)
			{ 
				return SortBy(property, SortDirection.Ascending);
			}		

			/// <summary>
			/// Sorts ascending and then reverses for Descending, so items with equal keys end up in
			/// the reverse of their ascending order. The cast back throws InvalidCastException if
			/// this instance is not a MarkOperationSeqCollection.
			/// </summary>
			public MarkOperationSeqCollection SortBy(string property, SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer(property));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkOperationSeqCollection)this;
			}

			public MarkOperationSeq FindBy(string property, object searchValue)
			{
				return FindBy(property,searchValue,CompareType.Equal);
			}

			/// <summary>
			/// Returns the first match in current list order, so a prior sort can change the
			/// answer; null means no match, including on an empty list.
			/// </summary>
			public MarkOperationSeq FindBy(string property, object searchValue, CompareType comparer)
			{			
				foreach(MarkOperationSeq item in List)
				{
					if(Match(comparer,item[property],searchValue))
					{
						return  item;
					}
				}
				return null;
			}


		#endregion

		#region public Add member	
			public int Add(MarkOperationSeq newMarkOperationSeq)
			{
				return List.Add(newMarkOperationSeq);
			}
		#endregion	

		#region  Find and Filter Property Methods	
			
			public MarkOperationSeq FindBysequence(int searchValue)
			{
				return FindBysequence(searchValue,CompareType.Equal);
			}

			public MarkOperationSeq FindBysequence(int searchValue, CompareType comparer)
			{			
				foreach(MarkOperationSeq item in List)
				{
					if(Match(comparer,item.sequence,searchValue))
					{
						return  item;
					}
				}
				return null;
			}
			/// <summary>
			/// int.Parse throws on null, non-numeric text or values outside Int32: "42" searches
			/// for 42, but "4.2" throws FormatException.
			/// </summary>
			public MarkOperationSeq FindBysequence(string searchValue)
			{
				return FindBysequence(int.Parse(searchValue),CompareType.Equal);
			}

			public MarkOperationSeq FindBysequence(string searchValue, CompareType comparer)
			{	
				return FindBysequence(int.Parse(searchValue),comparer);
			}
			
			public MarkOperationSeq FindByDummyName(string searchValue)
			{
				return FindByDummyName(searchValue,CompareType.Equal);
			}

			public MarkOperationSeq FindByDummyName(string searchValue, CompareType comparer)
			{			
				foreach(MarkOperationSeq item in List)
				{
					if(Match(comparer,item.DummyName,searchValue))
					{
						return  item;
					}
				}
				return null;
			}
			public MarkOperationSeqCollection FilterBysequence(int searchValue)
			{
				return FilterBysequence(searchValue,CompareType.Equal);
			}

			public MarkOperationSeqCollection FilterBysequence(int searchValue, CompareType comparer)
			{
				MarkOperationSeqCollection collection = new MarkOperationSeqCollection();
							
				foreach(MarkOperationSeq item in List)
				{
					if(Match(comparer,item.sequence,searchValue))
					{
						collection.Add(item);
					}
				}
				// Gives the subset the same Parent as the collection it was filtered from.
				collection.Parent=Parent;
				return collection;
			}
			public MarkOperationSeqCollection FilterBysequence(string searchValue)
			{
				return FilterBysequence(int.Parse(searchValue),CompareType.Equal);
			}

			public MarkOperationSeqCollection FilterBysequence(string searchValue, CompareType comparer)
			{			
				return FilterBysequence(int.Parse(searchValue),comparer);
			}
			
			public MarkOperationSeqCollection FilterByDummyName(string searchValue)
			{
				return FilterByDummyName(searchValue,CompareType.Equal);
			}

			public MarkOperationSeqCollection FilterByDummyName(string searchValue, CompareType comparer)
			{
				MarkOperationSeqCollection collection = new MarkOperationSeqCollection();
							
				foreach(MarkOperationSeq item in List)
				{
					if(Match(comparer,item.DummyName,searchValue))
					{
						collection.Add(item);
					}
				}
				collection.Parent=Parent;
				return collection;
			}
			public MarkOperationSeqCollection SortBysequence(SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer("sequence"));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkOperationSeqCollection)this;
			}
			public MarkOperationSeqCollection SortByDummyName(SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer("DummyName"));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkOperationSeqCollection)this;
			}
		#endregion				
	}
}
