/*
 * Keeps Precision entities in the OrmLib CollectionTemplate base and offers in-memory lookup,
 * filtering and sorting over them. Finders scan the list from front to back and return the first
 * item that passes the inherited Match test, or null if none does. Filters copy every passing item
 * into a new PrecisionCollection and leave this collection as it was. Sorts reorder this
 * collection in place and return it, so a sort changes what later finds and indexer reads see. Any
 * overload called without a CompareType uses CompareType.Equals.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	#region Summary
	/// <summary>
	///     Precision collection.
	/// </summary>
	[TypedCollectionAttribute(typeof(Precision))]
	public abstract class PrecisionCollectionOrmTemplate : CollectionTemplate
		{
		/// <summary>
		/// Passes typeof(Precision) to the base constructor, the same type named in the
		/// TypedCollectionAttribute above.
		/// </summary>
		public PrecisionCollectionOrmTemplate() : base(typeof(Precision))
			{
			}
			
		/// <summary>
		/// The getter casts the stored object to Precision. Every assignment through the indexer
		/// throws NotSupportedException, so items can only be added through Add.
		/// </summary>
		public Precision this[int index]
			{
			get { return (Precision)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
			}

		public PrecisionCollection FilterBy(string property, object searchValue)
			{
			return FilterBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Reads the named property of each item through the item's string indexer and keeps the
		/// items that match, in their current order. An empty source gives an empty result. Unlike
		/// the property-specific filters, this one does not copy Parent onto the result.
		/// </summary>
		public PrecisionCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
			PrecisionCollection tempCollection = new PrecisionCollection();
			
			foreach (Precision item in List)
				{
				if (Match(comparer, item[property], searchValue))
					tempCollection.Add(item);
				}
			
			return tempCollection;
			}		
			
		public PrecisionCollection SortBy(string property)
			{
			return SortBy(property, SortDirection.Ascending);
			}

        /// <summary>
        /// Sorts ascending by the named property, then reverses the whole list when Descending is
        /// asked for. It returns this instance cast to PrecisionCollection, so it throws
        /// InvalidCastException if the runtime type is not one.
        /// </summary>
        public PrecisionCollection SortBy(string property, SortDirection sortDirection)
			{
			InnerList.Sort(new ObjectPropertyComparer(property));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (PrecisionCollection)this;
			}	
						
			public Precision FindBy(string property, object searchValue)
			{
			return FindBy(property, searchValue, CompareType.Equals);
			}
			
		/// <summary>
		/// Returns the first matching item in list order, so when several items match, the current
		/// sort order decides which one is returned. Returns null when nothing matches or the list
		/// is empty.
		/// </summary>
		public Precision FindBy(string property, object searchValue, CompareType comparer)
			{
			foreach (Precision item in List)
				{
				if (Match(comparer, item[property], searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
	/// <summary>
	/// Returns the result of List.Add, which under the IList contract is the new item's position.
	/// </summary>
	public int Add(Precision newPrecision)
			{
			return List.Add(newPrecision);				
			}
			
		public Precision FindByPrecisionID(string searchValue)
			{
			return FindByPrecisionID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// PrecisionID is matched as a string, so this collection has no parsing overloads.
		/// </summary>
		public Precision FindByPrecisionID(string searchValue, CompareType comparer)
			{
			foreach (Precision item in List)
				{
				if (Match(comparer, item.PrecisionID, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		public Precision FindByPrecisionDescription(string searchValue)
			{
			return FindByPrecisionDescription(searchValue, CompareType.Equals);
			}
						
		public Precision FindByPrecisionDescription(string searchValue, CompareType comparer)
			{
			foreach (Precision item in List)
				{
				if (Match(comparer, item.PrecisionDescription, searchValue))
					{
					return item;
					}
				}
			return null;
			}
			
		public PrecisionCollection FilterByPrecisionID(string searchValue)
			{
			return FilterByPrecisionID(searchValue, CompareType.Equals);
			}
						
		/// <summary>
		/// Runs the same scan as FindByPrecisionID but collects every match. The result also takes
		/// this collection's Parent.
		/// </summary>
		public PrecisionCollection FilterByPrecisionID(string searchValue, CompareType comparer)
			{
			PrecisionCollection tempCollection = new PrecisionCollection();
			
			foreach (Precision item in List)
				{
				if (Match(comparer, item.PrecisionID, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
			
		public PrecisionCollection FilterByPrecisionDescription(string searchValue)
			{
			return FilterByPrecisionDescription(searchValue, CompareType.Equals);
			}
						
		public PrecisionCollection FilterByPrecisionDescription(string searchValue, CompareType comparer)
			{
			PrecisionCollection tempCollection = new PrecisionCollection();
			
			foreach (Precision item in List)
				{
				if (Match(comparer, item.PrecisionDescription, searchValue))
					{
					tempCollection.Add(item);
					}
				}
			tempCollection.Parent = this.Parent;
			
			return tempCollection;
			}
							
		public PrecisionCollection SortByPrecisionID(SortDirection sortDirection)
			{
			// The property name is passed as text, so the compiler does not check it against the
			// PrecisionID property.
			InnerList.Sort(new ObjectPropertyComparer("PrecisionID"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (PrecisionCollection)this;
			}
			
		public PrecisionCollection SortByPrecisionDescription(SortDirection sortDirection)
			{
			// Descending order comes from reversing an ascending sort, so items with equal
			// descriptions also end up in reversed relative order.
			InnerList.Sort(new ObjectPropertyComparer("PrecisionDescription"));
			
			if(sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			
			return (PrecisionCollection)this;
			}
		}
	#endregion
}
