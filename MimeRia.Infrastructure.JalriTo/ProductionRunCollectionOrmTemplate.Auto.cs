namespace MimeRia.Infrastructure.JalriTo {
	using System;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;
	using OrmLib;

	/// <summary>
	/// The attribute ties this collection to the ProductionRun item type, the same type passed to
	/// the base constructor below.
	/// </summary>
	[TypedCollectionAttribute(typeof(MimeRia.Infrastructure.JalriTo.ProductionRun))]
	public abstract class ProductionRunCollectionOrmTemplate : OrmLib.CollectionTemplate {
		public ProductionRunCollectionOrmTemplate() : base(typeof(ProductionRun)) {
		}

		#region default overridings

		/// <summary>
		/// Strongly typed indexer for our ProductionRun collection
		/// </summary>
		public ProductionRun this[Int32 index] {
			// The cast fails if the list holds anything other than a ProductionRun, so items
			// should only enter through the typed Add method.
			get { return (ProductionRun)List[index]; }
			// Assigning through the indexer always throws, so items can only be appended with Add
			// and never replaced in place.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		#endregion

		#region Collection Find Methods

		public ProductionRunCollection FilterBy(string property, object searchValue) {
			return FilterBy(property, searchValue, CompareType.Equal);	// call the overloaded one
		}
		public ProductionRunCollection FilterBy(string property, object searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();

			// Items are tested in list order, so the result keeps the current order of this
			// collection, and an empty collection gives an empty result.
			foreach (ProductionRun temp in List) {	// check all the objects in the collection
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

		public ProductionRunCollection SortBy(string property) {
			return SortBy(property, SortDirection.ASC);	// call the overloaded one
		}
		/// <summary>
		/// This sorts the collection in place and returns the same instance rather than a sorted
		/// copy, so every other holder of this collection sees the new order.
		/// </summary>
		public ProductionRunCollection SortBy(string property, SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer(property));
			// Descending order is an ascending sort followed by a reversal. For example, with keys
			// 2, 1, 2 the ascending pass gives 1, 2, 2, and the reversal gives 2, 2, 1 with the
			// two equal items swapped relative to each other.
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();

			// Return these results
			return (ProductionRunCollection)this;
		}

		#endregion

		#region Dynamic Find Methods

		public ProductionRun FindBy(string property, object searchValue) {
			return FindBy(property, searchValue, CompareType.Equal);	// call the overloaded one
		}
		/// <summary>
		/// Only the first item in the current list order that matches is returned, and null means
		/// no match, so the result of a find must be checked for null.
		/// </summary>
		public ProductionRun FindBy(string property, object searchValue, CompareType comparer) {

			// Cycle through the items and return one if a match is found
			foreach (ProductionRun x in List)
				if (Match(comparer, x[property], searchValue))
					return x;

			// No match was found
			return null;

		}

		#endregion

		#region Add Methods
		
		/// <summary>
		/// lets you add new ProductionRuns to this collection.
		/// </summary>
		public int Add(ProductionRun newProductionRun) {
			return List.Add(newProductionRun);
		}

		#endregion

		#region Strongly Typed Find Methods

		public ProductionRun FindByProductionRunID(int searchValue) {
			return FindByProductionRunID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// When the comparer is not Equal, several items may satisfy it, and which one comes back
		/// depends on the current sort order.
		/// </summary>
		public ProductionRun FindByProductionRunID(int searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionRunID, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionRunID(string searchValue) {
			// int.Parse throws on null, on text that is not an integer and on values outside the
			// Int32 range, so bad criteria fail here instead of returning null.
			return FindByProductionRunID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionRunID(string searchValue, CompareType comparer) {
			return FindByProductionRunID(int.Parse(searchValue), comparer);
		}

		public ProductionRun FindByProductionRunName(string searchValue) {
			return FindByProductionRunName(searchValue, CompareType.Equal);
		}
		public ProductionRun FindByProductionRunName(string searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionRunName, searchValue))
					return x;

			return null;
		}

		public ProductionRun FindByProductionDateTime(SqlDateTime searchValue) {
			return FindByProductionDateTime(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// The search value is a SqlDateTime, the same type as the field, so the comparison is made
		/// between two SqlDateTime values.
		/// </summary>
		public ProductionRun FindByProductionDateTime(SqlDateTime searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionDateTime, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionDateTime(string searchValue) {
			// SqlDateTime.Parse throws on text it cannot read as a date and on dates outside the
			// range SqlDateTime supports, so an unreadable criterion raises an exception rather
			// than matching nothing.
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionDateTime(string searchValue, CompareType comparer) {
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		public ProductionRun FindByProductionFilePath(string searchValue) {
			return FindByProductionFilePath(searchValue, CompareType.Equal);
		}
		public ProductionRun FindByProductionFilePath(string searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionFilePath, searchValue))
					return x;

			return null;
		}

		public ProductionRun FindByProductionStatus(SqlInt32 searchValue) {
			return FindByProductionStatus(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Status is compared as SqlInt32 to match the field's type, so a plain int argument is
		/// converted to SqlInt32 when this overload is called.
		/// </summary>
		public ProductionRun FindByProductionStatus(SqlInt32 searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionStatus, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionStatus(string searchValue) {
			// SqlInt32.Parse throws on text that is not an integer or is outside the Int32 range,
			// in the same way as int.Parse.
			return FindByProductionStatus(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByProductionStatus(string searchValue, CompareType comparer) {
			return FindByProductionStatus(SqlInt32.Parse(searchValue), comparer);
		}

		public ProductionRun FindByVersion(SqlInt32 searchValue) {
			return FindByVersion(searchValue, CompareType.Equal);
		}
		public ProductionRun FindByVersion(SqlInt32 searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.Version, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByVersion(string searchValue) {
			return FindByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByVersion(string searchValue, CompareType comparer) {
			// The comparer is passed through unchanged, so the text overload supports every
			// comparison the typed overload does.
			return FindByVersion(SqlInt32.Parse(searchValue), comparer);
		}

		public ProductionRun FindByBatchScheduleDate(SqlDateTime searchValue) {
			return FindByBatchScheduleDate(searchValue, CompareType.Equal);
		}
		public ProductionRun FindByBatchScheduleDate(SqlDateTime searchValue, CompareType comparer) {

			foreach (ProductionRun x in List)
				if (Match(comparer, x.BatchScheduleDate, searchValue))
					return x;

			return null;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByBatchScheduleDate(string searchValue) {
			// The text is parsed before any item is tested, so a parse failure throws even when
			// the collection is empty.
			return FindByBatchScheduleDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRun FindByBatchScheduleDate(string searchValue, CompareType comparer) {
			return FindByBatchScheduleDate(SqlDateTime.Parse(searchValue), comparer);
		}

		#endregion
		#region Strong-Typed Filter methods
		
		public ProductionRunCollection FilterByProductionRunID(int searchValue) {
			return FilterByProductionRunID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// The filter walks the whole collection, unlike the find methods, which stop at the first
		/// match.
		/// </summary>
		public ProductionRunCollection FilterByProductionRunID(int searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionRunID, searchValue))
					returnLease.Add(x);
			
			// The filtered collection takes over this collection's Parent, so the results still
			// point at the same owner as the source.
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionRunID(string searchValue) {
			return FilterByProductionRunID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionRunID(string searchValue, CompareType comparer) {
			// Parsing happens before filtering, so a bad value throws instead of giving an empty
			// collection.
			return FilterByProductionRunID(int.Parse(searchValue), comparer);
		}

		public ProductionRunCollection FilterByProductionRunName(string searchValue) {
			return FilterByProductionRunName(searchValue, CompareType.Equal);
		}
		public ProductionRunCollection FilterByProductionRunName(string searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionRunName, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		public ProductionRunCollection FilterByProductionDateTime(SqlDateTime searchValue) {
			return FilterByProductionDateTime(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Date filtering compares SqlDateTime values, so a text criterion goes through
		/// SqlDateTime.Parse in the overloads below.
		/// </summary>
		public ProductionRunCollection FilterByProductionDateTime(SqlDateTime searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionDateTime, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionDateTime(string searchValue) {
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionDateTime(string searchValue, CompareType comparer) {
			// SqlDateTime.Parse throws on text it cannot read as a date or on a date outside the
			// supported range.
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		public ProductionRunCollection FilterByProductionFilePath(string searchValue) {
			return FilterByProductionFilePath(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// The file path is matched as the string it is stored as, so no path normalisation is
		/// applied before the comparison.
		/// </summary>
		public ProductionRunCollection FilterByProductionFilePath(string searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionFilePath, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		public ProductionRunCollection FilterByProductionStatus(SqlInt32 searchValue) {
			return FilterByProductionStatus(searchValue, CompareType.Equal);
		}
		public ProductionRunCollection FilterByProductionStatus(SqlInt32 searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.ProductionStatus, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionStatus(string searchValue) {
			return FilterByProductionStatus(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByProductionStatus(string searchValue, CompareType comparer) {
			// SqlInt32.Parse throws on text that is not an integer, so an invalid status criterion
			// never yields a filtered result.
			return FilterByProductionStatus(SqlInt32.Parse(searchValue), comparer);
		}

		public ProductionRunCollection FilterByVersion(SqlInt32 searchValue) {
			return FilterByVersion(searchValue, CompareType.Equal);
		}
		public ProductionRunCollection FilterByVersion(SqlInt32 searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.Version, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByVersion(string searchValue) {
			return FilterByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByVersion(string searchValue, CompareType comparer) {
			return FilterByVersion(SqlInt32.Parse(searchValue), comparer);
		}

		public ProductionRunCollection FilterByBatchScheduleDate(SqlDateTime searchValue) {
			return FilterByBatchScheduleDate(searchValue, CompareType.Equal);
		}
		public ProductionRunCollection FilterByBatchScheduleDate(SqlDateTime searchValue, CompareType comparer) {
			ProductionRunCollection returnLease = new ProductionRunCollection();
			
			foreach (ProductionRun x in List)
				if (Match(comparer, x.BatchScheduleDate, searchValue))
					returnLease.Add(x);
			
			returnLease.Parent = Parent;
			return returnLease;
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByBatchScheduleDate(string searchValue) {
			return FilterByBatchScheduleDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <remarks>Added this overloaded method to increase usability.
		/// It will take in the property as a string, parse it, and call the real method.
		/// This should come in handy when reading off of a query string of criteria.</remarks>
		public ProductionRunCollection FilterByBatchScheduleDate(string searchValue, CompareType comparer) {
			return FilterByBatchScheduleDate(SqlDateTime.Parse(searchValue), comparer);
		}

		#endregion
		#region strongly typed sorting methods
		
		/// <summary>
		/// These typed sort methods pass a fixed property name to the comparer, so renaming the
		/// property breaks sorting only when it runs, not when the code compiles.
		/// </summary>
		public ProductionRunCollection SortByProductionRunID(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("ProductionRunID"));
			// Descending order reverses the ascending result, so items with equal keys also come
			// out in reversed relative order.
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByProductionRunName(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("ProductionRunName"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByProductionDateTime(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("ProductionDateTime"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByProductionFilePath(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("ProductionFilePath"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByProductionStatus(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("ProductionStatus"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByVersion(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("Version"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		public ProductionRunCollection SortByBatchScheduleDate(SortDirection sortDirection) {
			// Sort in the specified direction
			InnerList.Sort(new ObjectPropertyComparer("BatchScheduleDate"));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			
			// Return these results
			return (ProductionRunCollection)this;
		}
		#endregion
	}
}
