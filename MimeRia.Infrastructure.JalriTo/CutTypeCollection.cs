/*
 * Keeps CutType row wrappers and searches them by scanning on CutTypeID, SortOrder, and the
 * CutType column, which the class exposes as PropertyCutType. Find methods return the first
 * element in list order that passes Match, or null. Filter methods build a new CutTypeCollection
 * that holds the same objects. Sort methods reorder this collection and return it. Numeric keys
 * given as text are parsed before the scan; PropertyCutType needs no parsing.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// CutTypeCollection contains a collection of CutType objects.
	/// To retrieve specific objects, use the FindBy and FilterBy methods.
	/// To sort use the SortBy method. For most purposes use the strongly typed methods.
	/// e.g. FindByID, FilterByID, SortByID
	/// </summary>
	[TypedCollection(typeof(CutType))]
	public abstract class CutTypeCollectionOrmTemplate : CollectionTemplate
	{
		public CutTypeCollectionOrmTemplate() : base(typeof(CutType))
		{
		}

		public CutType this[int index]
		{
			get{ return (CutType) base.List[index]; }
			// Assigning by position throws NotSupportedException, so Add is the only way to
			// insert.
			set{ throw new NotSupportedException("Please use the Add() method.");}
		}


		public CutTypeCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equals);
		}
		
		public CutTypeCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			CutTypeCollection newList = new CutTypeCollection();
			
			foreach(CutType obj in this.List)
			{
				// The name is resolved by the CutType string indexer: a readable property first,
				// then a parameterless Get-prefixed method, else null. The column name "CutType"
				// is not a property name on this class; pass "PropertyCutType" to reach that
				// column.
				if(Match(comparer, obj[property], searchValue))
				{
					newList.Add(obj);
				}
			}
			return newList;
		}

		public CutTypeCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}
		
		public CutTypeCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts this collection's own list in place by the named property.
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if(sortDirection == SortDirection.Descending)
			{
				// Descending order is the ascending sort reversed, so ties also come out reversed.
				this.InnerList.Reverse();
			}

			return (CutTypeCollection)this;
		}

		public CutType FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		public CutType FindBy(string property, object searchValue, CompareType comparer)
		{
			// Returns the first match in current list order, or null if nothing matches.
			foreach(CutType obj in this.List)
			{
				if(Match(comparer, obj[property], searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		/// <summary>
		/// Add a CutType to this collection.
		/// </summary>
		public int Add(CutType newCutType)
		{
			return this.List.Add(newCutType);
		}

		public CutType FindByCutTypeID(int searchValue)
		{
			return FindByCutTypeID(searchValue, CompareType.Equals);
		}

		public CutType FindByCutTypeID(int searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutType obj in this.List)
			{
				// On a deleted row, CutTypeID reads the original row version, so deleted types are
				// still matched by their former ID.
				if(Match(comparer, obj.CutTypeID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutType FindByCutTypeID(string searchValue)
		{
			// int.Parse throws for non-integer or out-of-range text before the scan starts.
			return FindByCutTypeID(int.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutType FindByCutTypeID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByCutTypeID(int.Parse(searchValue), comparer);
		}



		public CutType FindByPropertyCutType(string searchValue)
		{
			return FindByPropertyCutType(searchValue, CompareType.Equals);
		}

		/// <summary>
		/// The key is already text, so no string overload is needed. PropertyCutType is null when
		/// the column is null.
		/// </summary>
		public CutType FindByPropertyCutType(string searchValue, CompareType comparer)
		{
			foreach(CutType obj in this.List)
			{
				if(Match(comparer, obj.PropertyCutType, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutType FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindBySortOrder(searchValue, CompareType.Equals);
		}

		public CutType FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutType obj in this.List)
			{
				// SortOrder yields SqlInt32.Null for a null column, and that value goes to Match.
				if(Match(comparer, obj.SortOrder, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutType FindBySortOrder(string searchValue)
		{
			// SqlInt32.Parse throws for text that is not a number, before any element is checked.
			return FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutType FindBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutTypeCollection FilterByCutTypeID(int searchValue)
		{
			return FilterByCutTypeID(searchValue, CompareType.Equals);
		}

		public CutTypeCollection FilterByCutTypeID(int searchValue, OrmLib.CompareType comparer)
		{
			CutTypeCollection newList = new CutTypeCollection();
			
			foreach(CutType obj in this.List)
			{
				if(Match(comparer, obj.CutTypeID, searchValue))
				{
					newList.Add(obj);
				}
			}
			// The filtered result takes this collection's Parent value, unlike the generic
			// FilterBy above.
			newList.Parent = this.Parent;
			return newList;
		}

		public CutTypeCollection FilterByCutTypeID(string searchValue)
		{
			return FilterByCutTypeID(int.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutTypeCollection FilterByCutTypeID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByCutTypeID(int.Parse(searchValue), comparer);
		}



		public CutTypeCollection FilterByPropertyCutType(string searchValue)
		{
			return FilterByPropertyCutType(searchValue, CompareType.Equals);
		}

		public CutTypeCollection FilterByPropertyCutType(string searchValue, OrmLib.CompareType comparer)
		{
			CutTypeCollection newList = new CutTypeCollection();
			
			foreach(CutType obj in this.List)
			{
				// Matching elements are added by reference; with no match, an empty collection is
				// returned.
				if(Match(comparer, obj.PropertyCutType, searchValue))
				{
					newList.Add(obj);
				}
			}
			newList.Parent = this.Parent;
			return newList;
		}


		public CutTypeCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterBySortOrder(searchValue, CompareType.Equals);
		}

		public CutTypeCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			CutTypeCollection newList = new CutTypeCollection();
			
			foreach(CutType obj in this.List)
			{
				if(Match(comparer, obj.SortOrder, searchValue))
				{
					newList.Add(obj);
				}
			}
			newList.Parent = this.Parent;
			return newList;
		}

		public CutTypeCollection FilterBySortOrder(string searchValue)
		{
			return FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutTypeCollection FilterBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}




        public CutTypeCollection SortByCutTypeID(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("CutTypeID"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutTypeCollection)this;
        }

        public CutTypeCollection SortByPropertyCutType(SortDirection sortDirection)
        {
            // Names the C# property PropertyCutType, not the CutType column it maps to.
            this.InnerList.Sort(new ObjectPropertyComparer("PropertyCutType"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutTypeCollection)this;
        }

        public CutTypeCollection SortBySortOrder(SortDirection sortDirection)
        {
            // Reorders this collection itself by SortOrder; descending order comes from reversing
            // the ascending result.
            this.InnerList.Sort(new ObjectPropertyComparer("SortOrder"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutTypeCollection)this;
        }

	}

	/// <summary>
	/// A strongly typed collection of CutType objects.
	/// </summary>
	public class CutTypeCollection : CutTypeCollectionOrmTemplate
	{
		public CutTypeCollection() : base()
		{
		}
	}
}
