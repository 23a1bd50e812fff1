/*
 * Gives a typed list of MaterialListSeq items lookup, filtering and sorting on top of
 * CollectionTemplate. Find methods scan the list in order and return the first item that Match
 * accepts, or null. Filter methods run the same scan but gather every accepted item into a new
 * MaterialListSeqCollection and leave this list as it was. Sort methods reorder this list itself
 * and return it. Overloads without a CompareType use CompareType.Equal, string overloads for
 * sequence parse the text before delegating, and items enter only through Add because the
 * indexer's setter throws.
 */
using System;
using OrmLib;
namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Names MaterialListSeq as the element type, the same type the constructor hands to
	/// CollectionTemplate.
	/// </summary>
	[TypedCollection(typeof(MaterialListSeq))]
	public  abstract class MaterialListSeqCollectionOrmTemplate : CollectionTemplate
	{
		
		public  MaterialListSeqCollectionOrmTemplate():base(typeof(MaterialListSeq))
		{
		}
		
		/// <summary>
		/// Reads by position with a cast to MaterialListSeq; writing always throws, so an item
		/// cannot be replaced in place and must be added.
		/// </summary>
		public  MaterialListSeq this[int index] 
		{
			get
			{
				return (MaterialListSeq)(List[index]);
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		
		public MaterialListSeqCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Reads the named property on each item through its string indexer and keeps the items
		/// Match accepts; unlike FilterBysequence, this result does not get this collection's
		/// Parent.
		/// </summary>
		public MaterialListSeqCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			MaterialListSeqCollection tmp = new MaterialListSeqCollection();
			
			foreach ( MaterialListSeq i in List)
			{
				if(base.Match(comparer, i[property], searchValue))
				{
					tmp.Add(i);
				}
			}
			
			return tmp;
		}

		public MaterialListSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		
		/// <summary>
		/// Sorts this list in place and gets descending order by reversing the ascending result,
		/// e.g. sequences 3,1,2 become 1,2,3 and then 3,2,1. The final cast succeeds only when this
		/// instance is a MaterialListSeqCollection; otherwise it throws InvalidCastException.
		/// </summary>
		public MaterialListSeqCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();

			return (MaterialListSeqCollection)this;
		}
		#region FindBy系列 07/09/2012 23:23:36

		public MaterialListSeq FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Stops at the first match in current list order, so after a sort a different duplicate
		/// may be returned; an empty list or no match gives null.
		/// </summary>
		public MaterialListSeq FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (MaterialListSeq i in List)
			{
				if (base.Match(comparer, i[property], searchValue))
				{
					return i;
				}
			}
			return null;
		}

		/// <summary>
		/// Returns the position List.Add reports for the new item.
		/// </summary>
		public int Add(MaterialListSeq newMaterialListSeq)
		{
			return List.Add(newMaterialListSeq);
		}

		#region FindBy02 Index Frist... 07/09/2012 23:23:36
		
		public MaterialListSeq FindBysequence(int searchValue)
		{
			return this.FindBysequence(searchValue, CompareType.Equal);
		}
		
		public MaterialListSeq FindBysequence(int searchValue, CompareType comparer)
		{
			foreach (MaterialListSeq o in List)
			{
				if (Match(comparer, o.sequence, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		
		public MaterialListSeq FindBysequence(string searchValue)
		{
			// Int32.Parse runs before any item is examined: "12" searches for 12, while null,
			// "12a" or text beyond the Int32 range throws.
			return this.FindBysequence(System.Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public MaterialListSeq FindBysequence(string searchValue, CompareType comparer)
		{
			return this.FindBysequence(System.Int32.Parse(searchValue), comparer);
		}
		#endregion

		#region FindBy02 Index Frist... 07/09/2012 23:23:36
		
		public MaterialListSeq FindByDummyName(string searchValue)
		{
			return this.FindByDummyName(searchValue, CompareType.Equal);
		}
		
		public MaterialListSeq FindByDummyName(string searchValue, CompareType comparer)
		{
			foreach (MaterialListSeq o in List)
			{
				if (Match(comparer, o.DummyName, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		#endregion
		#endregion
		#region 快捷方式FilterBy 09/07/2012 23:23:36
		#region FilterBy02 Index Frist... 07/09/2012 23:23:36
	
		public MaterialListSeqCollection FilterBysequence(int searchValue)
		{
			return this.FilterBysequence(searchValue, CompareType.Equal);
		}
		
		public MaterialListSeqCollection FilterBysequence(int searchValue, CompareType comparer)
		{
			MaterialListSeqCollection results = new MaterialListSeqCollection();

			foreach (MaterialListSeq o in List)
			{
				if (Match(comparer, o.sequence, searchValue))
				{
					results.Add(o);
				}
			}
			// Gives the filtered result the same Parent as this collection.
			results.Parent = this.Parent;
			return results;
		}
		
		public MaterialListSeqCollection FilterBysequence(string searchValue)
		{
			return this.FilterBysequence(System.Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public MaterialListSeqCollection FilterBysequence(string searchValue, CompareType comparer)
		{
			return this.FilterBysequence(System.Int32.Parse(searchValue), comparer);
		}
		#endregion

		#region FilterBy02 Index Frist... 07/09/2012 23:23:36
	
		public MaterialListSeqCollection FilterByDummyName(string searchValue)
		{
			return this.FilterByDummyName(searchValue, CompareType.Equal);
		}
		
		public MaterialListSeqCollection FilterByDummyName(string searchValue, CompareType comparer)
		{
			MaterialListSeqCollection results = new MaterialListSeqCollection();

			foreach (MaterialListSeq o in List)
			{
				if (Match(comparer, o.DummyName, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		#endregion
		#endregion

		#region 快捷方式SortBy 09/07/2012 23:23:36

		/// <summary>
		/// Same in-place sort as SortBy with the property name fixed as a string literal, so
		/// renaming the sequence property needs this text changed too; there is no overload that
		/// defaults the direction.
		/// </summary>
		public MaterialListSeqCollection SortBysequence(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("sequence"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (MaterialListSeqCollection)this;
		}

		public MaterialListSeqCollection SortByDummyName(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("DummyName"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (MaterialListSeqCollection)this;
		}
		#endregion
	}
}
