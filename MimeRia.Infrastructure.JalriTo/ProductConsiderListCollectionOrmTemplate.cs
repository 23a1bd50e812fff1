/*
 * Keeps a typed list of ProductConsiderList rows, built the same way as the
 * ProcessToWorkflowAssignment collection. It has a read-only indexer, Add as the only way in,
 * first-match FindBy methods that return null when nothing fits, FilterBy methods that build a new
 * ProductConsiderListCollection, and SortBy methods that reorder InnerList in place and return
 * this. ID is an SqlInt32 and ProductID is a plain int, so their string overloads use
 * SqlInt32.Parse and Int32.Parse, and both throw on text that is not a whole number.
 */
using System;
using System.Data.OleDb;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The class is abstract; the casts to ProductConsiderListCollection in the SortBy methods
	/// succeed only when the instance is that type or derives from it.
	/// </summary>
	[TypedCollection(typeof(ProductConsiderList))]
	public abstract class ProductConsiderListCollectionOrmTemplate : CollectionTemplate
	{

		
		/// <summary>
		/// Reads cast the stored item to ProductConsiderList; writes through the indexer always
		/// throw NotSupportedException, so Add is the only entry point.
		/// </summary>
		public ProductConsiderListCollectionOrmTemplate():base(typeof(ProductConsiderList))   {		}		public ProductConsiderList this[int index]
		{
			get
			{
				return (ProductConsiderList)List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}

		public ProductConsiderListCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property,  searchValue,  CompareType.Equal);
		}
		/// <summary>
		/// Looks up each row's value through its string indexer by the property name and keeps
		/// every row Match accepts, in the current list order.
		/// </summary>
		public ProductConsiderListCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			ProductConsiderListCollection collection = new ProductConsiderListCollection();
			foreach( ProductConsiderList ProductConsiderList in List)
			{
				if ( Match ( comparer, ProductConsiderList[property], searchValue ) )
					collection.Add( ProductConsiderList ) ;
			}
			return collection;
		}
		
		
		
		public ProductConsiderListCollection SortBy(string property)
		{
			return SortBy(property , SortDirection.Ascending );
		}
		
		/// <summary>
		/// Sorts InnerList ascending by the named property, then reverses it for Dscending; this
		/// collection itself is changed, not a copy.
		/// </summary>
		public ProductConsiderListCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProductConsiderListCollection)this;
		}
		
		public ProductConsiderList FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue , CompareType.Equal);
		}
		
		/// <summary>
		/// Returns the first row Match accepts in the current order, or null when none does or the
		/// list is empty.
		/// </summary>
		public ProductConsiderList FindBy(string property, object searchValue, CompareType comparer)
		{
			
			foreach (ProductConsiderList ProductConsiderList in List)
			{
				if(Match(comparer,ProductConsiderList[property],searchValue))
					return ProductConsiderList;
			}
			return null;
		}
		
		
		public int Add(ProductConsiderList newProductConsiderList)
		{
			return List.Add(newProductConsiderList);
		}
		
		
		
		public ProductConsiderList FindByID(SqlInt32 searchValue)
		{
			return FindByID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// First-match scan on the SqlInt32 ID column.
		/// </summary>
		public ProductConsiderList FindByID(SqlInt32 searchValue, CompareType comparer)
		{
			
			foreach (ProductConsiderList ProductConsiderList in List)
			{
				if(Match(comparer,ProductConsiderList.ID,searchValue))
					return ProductConsiderList;
			}
			return null;
		}

		public ProductConsiderList FindByID(string searchValue)
		{
			return FindByID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProductConsiderList FindByID(string searchValue, CompareType comparer)
		{
			// SqlInt32.Parse turns "12" into 12; text that is not a whole number throws before the
			// search.
			return FindByID(SqlInt32.Parse(searchValue),  comparer);
		}

		
		
		public ProductConsiderList FindByProductID(int searchValue)
		{
			return FindByProductID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// ProductID is a plain int, so this overload takes an int rather than an SqlInt32.
		/// </summary>
		public ProductConsiderList FindByProductID(int searchValue, CompareType comparer)
		{
			
			foreach (ProductConsiderList ProductConsiderList in List)
			{
				if(Match(comparer,ProductConsiderList.ProductID,searchValue))
					return ProductConsiderList;
			}
			return null;
		}

		public ProductConsiderList FindByProductID(string searchValue)
		{
			// Int32.Parse throws FormatException for "abc" and OverflowException for values beyond
			// the int range.
			return FindByProductID(Int32.Parse(searchValue), CompareType.Equal);
		}
		public ProductConsiderList FindByProductID(string searchValue, CompareType comparer)
		{
			return FindByProductID(Int32.Parse(searchValue),  comparer);
		}

		
		
		#region | FilterBy

		public ProductConsiderListCollection FilterByID(SqlInt32 searchValue)
		{
			return FilterByID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Copies every row whose ID Match accepts into a new collection and gives it this
		/// collection's Parent; the result is empty, not null, when nothing matches.
		/// </summary>
		public ProductConsiderListCollection FilterByID(SqlInt32 searchValue, CompareType comparer)
		{
			ProductConsiderListCollection collection = new ProductConsiderListCollection();
			foreach (ProductConsiderList ProductConsiderList in List)
			{
				if(Match(comparer,ProductConsiderList.ID,searchValue))
					collection.Add(ProductConsiderList);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProductConsiderListCollection FilterByID(string searchValue)
		{
			return FilterByID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProductConsiderListCollection FilterByID(string searchValue, CompareType comparer)
		{
			return FilterByID(SqlInt32.Parse(searchValue), comparer);
		}
		
		
		public ProductConsiderListCollection FilterByProductID(int searchValue)
		{
			return FilterByProductID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filtering pattern on the int ProductID column, with Parent carried over to the
		/// result.
		/// </summary>
		public ProductConsiderListCollection FilterByProductID(int searchValue, CompareType comparer)
		{
			ProductConsiderListCollection collection = new ProductConsiderListCollection();
			foreach (ProductConsiderList ProductConsiderList in List)
			{
				if(Match(comparer,ProductConsiderList.ProductID,searchValue))
					collection.Add(ProductConsiderList);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProductConsiderListCollection FilterByProductID(string searchValue)
		{
			return FilterByProductID(Int32.Parse(searchValue), CompareType.Equal);
		}
		public ProductConsiderListCollection FilterByProductID(string searchValue, CompareType comparer)
		{
			return FilterByProductID(Int32.Parse(searchValue), comparer);
		}
		
		
		#endregion
		#region | SortBy


		/// <summary>
		/// The literal "ID" handed to the comparer must match the property's name; Dscending
		/// reverses the ascending order afterwards.
		/// </summary>
		public ProductConsiderListCollection SortByID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProductConsiderListCollection)this;
		}
		

		/// <summary>
		/// Sorts in place by ProductID and returns this same collection.
		/// </summary>
		public ProductConsiderListCollection SortByProductID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProductID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProductConsiderListCollection)this;
		}
		
		#endregion
	}

} // end of root namespace
