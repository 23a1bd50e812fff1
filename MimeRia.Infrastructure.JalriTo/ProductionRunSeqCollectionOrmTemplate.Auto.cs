namespace MimeRia.Infrastructure.JalriTo {
	using System;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;
	using OrmLib;

	/// <summary>
	/// The attribute ties this collection to the ProductionRunSeq item type, the same type passed
	/// to the base constructor below.
	/// </summary>
	[TypedCollectionAttribute(typeof(MimeRia.Infrastructure.JalriTo.ProductionRunSeq))]
	public abstract class ProductionRunSeqCollectionOrmTemplate : OrmLib.CollectionTemplate {
		public ProductionRunSeqCollectionOrmTemplate() : base(typeof(ProductionRunSeq)) {
		}

		#region default overridings

		/// <summary>
		/// Strongly typed indexer for our ProductionRunSeq collection
		/// </summary>
		public ProductionRunSeq this[Int32 index] {
			// The cast fails if the list holds anything other than a ProductionRunSeq, so items
			// should only enter through the typed Add method.
			get { return (ProductionRunSeq)List[index]; }
			// Assigning through the indexer always throws, so items can only be appended with Add
			// and never replaced in place.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		#endregion

		#region Collection Find Methods

		public ProductionRunSeqCollection FilterBy(string property, object searchValue) {
			return FilterBy(property, searchValue, CompareType.Equal);	// call the overloaded one
		}
		public ProductionRunSeqCollection FilterBy(string property, object searchValue, CompareType comparer) {
			ProductionRunSeqCollection returnLease = new ProductionRunSeqCollection();

			// Items are tested in list order, so the result keeps the current order of this
			// collection, and an empty collection gives an empty result.
			foreach (ProductionRunSeq temp in List) {	// check all the objects in the collection
				if (Match(comparer, temp[property], searchValue)) {
					// The result holds the same item objects as this collection, not copies, so
					// changing an item through the result changes it here too.
					returnLease.Add(temp);				// if it matched our filter, add it to the results
				}
			}

			return returnLease;
		}

		#endregion

		#region Sort Methods

		public ProductionRunSeqCollection SortBy(string property) {
			return SortBy(property, SortDirection.ASC);	// call the overloaded one
		}
		/// <summary>
		/// This sorts the collection in place and returns the same instance rather than a sorted
		/// copy, so every other holder of this collection sees the new order.
		/// </summary>
		public ProductionRunSeqCollection SortBy(string property, SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer(property));
			// Descending order is an ascending sort followed by a reversal, so items with equal
			// keys also come out in reversed relative order.
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();

			// Return these results
			return (ProductionRunSeqCollection)this;
		}

		#endregion

		#region Dynamic Find Methods

		public ProductionRunSeq FindBy(string property, object searchValue) {
			return FindBy(property, searchValue, CompareType.Equal);	// call the overloaded one
		}
		/// <summary>
		/// Only the first item in the current list order that matches is returned, and null means
		/// no match, so callers must check for null.
		/// </summary>
		public ProductionRunSeq FindBy(string property, object searchValue, CompareType comparer) {

			// Cycle through the items and return one if a match is found
			foreach (ProductionRunSeq x in List)
				if (Match(comparer, x[property], searchValue))
					return x;

			// No match was found
			return null;

		}

		#endregion

		#region Add Methods
		
		/// <summary>
		/// lets you add new ProductionRunSeqs to this collection.
		/// </summary>
		public int Add(ProductionRunSeq newProductionRunSeq) {
			return List.Add(newProductionRunSeq);
		}

		#endregion

		#region Strongly Typed Find Methods

		public ProductionRunSeq FindBysequence(int searchValue) {
			return FindBysequence(searchValue, CompareType.Equal);
		}
		public ProductionRunSeq FindBysequence(int searchValue, CompareType comparer) {

			foreach (ProductionRunSeq x in List)
				if (Match(comparer, x.sequence, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunSeq FindBysequence(string searchValue) {
			// int.Parse throws on null, on text that is not an integer and on values outside the
			// Int32 range, so bad criteria fail here instead of returning null.
			return FindBysequence(int.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunSeq FindBysequence(string searchValue, CompareType comparer) {
			return FindBysequence(int.Parse(searchValue), comparer);
		}

		public ProductionRunSeq FindByDummyName(string searchValue) {
			return FindByDummyName(searchValue, CompareType.Equal);
		}
		public ProductionRunSeq FindByDummyName(string searchValue, CompareType comparer) {

			foreach (ProductionRunSeq x in List)
				if (Match(comparer, x.DummyName, searchValue))
					return x;

			return null;
		}

		#endregion
		#region Strong-Typed Filter methods
		
		public ProductionRunSeqCollection FilterBysequence(int searchValue) {
			return FilterBysequence(searchValue, CompareType.Equal);
		}
		public ProductionRunSeqCollection FilterBysequence(int searchValue, CompareType comparer) {
			ProductionRunSeqCollection returnLease = new ProductionRunSeqCollection();
			
			foreach (ProductionRunSeq x in List)
				if (Match(comparer, x.sequence, searchValue))
					returnLease.Add(x);
			
			// The filtered collection takes over this collection's Parent, so the results still
			// point at the same owner as the source.
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunSeqCollection FilterBysequence(string searchValue) {
			return FilterBysequence(int.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunSeqCollection FilterBysequence(string searchValue, CompareType comparer) {
			return FilterBysequence(int.Parse(searchValue), comparer);
		}

		public ProductionRunSeqCollection FilterByDummyName(string searchValue) {
			return FilterByDummyName(searchValue, CompareType.Equal);
		}
		public ProductionRunSeqCollection FilterByDummyName(string searchValue, CompareType comparer) {
			ProductionRunSeqCollection returnLease = new ProductionRunSeqCollection();
			
			foreach (ProductionRunSeq x in List)
				if (Match(comparer, x.DummyName, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}
		#endregion
		#region strongly typed sorting methods
		
		public ProductionRunSeqCollection SortBysequence(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("sequence"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunSeqCollection)this;
		}
		public ProductionRunSeqCollection SortByDummyName(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("DummyName"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunSeqCollection)this;
		}
		#endregion
	}
}
