using System;
using System.Data.SqlTypes;
using System.Collections;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
   /// <summary>
   /// This collection class extends CollectionTemplate from OrmLib.Collection
   /// </summary>
   [TypedCollection(typeof(CutOperationSeq))]
[Serializable]
	public abstract class CutOperationSeqCollectionOrmTemplate : CollectionTemplate {

      public CutOperationSeqCollectionOrmTemplate() : base(typeof(CutOperationSeq)) {}

      /// <summary>
      /// This allows system to access type-specific businessBase
      /// rather than a general BusinessBase type from countless casts.
      /// </summary>
      public CutOperationSeq this[int index] {
         // Indexed reads cast straight to CutOperationSeq; the setter always throws, so Add is the
         // only way to insert.
         get { return (CutOperationSeq)List[index]; }
         set { throw new System.NotSupportedException("Please use the Add() method."); }
      }

      /// <summary>
      /// This returns a collection of CutOperationSeq using FilterBy method
      /// using CompareType.Equal as the compare type.
      /// </summary>
      /// <param name="property">the name of a business object property</param>
      /// <param name="searchValue">the value to search for.</param>
      /// <returns>strongly typed CutOperationSeqCollection</returns>
      public CutOperationSeqCollection FilterBy(string property, object searchValue) {
         return FilterBy(property, searchValue, CompareType.Equal);
      }

      /// <summary>
      /// This returns a collection of CutOperationSeq using FilterBy method.
      /// </summary>
      /// <param name="property">the name of a business object property</param>
      /// <param name="searchValue">the value to search for.</param>
      /// <param name="comparer">using OrmLib.CompareType enumeration.</param>
      /// <returns>strongly typed CutOperationSeqCollection</returns>
      public CutOperationSeqCollection FilterBy(string property, object searchValue, CompareType comparer){
         // The result is a new collection holding the same item objects, so edits through it
         // change these rows too.
         CutOperationSeqCollection CutOperationSeqList = new CutOperationSeqCollection();
         // use method from Collection base class
         foreach(CutOperationSeq Item in List)
            if(Match(comparer, Item[property], searchValue))
               CutOperationSeqList.Add(Item);
         return CutOperationSeqList;
      }

      /// <summary>
      /// This sorts the CutOperationSeqCollection by the specified property name.
      /// </summary>
      /// <param name="property">The CutOperationSeq property.</param>
      /// <returns>A strongly typed CutOperationSeqCollection.</returns>
      public CutOperationSeqCollection SortBy(string property) {
         return SortBy(property, SortDirection.Ascending);
      }

      /// <summary>
      /// This sorts the CutOperationSeqCollection by the specified property name.
      /// </summary>
      /// <param name="property">The CutOperationSeq property.</param>
      /// <param name="sortDirection">A value representing SortDirection.Ascending or SortDirection.Descending using OrmLib.SortDirection.</param>
      /// <returns>A strongly typed CutOperationSeqCollection.</returns>
      public CutOperationSeqCollection SortBy(string property, SortDirection sortDirection) {
         // use method from CollectionBase
         this.InnerList.Sort(new ObjectPropertyComparer(property));
         // Descending is an ascending sort then a reverse, so items with equal keys come out in
         // reverse of their ascending order.
         if(sortDirection == SortDirection.Descending)
            this.InnerList.Reverse();
         return (CutOperationSeqCollection)this;
      }

      /// <summary>
      /// This returns a strongly typed single CutOperationSeq object.
      /// </summary>
      /// <param name="property">The name of a strongly typed property.</param>
      /// <param name="searchValue">Value to search for.</param>
      /// <returns>object of type CutOperationSeq</returns>
      public CutOperationSeq FindBy(string property, object searchValue) {
         return FindBy(property, searchValue, CompareType.Equal);
      }

      /// <summary>
      /// This returns a strongly typed single CutOperationSeq object.
      /// </summary>
      /// <param name="property">The name of a strongly typed property.</param>
      /// <param name="searchValue">Value to search for.</param>
      /// <param name="comparer">Comparison used for this search. Refer to
      /// OrmLib.CompareType.</param>
      /// <returns>object of type CutOperationSeq</returns>
      public CutOperationSeq FindBy(string property, object searchValue, CompareType comparer) {
         // Returns the first match in list order, or null when nothing matches or the collection
         // is empty.
         foreach(CutOperationSeq Item in List)
            if(Match(comparer, Item[property], searchValue))
               return Item;
         return null;
      }

      /// <summary>
      /// Wraps IList.Add method and specifies type CutOperationSeq
      /// </summary>
      /// <param name="newCutOperationSeq">object type CutOperationSeq</param>
      /// <returns>The index at which the value has been added.</returns>
      public int Add(CutOperationSeq newCutOperationSeq) {
         return List.Add(newCutOperationSeq);
      }

		// Find methods brought in from catalog
		
		// BEGIN FindByColumnName Methods

		// third overload	
		public CutOperationSeq FindBysequence(int searchValue) {
			return FindBysequence(searchValue, CompareType.Equal);
		}

	
		// fifth overload	
		public CutOperationSeq FindBysequence(int searchValue, OrmLib.CompareType comparer) {
			foreach( CutOperationSeq Item in List)
				if(Match(comparer, Item.sequence, searchValue))
					return Item;
			return null;
		}


		// string overload
		public CutOperationSeq FindBysequence(string searchValue) {
			// int.Parse throws on empty, non-numeric or out-of-range text instead of returning
			// null.
			return FindBysequence(int.Parse(searchValue) , CompareType.Equal);
		}


		// string overload
		public CutOperationSeq FindBysequence(string searchValue, OrmLib.CompareType comparer) {
			return FindBysequence(int.Parse(searchValue), comparer);
		}




		// third overload
		public CutOperationSeq FindByDummyName(string searchValue) {
			return FindByDummyName(searchValue, CompareType.Equal);
		}

	
		// fifth overload
		public CutOperationSeq FindByDummyName(string searchValue, OrmLib.CompareType comparer) {
			foreach( CutOperationSeq Item in List)
				if(Match(comparer, Item.DummyName, searchValue))
					return Item;
			return null;
		}



		// END FindByColumnName Methods





		// BEGIN FilterByColumnName Methods

		// third overload	
		public CutOperationSeqCollection FilterBysequence(int searchValue) {
			return FilterBysequence(searchValue, CompareType.Equal);
		}

	
		// fifth overload	
		public CutOperationSeqCollection FilterBysequence(int searchValue, OrmLib.CompareType comparer) {
			// The filtered collection is given this collection's Parent, so callers can still
			// reach the owner from the subset.
			CutOperationSeqCollection thisCollection = new CutOperationSeqCollection();
			foreach(CutOperationSeq thisX in List)
				if(Match(comparer, thisX.sequence, searchValue))
					thisCollection.Add(thisX);
				// This runs once after the loop, not for each item, even though its indent
				// suggests otherwise.
				thisCollection.Parent = this.Parent;
			return thisCollection;
		}


		// string overload
		public CutOperationSeqCollection FilterBysequence(string searchValue) {
			return FilterBysequence(int.Parse(searchValue), CompareType.Equal);
		}


		// string overload
		public CutOperationSeqCollection FilterBysequence(string searchValue, OrmLib.CompareType comparer) {
			return FilterBysequence(int.Parse(searchValue), comparer);
		}




		// third overload
		public CutOperationSeqCollection FilterByDummyName(string searchValue) {
			return FilterByDummyName(searchValue, CompareType.Equal);
		}

	
		// fifth overload
		public CutOperationSeqCollection FilterByDummyName(string searchValue, OrmLib.CompareType comparer) {
			CutOperationSeqCollection thisCollection = new CutOperationSeqCollection();
			foreach(CutOperationSeq thisX in List)
				if(Match(comparer, thisX.DummyName, searchValue))
					thisCollection.Add(thisX);
				thisCollection.Parent = this.Parent;
			return thisCollection;
		}




		// END FilterByColumnName Methods




		// BEGIN SortByColumnName Methods

		public CutOperationSeqCollection SortBysequence(SortDirection sortDirection) {
			// The name is passed as text, so renaming the sequence property breaks this sort
			// without a compile error.
			this.InnerList.Sort(new ObjectPropertyComparer("sequence"));
			if(sortDirection == SortDirection.Descending)
			this.InnerList.Reverse();
			return (CutOperationSeqCollection)this;
		}

		public CutOperationSeqCollection SortByDummyName(SortDirection sortDirection) {
			this.InnerList.Sort(new ObjectPropertyComparer("DummyName"));
			if(sortDirection == SortDirection.Descending)
			this.InnerList.Reverse();
			return (CutOperationSeqCollection)this;
		}

		// END SortByColumnName Methods



	}
}
