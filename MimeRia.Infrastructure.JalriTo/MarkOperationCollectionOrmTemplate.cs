namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;

	/// <summary>
	/// Collection class for <see cref="MarkOperation"/>.
	/// </summary>
	[TypedCollectionAttribute(typeof(MarkOperation))]
	public abstract class MarkOperationCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Passes the element type to the base so it knows which item type this collection holds,
		/// matching the TypedCollectionAttribute above.
		/// </summary>
		public MarkOperationCollectionOrmTemplate() : base(typeof(MarkOperation)) {}

		#region Accessors

		/// <summary>
		/// Gets or sets the element at the specified index.
		/// </summary>
		/// <remarks>
		/// This is the default property for <see cref="MarkOperationCollection"/>.
		/// </remarks>
		public MarkOperation this[int index]
		{
			// An out-of-range index throws ArgumentOutOfRangeException from the underlying list,
			// and the cast throws if a stored item is not a MarkOperation.
			get { return (MarkOperation) List[index]; }
			// Items cannot be replaced by index; adding goes only through Add, so the setter
			// always throws.
			set { throw new System.NotSupportedException("Please use the Add() method."); }
		}

		#endregion

		#region FilterBy Methods

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those elements for which the specified property
		/// matches the search value with the \"==\" comparer.
		/// </summary>
		/// <param name="property">Name of property to be used for the search.</param>
		/// <param name="searchValue">Value to be searched for in the selected property.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>
		/// </returns>
		/// <remarks>
		/// The items in the new collection are the same as in the old one -
		/// the method only creates a new collection object.
		/// </remarks>
		public MarkOperationCollection FilterBy(string property, object searchValue)
		{
			// An exact-equality filter is the generic filter with CompareType.Equal.
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those elements for which the specified property
		/// matches the search value with the specified comparer.
		/// </summary>
		/// <param name="property">Name of property to be used for the search.</param>
		/// <param name="searchValue">Value to be searched for in the selected property.</param>
		/// <param name="comparer">Comparer to be used for the selection.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		/// <remarks>
		/// The items in the new collection are the same as in the old one -
		/// the method only creates a new collection object.
		/// </remarks>
		public MarkOperationCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			// Items are added by reference, so changes made through the filtered collection show
			// up in this one too. This overload does not copy Parent onto the new collection; the
			// typed FilterBy methods below do.
			MarkOperationCollection newCol = new MarkOperationCollection();

			// The property name is resolved on each item through its string indexer, so a name the
			// item does not know fails there, on the first item. On an empty collection nothing is
			// checked and an empty collection comes back.
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj[property], searchValue))
					newCol.Add(obj);

			// Never null; when nothing matches, the result is an empty collection.
			return newCol;
		}

		#endregion

		#region SortBy Methods

		/// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the specified property.
		/// The collection is sorted in ascending order.
		/// </summary>
		/// <param name="property">Name of property to sort by.</param>
		/// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection SortBy(string property)
		{
			// Ascending is the default direction.
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the specified 
		/// property and sort direction.
		/// </summary>
		/// <param name="property">Name of property to sort by.</param>
		/// <param name="sortDirection">Sort direction (ascending or descending)</param>
		/// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection SortBy(string property, SortDirection sortDirection)
		{
			// ArrayList.Sort is not stable, so items whose property values compare equal may come
			// out in any order. The sort works on InnerList, which reorders this collection in
			// place instead of building a new one.
			InnerList.Sort(new ObjectPropertyComparer(property));
			// Descending order is made by reversing the ascending result, so the order among equal
			// keys in a descending sort is simply the reverse of the ascending run.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse(); 
			// Returns this same instance, not a copy, so the caller sees the reordering too. The
			// cast throws InvalidCastException if the runtime type does not derive from
			// MarkOperationCollection.
			return (MarkOperationCollection) this;
		}

		#endregion

        #region FindBy Methods

        /// <summary>
        /// Searches a <see cref="MarkOperation"/> collection for a value in the specified property 
        /// and returns the first element for which a match is found.
        /// This method performs an exact match comparison.
        /// </summary>
        /// <param name="property">The property to be searched.</param>
        /// <param name="searchValue">The search value.</param>
        /// <returns>
        /// The first element for which a match is found.
        /// </returns>
        public MarkOperation FindBy(string property, object searchValue)
        {
            // Exact matching is the comparer overload with CompareType.Equal.
            return FindBy(property, searchValue, CompareType.Equal);
        }	

        /// <summary>
        /// Searches a <see cref="MarkOperation"/> collection for a value in the specified property 
        /// and returns the first element matching the specified search criteria.
        /// </summary>
        /// <param name="property">The property to be searched.</param>
        /// <param name="searchValue">The search value.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
        /// The first element for which a match is found.
        /// </returns>
        public MarkOperation FindBy(string property, object searchValue, CompareType comparer)
        {
			// Scans in list order and stops at the first hit, so with duplicate values only the
			// earliest item is returned, and the current sort order decides which one that is.
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj[property], searchValue))
					return obj;

			// Null means no item matched, including when the collection is empty.
			return null;
		}

		/// <summary>
		/// Adds a <see cref="MarkOperation "/> instance to the collection.
		/// </summary>
		/// <param name="newMarkOperation">The <see cref="MarkOperation "/> object to be added to the collection.</param>
		/// <returns>
		/// An integer value indicating the position in the collection at which the new 
		/// item has been added.
		/// </returns>
		public int Add(MarkOperation newMarkOperation)
		{
			// Returns the index at which the item was stored, which is the count before the call.
			return List.Add(newMarkOperation);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationID"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByMarkOperationID(Int32 searchValue)
        {
			return FindByMarkOperationID(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationID(Int32 searchValue, CompareType comparer)
		{
			// First match in list order. Duplicates after it are never seen.
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkOperationID, searchValue))
					return obj;
			// Null when nothing matches or the collection is empty.
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationID"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationID(string searchValue)
		{
			// int.Parse throws ArgumentNullException for null, FormatException for text that is
			// not a whole number, and OverflowException beyond the Int32 range, for example
			// "2147483648".
			return FindByMarkOperationID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationID(string searchValue, CompareType comparer)
		{
			// Parsing happens before the search, so bad text throws even when the collection is
			// empty.
			return FindByMarkOperationID(int.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationRootID"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByMarkOperationRootID(SqlInt32 searchValue)
        {
			return FindByMarkOperationRootID(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationRootID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationRootID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkOperationRootID, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationRootID"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationRootID(string searchValue)
		{
			// SqlInt32.Parse goes through integer parsing, so null, non-numeric or out-of-range
			// text throws instead of returning no match.
			return FindByMarkOperationRootID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkOperationRootID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkOperationRootID(string searchValue, CompareType comparer)
		{
			// The comparer is passed through unchanged; only the text is converted.
			return FindByMarkOperationRootID(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkType"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkType"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByMarkType(string searchValue)
        {
			return FindByMarkType(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MarkType"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkType"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMarkType(string searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkType, searchValue))
					return obj;
			return null;
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Label"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Label"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByLabel(string searchValue)
        {
			return FindByLabel(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Label"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Label"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByLabel(string searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Label, searchValue))
					return obj;
			return null;
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X1"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByX1(SqlDecimal searchValue)
        {
			return FindByX1(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X1"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX1(SqlDecimal searchValue, CompareType comparer)
		{
			// X1 is compared as SqlDecimal, so scale is part of the stored value, but matching is
			// left to Match.
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.X1, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X1"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX1(string searchValue)
		{
			// SqlDecimal.Parse throws on null or non-numeric text, so a bad string never means no
			// match.
			return FindByX1(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X1"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX1(string searchValue, CompareType comparer)
		{
			return FindByX1(SqlDecimal.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X2"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByX2(SqlDecimal searchValue)
        {
			return FindByX2(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X2"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX2(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.X2, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X2"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX2(string searchValue)
		{
			// Same parsing rules as the X1 overload; the text has to be a decimal number.
			return FindByX2(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.X2"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByX2(string searchValue, CompareType comparer)
		{
			return FindByX2(SqlDecimal.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Justification"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByJustification(SqlInt32 searchValue)
        {
			return FindByJustification(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Justification"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByJustification(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Justification, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Justification"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByJustification(string searchValue)
		{
			// Justification is held as SqlInt32, so the text has to be a whole number within the
			// Int32 range.
			return FindByJustification(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Justification"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByJustification(string searchValue, CompareType comparer)
		{
			return FindByJustification(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MaterialListDetailID"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByMaterialListDetailID(SqlInt32 searchValue)
        {
			return FindByMaterialListDetailID(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MaterialListDetailID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMaterialListDetailID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MaterialListDetailID, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MaterialListDetailID"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMaterialListDetailID(string searchValue)
		{
			// Bad or out-of-range text throws from SqlInt32.Parse before any item is looked at.
			return FindByMaterialListDetailID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.MaterialListDetailID"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByMaterialListDetailID(string searchValue, CompareType comparer)
		{
			return FindByMaterialListDetailID(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.State"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.State"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByState(string searchValue)
        {
			return FindByState(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.State"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.State"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByState(string searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.State, searchValue))
					return obj;
			return null;
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.LastMaintDate"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByLastMaintDate(SqlDateTime searchValue)
        {
			return FindByLastMaintDate(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.LastMaintDate"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.LastMaintDate, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.LastMaintDate"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByLastMaintDate(string searchValue)
		{
			// SqlDateTime only covers 1 January 1753 to 31 December 9999, so a date outside that
			// range throws even if it parses as an ordinary DateTime.
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.LastMaintDate"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByLastMaintDate(string searchValue, CompareType comparer)
		{
			// The text is read by SqlDateTime.Parse using the current culture's date format.
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.IsDelete"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByIsDelete(SqlBoolean searchValue)
        {
			return FindByIsDelete(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.IsDelete"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByIsDelete(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.IsDelete, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.IsDelete"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByIsDelete(string searchValue)
		{
			// Text that SqlBoolean.Parse does not accept throws instead of matching nothing.
			return FindByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.IsDelete"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByIsDelete(string searchValue, CompareType comparer)
		{
			return FindByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Version"/> value and returns the first match.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.</param>
        /// <returns>
        /// The first element having the specified value in the specified property.
        /// </returns>
        public MarkOperation FindByVersion(SqlInt32 searchValue)
        {
			return FindByVersion(searchValue, CompareType.Equal);
		}

        /// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Version"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Version, searchValue))
					return obj;
			return null;
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Version"/> value and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.
		/// </param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByVersion(string searchValue)
		{
			// Version is an SqlInt32, so the text has to be a whole number.
			return FindByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Searches a <see cref="MarkOperation"/> collection for the specified 
		/// <see cref="MarkOperation.Version"/> value using the specified 
		/// comparison method and returns the first match.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// The first element having the specified value in the specified property.
		/// </returns>
		public MarkOperation FindByVersion(string searchValue, CompareType comparer)
		{
			return FindByVersion(SqlInt32.Parse(searchValue), comparer);
		}

        #endregion

        #region FilterBy Methods

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MarkOperationID"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByMarkOperationID(Int32 searchValue)
		{
			return FilterByMarkOperationID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MarkOperationID"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByMarkOperationID(Int32 searchValue, CompareType comparer)
		{
			// The result holds the same item references as this collection, so editing an item
			// through either one changes both.
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkOperationID, searchValue))
					newCol.Add(obj);
			// Parent is copied so the filtered collection keeps the same owner as its source.
			newCol.Parent = Parent;
	
			// Never null; when nothing matches, an empty collection with Parent already set comes
			// back.
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MarkOperationID"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMarkOperationID(string searchValue)
		{
			// Parses first, so invalid text throws instead of returning an empty collection.
			return FilterByMarkOperationID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MarkOperationID"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMarkOperationID(string searchValue, CompareType comparer)
		{
			return FilterByMarkOperationID(int.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MarkOperationRootID"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByMarkOperationRootID(SqlInt32 searchValue)
		{
			return FilterByMarkOperationRootID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MarkOperationRootID"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByMarkOperationRootID(SqlInt32 searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkOperationRootID, searchValue))
					newCol.Add(obj);
			// Carries the owner over, as every typed filter does.
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMarkOperationRootID(string searchValue)
		{
			// Text that SqlInt32 cannot parse throws before any filtering.
			return FilterByMarkOperationRootID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MarkOperationRootID"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMarkOperationRootID(string searchValue, CompareType comparer)
		{
			return FilterByMarkOperationRootID(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MarkType"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkType"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByMarkType(string searchValue)
		{
			return FilterByMarkType(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MarkType"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MarkType"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByMarkType(string searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MarkType, searchValue))
					newCol.Add(obj);
			// Parent is set after the items are added, so adding does not depend on it.
			newCol.Parent = Parent;
	
			return newCol;
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.Label"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Label"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByLabel(string searchValue)
		{
			return FilterByLabel(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.Label"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Label"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByLabel(string searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Label, searchValue))
					newCol.Add(obj);
			// The owner is copied unchanged; the items themselves are shared, not cloned.
			newCol.Parent = Parent;
	
			return newCol;
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.X1"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByX1(SqlDecimal searchValue)
		{
			return FilterByX1(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.X1"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByX1(SqlDecimal searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.X1, searchValue))
					newCol.Add(obj);
			// The filtered set keeps the same parent as the source.
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.X1"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByX1(string searchValue)
		{
			// SqlDecimal.Parse throws on null or non-numeric text.
			return FilterByX1(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.X1"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X1"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByX1(string searchValue, CompareType comparer)
		{
			return FilterByX1(SqlDecimal.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.X2"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByX2(SqlDecimal searchValue)
		{
			return FilterByX2(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.X2"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByX2(SqlDecimal searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.X2, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.X2"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByX2(string searchValue)
		{
			// Same parsing rules as FilterByX1.
			return FilterByX2(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.X2"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.X2"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByX2(string searchValue, CompareType comparer)
		{
			return FilterByX2(SqlDecimal.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.Justification"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByJustification(SqlInt32 searchValue)
		{
			return FilterByJustification(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.Justification"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByJustification(SqlInt32 searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Justification, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.Justification"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByJustification(string searchValue)
		{
			// The text has to be a whole number within the Int32 range.
			return FilterByJustification(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.Justification"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Justification"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByJustification(string searchValue, CompareType comparer)
		{
			return FilterByJustification(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MaterialListDetailID"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByMaterialListDetailID(SqlInt32 searchValue)
		{
			return FilterByMaterialListDetailID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MaterialListDetailID"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByMaterialListDetailID(SqlInt32 searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.MaterialListDetailID, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMaterialListDetailID(string searchValue)
		{
			// Parses first, so an empty collection does not hide invalid input.
			return FilterByMaterialListDetailID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.MaterialListDetailID"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByMaterialListDetailID(string searchValue, CompareType comparer)
		{
			return FilterByMaterialListDetailID(SqlInt32.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.State"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.State"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByState(string searchValue)
		{
			return FilterByState(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.State"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.State"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByState(string searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.State, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.LastMaintDate"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByLastMaintDate(SqlDateTime searchValue)
		{
			return FilterByLastMaintDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.LastMaintDate"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.LastMaintDate, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.LastMaintDate"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByLastMaintDate(string searchValue)
		{
			// Text outside the SqlDateTime range, 1753 to 9999, throws.
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.LastMaintDate"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.IsDelete"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByIsDelete(SqlBoolean searchValue)
		{
			return FilterByIsDelete(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.IsDelete"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByIsDelete(SqlBoolean searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.IsDelete, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.IsDelete"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByIsDelete(string searchValue)
		{
			// Text that SqlBoolean.Parse does not accept throws.
			return FilterByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.IsDelete"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.IsDelete"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByIsDelete(string searchValue, CompareType comparer)
		{
			return FilterByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}

        /// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.Version"/> property.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
		public MarkOperationCollection FilterByVersion(SqlInt32 searchValue)
		{
			return FilterByVersion(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.Version"/> property using the specified comparer.
        /// </summary>
		/// <param name="searchValue">Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.</param>
        /// <param name="comparer">The method of comparison.</param>
        /// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
  		public MarkOperationCollection FilterByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			MarkOperationCollection newCol = new MarkOperationCollection();
	
			foreach (MarkOperation obj in List)
				if (Match(comparer, obj.Version, searchValue))
					newCol.Add(obj);
			newCol.Parent = Parent;
	
			return newCol;
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the specified value 
		/// in the <see cref="MarkOperation.Version"/> property.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.
		/// </param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByVersion(string searchValue)
		{
			// The text has to be a valid Int32.
			return FilterByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Creates a new collection from a <see cref="MarkOperation"/> collection.
		/// The new collection contains only those items having the searched value 
		/// in the <see cref="MarkOperation.Version"/> property using the specified comparer.
		/// </summary>
		/// <param name="searchValue">
		/// Value to be searched for in the 
		/// <see cref="MarkOperation.Version"/> property.
		/// </param>
		/// <param name="comparer">The method of comparison.</param>
		/// <returns>
		/// A new collection of type <see cref="MarkOperationCollection"/>.
		/// </returns>
		public MarkOperationCollection FilterByVersion(string searchValue, CompareType comparer)
		{
			return FilterByVersion(SqlInt32.Parse(searchValue), comparer);
		}

        #endregion

        #region SortBy Methods
        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.MarkOperationID"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByMarkOperationID(SortDirection sortDirection)
        {
            // The property is named as a string literal, so renaming MarkOperationID on the item
            // without changing this text breaks the sort when it runs, not when it compiles.
            InnerList.Sort(new ObjectPropertyComparer("MarkOperationID"));
			// Descending is done by reversing the ascending result, so equal keys keep no
			// guaranteed order.
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            // The same instance is returned, reordered in place.
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.MarkOperationRootID"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByMarkOperationRootID(SortDirection sortDirection)
        {
            // The literal has to match the property name on MarkOperation exactly.
            InnerList.Sort(new ObjectPropertyComparer("MarkOperationRootID"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.MarkType"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByMarkType(SortDirection sortDirection)
        {
            // The property name is a string literal that has to stay in step with MarkOperation.
            InnerList.Sort(new ObjectPropertyComparer("MarkType"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.Label"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByLabel(SortDirection sortDirection)
        {
            // Labels are ordered by the comparer's comparison of their values.
            InnerList.Sort(new ObjectPropertyComparer("Label"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.X1"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByX1(SortDirection sortDirection)
        {
            // The literal "X1" has to match the item property name.
            InnerList.Sort(new ObjectPropertyComparer("X1"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.X2"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByX2(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("X2"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.Justification"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByJustification(SortDirection sortDirection)
        {
            // The literal has to match the Justification property name.
            InnerList.Sort(new ObjectPropertyComparer("Justification"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.MaterialListDetailID"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByMaterialListDetailID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("MaterialListDetailID"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.State"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByState(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("State"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.LastMaintDate"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByLastMaintDate(SortDirection sortDirection)
        {
            // Sorts by the SqlDateTime value, and the order among equal dates is not preserved.
            InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.IsDelete"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByIsDelete(SortDirection sortDirection)
        {
            // The literal has to match the IsDelete property name.
            InnerList.Sort(new ObjectPropertyComparer("IsDelete"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

        /// <summary>
		/// Sorts the elements of a <see cref="MarkOperation"/> collection by the 
		/// <see cref="MarkOperation.Version"/> property.
        /// </summary>
        /// <returns>
		/// Sorted collection of type <see cref="MarkOperationCollection"/>.
        /// </returns>
        public MarkOperationCollection SortByVersion(SortDirection sortDirection)
        {
            // Sorting is in place, so any other holder of this collection sees the new order as
            // well.
            InnerList.Sort(new ObjectPropertyComparer("Version"));
			if ( sortDirection == SortDirection.Descending )
				InnerList.Reverse(); 
            return (MarkOperationCollection) this;
        }

		#endregion		
	}
}
