/*
 * Keeps a strongly typed list of CutPiece row wrappers and searches it by scanning. Find methods
 * return the first element, in current list order, that passes Match for the given CompareType, or
 * null if none does. Filter methods copy every passing element into a new CutPieceCollection. Sort
 * methods reorder this collection in place and return it. Each one-argument overload calls the
 * two-argument one with CompareType.Equals, and each string overload parses its text first and
 * then calls the typed overload.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// CutPieceCollection contains a collection of CutPiece objects.
	/// To retrieve specific objects, use the FindBy and FilterBy methods.
	/// To sort use the SortBy method. For most purposes use the strongly typed methods.
	/// e.g. FindByID, FilterByID, SortByID
	/// </summary>
	[TypedCollection(typeof(CutPiece))]
	public abstract class CutPieceCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Gives the base collection CutPiece as its element type, the same type named in the
		/// TypedCollection attribute above.
		/// </summary>
		public CutPieceCollectionOrmTemplate() : base(typeof(CutPiece))
		{
		}

		public CutPiece this[int index]
		{
			get{ return (CutPiece) base.List[index]; }
			// Replacing an element by position throws NotSupportedException. New elements go in
			// only through Add, and existing ones are never swapped in place.
			set{ throw new NotSupportedException("Please use the Add() method.");}
		}


		public CutPieceCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equals);
		}
		
		public CutPieceCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			CutPieceCollection newList = new CutPieceCollection();
			
			// obj[property] uses the CutPiece string indexer. A public readable property with that
			// name is read first; otherwise a parameterless method named Get plus the name is
			// invoked; if there is neither, null is compared. For example, "CutSequence" reads the
			// CutSequence property as a SqlInt32.
			foreach(CutPiece obj in this.List)
			{
				if(Match(comparer, obj[property], searchValue))
				{
					// The same CutPiece objects are added, not copies, so changing a piece through
					// the filtered list changes the piece this collection holds.
					newList.Add(obj);
				}
			}
			// Parent is not assigned on this result, whereas the typed FilterBy methods below copy
			// it from this collection.
			return newList;
		}

		public CutPieceCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}
		
		public CutPieceCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts this collection's own list, so every holder of this collection sees the new
			// order. ObjectPropertyComparer receives only the property name.
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if(sortDirection == SortDirection.Descending)
			{
				// Descending order is the ascending result reversed, so elements with equal keys
				// also appear in reverse of their ascending order.
				this.InnerList.Reverse();
			}

			// Returns this same instance rather than a sorted copy.
			return (CutPieceCollection)this;
		}

		public CutPiece FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		public CutPiece FindBy(string property, object searchValue, CompareType comparer)
		{
			// The scan stops at the first match, so when several elements match, the result
			// depends on the current order, which a sort changes.
			foreach(CutPiece obj in this.List)
			{
				if(Match(comparer, obj[property], searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		/// <summary>
		/// Add a CutPiece to this collection.
		/// </summary>
		public int Add(CutPiece newCutPiece)
		{
			// Returns the index reported by the underlying list's Add for the new element.
			return this.List.Add(newCutPiece);
		}

		public CutPiece FindByCutPieceID(int searchValue)
		{
			return FindByCutPieceID(searchValue, CompareType.Equals);
		}

		public CutPiece FindByCutPieceID(int searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutPiece obj in this.List)
			{
				// On a deleted row, CutPieceID reads the original row version, so deleted pieces
				// are still found by their former ID.
				if(Match(comparer, obj.CutPieceID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutPiece FindByCutPieceID(string searchValue)
		{
			// int.Parse throws for text that is not an integer or is outside the int range, before
			// any element is scanned.
			return FindByCutPieceID(int.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPiece FindByCutPieceID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByCutPieceID(int.Parse(searchValue), comparer);
		}



		public CutPiece FindByCutPatternID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByCutPatternID(searchValue, CompareType.Equals);
		}

		public CutPiece FindByCutPatternID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutPiece obj in this.List)
			{
				// CutPatternID yields SqlInt32.Null when the column is null, and that value is
				// what Match receives.
				if(Match(comparer, obj.CutPatternID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutPiece FindByCutPatternID(string searchValue)
		{
			// SqlInt32.Parse turns the text into the SqlInt32 key. Text that is not a number
			// throws here, before any element is scanned.
			return FindByCutPatternID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPiece FindByCutPatternID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByCutPatternID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutPiece FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByMaterialListDetailID(searchValue, CompareType.Equals);
		}

		public CutPiece FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutPiece obj in this.List)
			{
				// MaterialListDetailID is SqlInt32.Null for a null column, and on a deleted row it
				// comes from the original version.
				if(Match(comparer, obj.MaterialListDetailID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutPiece FindByMaterialListDetailID(string searchValue)
		{
			return FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPiece FindByMaterialListDetailID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutPiece FindByCutSequence(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByCutSequence(searchValue, CompareType.Equals);
		}

		public CutPiece FindByCutSequence(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(CutPiece obj in this.List)
			{
				// Several pieces can share a CutSequence value; only the first in list order is
				// returned.
				if(Match(comparer, obj.CutSequence, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		public CutPiece FindByCutSequence(string searchValue)
		{
			return FindByCutSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPiece FindByCutSequence(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByCutSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutPieceCollection FilterByCutPieceID(int searchValue)
		{
			return FilterByCutPieceID(searchValue, CompareType.Equals);
		}

		public CutPieceCollection FilterByCutPieceID(int searchValue, OrmLib.CompareType comparer)
		{
			CutPieceCollection newList = new CutPieceCollection();
			
			foreach(CutPiece obj in this.List)
			{
				if(Match(comparer, obj.CutPieceID, searchValue))
				{
					newList.Add(obj);
				}
			}
			// The filtered result takes this collection's Parent value, unlike the generic
			// FilterBy above.
			newList.Parent = this.Parent;
			return newList;
		}

		public CutPieceCollection FilterByCutPieceID(string searchValue)
		{
			return FilterByCutPieceID(int.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPieceCollection FilterByCutPieceID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByCutPieceID(int.Parse(searchValue), comparer);
		}



		public CutPieceCollection FilterByCutPatternID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByCutPatternID(searchValue, CompareType.Equals);
		}

		public CutPieceCollection FilterByCutPatternID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			CutPieceCollection newList = new CutPieceCollection();
			
			foreach(CutPiece obj in this.List)
			{
				// Every piece whose CutPatternID passes Match is kept. An empty source or no match
				// gives an empty collection, not null.
				if(Match(comparer, obj.CutPatternID, searchValue))
				{
					newList.Add(obj);
				}
			}
			newList.Parent = this.Parent;
			return newList;
		}

		public CutPieceCollection FilterByCutPatternID(string searchValue)
		{
			return FilterByCutPatternID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPieceCollection FilterByCutPatternID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByCutPatternID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutPieceCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByMaterialListDetailID(searchValue, CompareType.Equals);
		}

		public CutPieceCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			CutPieceCollection newList = new CutPieceCollection();
			
			foreach(CutPiece obj in this.List)
			{
				if(Match(comparer, obj.MaterialListDetailID, searchValue))
				{
					newList.Add(obj);
				}
			}
			newList.Parent = this.Parent;
			return newList;
		}

		public CutPieceCollection FilterByMaterialListDetailID(string searchValue)
		{
			return FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPieceCollection FilterByMaterialListDetailID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



		public CutPieceCollection FilterByCutSequence(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByCutSequence(searchValue, CompareType.Equals);
		}

		public CutPieceCollection FilterByCutSequence(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			CutPieceCollection newList = new CutPieceCollection();
			
			foreach(CutPiece obj in this.List)
			{
				if(Match(comparer, obj.CutSequence, searchValue))
				{
					newList.Add(obj);
				}
			}
			newList.Parent = this.Parent;
			return newList;
		}

		public CutPieceCollection FilterByCutSequence(string searchValue)
		{
			return FilterByCutSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals);
		}

		public CutPieceCollection FilterByCutSequence(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByCutSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}



        public CutPieceCollection SortByCutPieceID(SortDirection sortDirection)
        {
            // Does the same as SortBy("CutPieceID", sortDirection): a sort in place by property
            // name, then a reversal for Descending.
            this.InnerList.Sort(new ObjectPropertyComparer("CutPieceID"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutPieceCollection)this;
        }

        public CutPieceCollection SortByCutPatternID(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("CutPatternID"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutPieceCollection)this;
        }

        public CutPieceCollection SortByMaterialListDetailID(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("MaterialListDetailID"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutPieceCollection)this;
        }

        public CutPieceCollection SortByCutSequence(SortDirection sortDirection)
        {
            // Like the other sorts, this reorders this collection itself, and descending order
            // again comes from reversing the ascending result.
            this.InnerList.Sort(new ObjectPropertyComparer("CutSequence"));
			if(sortDirection == SortDirection.Descending)
			{
				this.InnerList.Reverse();
			}

			return (CutPieceCollection)this;
        }

	}

	/// <summary>
	/// A strongly typed collection of CutPiece objects.
	/// </summary>
	public class CutPieceCollection : CutPieceCollectionOrmTemplate
	{
		public CutPieceCollection() : base()
		{
		}
	}
}
