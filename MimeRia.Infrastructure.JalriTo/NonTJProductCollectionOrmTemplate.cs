/*
 * Wraps a list of NonTJProduct items with typed lookup, filtering and sorting over
 * CollectionTemplate. Find methods walk the list in order and return the first item that Match
 * accepts, or null. Filter methods gather every accepted item into a new NonTJProductCollection
 * without reordering or changing this list, and the typed ones copy Parent onto it. Sort methods
 * reorder this list in place and return it. Typed helpers cover NonTJProductID, SupplierSeries,
 * Model, Series, Supplier, IsDelete and ProductGroupingID, and the non-string fields also take
 * text that is parsed first.
 */
using System;
using OrmLib;
namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Names NonTJProduct as the element type, the same type the constructor hands to
	/// CollectionTemplate.
	/// </summary>
	[TypedCollection(typeof(NonTJProduct))]
	public  abstract class NonTJProductCollectionOrmTemplate : CollectionTemplate
	{
		
		public  NonTJProductCollectionOrmTemplate():base(typeof(NonTJProduct))
		{
		}
		
		/// <summary>
		/// Reads by position with a cast; the setter always throws, so Add is the only way in and
		/// positions cannot be overwritten.
		/// </summary>
		public  NonTJProduct this[int index] 
		{
			get
			{
				return (NonTJProduct)(List[index]);
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		
		public NonTJProductCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Picks the property by name at run time through the item's string indexer; the result
		/// starts empty and, unlike the typed FilterBy helpers, is not given this collection's
		/// Parent.
		/// </summary>
		public NonTJProductCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			NonTJProductCollection tmp = new NonTJProductCollection();
			
			foreach ( NonTJProduct i in List)
			{
				if(base.Match(comparer, i[property], searchValue))
				{
					tmp.Add(i);
				}
			}
			
			return tmp;
		}

		public NonTJProductCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		
		/// <summary>
		/// Sorts in place, then reverses for DESC, e.g. IDs 7,2,5 become 2,5,7 and then 7,5,2. The
		/// cast at the end throws InvalidCastException unless this instance is a
		/// NonTJProductCollection.
		/// </summary>
		public NonTJProductCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();

			return (NonTJProductCollection)this;
		}
		#region FindBy系列 08/01/2015 00:35:29

		public NonTJProduct FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first item in current list order that matches, so the answer can change
		/// after any Sort call; no match or an empty list gives null.
		/// </summary>
		public NonTJProduct FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (NonTJProduct i in List)
			{
				if (base.Match(comparer, i[property], searchValue))
				{
					return i;
				}
			}
			return null;
		}

		/// <summary>
		/// Returns the position reported by List.Add.
		/// </summary>
		public int Add(NonTJProduct newNonTJProduct)
		{
			return List.Add(newNonTJProduct);
		}

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindByNonTJProductID(int searchValue)
		{
			return this.FindByNonTJProductID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// With CompareType.Equal and distinct IDs this finds at most one product; with other
		/// comparers it still returns only the first qualifying item in list order, not the best
		/// one.
		/// </summary>
		public NonTJProduct FindByNonTJProductID(int searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.NonTJProductID, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		
		public NonTJProduct FindByNonTJProductID(string searchValue)
		{
			// Parsing happens before the scan: "42" searches for 42, while null, "4x" or a number
			// outside the Int32 range throws and nothing is searched.
			return this.FindByNonTJProductID(System.Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProduct FindByNonTJProductID(string searchValue, CompareType comparer)
		{
			return this.FindByNonTJProductID(System.Int32.Parse(searchValue), comparer);
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindBySupplierSeries(string searchValue)
		{
			return this.FindBySupplierSeries(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// String fields have no parsing overload; searchValue, null included, goes straight to
		/// Match.
		/// </summary>
		public NonTJProduct FindBySupplierSeries(string searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.SupplierSeries, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindByModel(string searchValue)
		{
			return this.FindByModel(searchValue, CompareType.Equal);
		}
		
		public NonTJProduct FindByModel(string searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Model, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindBySeries(string searchValue)
		{
			return this.FindBySeries(searchValue, CompareType.Equal);
		}
		
		public NonTJProduct FindBySeries(string searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Series, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindBySupplier(string searchValue)
		{
			return this.FindBySupplier(searchValue, CompareType.Equal);
		}
		
		public NonTJProduct FindBySupplier(string searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Supplier, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue)
		{
			return this.FindByIsDelete(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// IsDelete is a SqlBoolean, so the value may be SqlBoolean.Null; how Null compares is
		/// decided by Match.
		/// </summary>
		public NonTJProduct FindByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.IsDelete, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		
		public NonTJProduct FindByIsDelete(string searchValue)
		{
			// SqlBoolean.Parse turns the text into a SqlBoolean before the scan; text it cannot
			// read throws before any item is checked.
			return this.FindByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProduct FindByIsDelete(string searchValue, CompareType comparer)
		{
			return this.FindByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}
		#endregion

		#region FindBy02 Index Frist... 08/01/2015 00:35:29
		
		public NonTJProduct FindByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FindByProductGroupingID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// ProductGroupingID is a SqlInt32 and may be SqlInt32.Null; the comparison is decided by
		/// Match.
		/// </summary>
		public NonTJProduct FindByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
		{
			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.ProductGroupingID, searchValue))
				{
					return o;
				}
			}
			return null;
		}
		
		public NonTJProduct FindByProductGroupingID(string searchValue)
		{
			// SqlInt32.Parse converts the text before the scan, and text it cannot convert throws
			// before any item is checked.
			return this.FindByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProduct FindByProductGroupingID(string searchValue, CompareType comparer)
		{
			return this.FindByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		#endregion
		#endregion
		#region 快捷方式FilterBy 01/08/2015 00:35:29
		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterByNonTJProductID(int searchValue)
		{
			return this.FilterByNonTJProductID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Keeps matches in this list's order; with CompareType.Equal and distinct IDs the result
		/// holds zero or one product, and it gets this collection's Parent.
		/// </summary>
		public NonTJProductCollection FilterByNonTJProductID(int searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.NonTJProductID, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		
		public NonTJProductCollection FilterByNonTJProductID(string searchValue)
		{
			return this.FilterByNonTJProductID(System.Int32.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProductCollection FilterByNonTJProductID(string searchValue, CompareType comparer)
		{
			return this.FilterByNonTJProductID(System.Int32.Parse(searchValue), comparer);
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterBySupplierSeries(string searchValue)
		{
			return this.FilterBySupplierSeries(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects every product whose SupplierSeries Match accepts, in list order, into a new
		/// collection that carries this collection's Parent.
		/// </summary>
		public NonTJProductCollection FilterBySupplierSeries(string searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.SupplierSeries, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterByModel(string searchValue)
		{
			return this.FilterByModel(searchValue, CompareType.Equal);
		}
		
		public NonTJProductCollection FilterByModel(string searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Model, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterBySeries(string searchValue)
		{
			return this.FilterBySeries(searchValue, CompareType.Equal);
		}
		
		public NonTJProductCollection FilterBySeries(string searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Series, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterBySupplier(string searchValue)
		{
			return this.FilterBySupplier(searchValue, CompareType.Equal);
		}
		
		public NonTJProductCollection FilterBySupplier(string searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.Supplier, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue)
		{
			return this.FilterByIsDelete(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Each result is itself a NonTJProductCollection, so filters chain, e.g.
		/// FilterByIsDelete(false).FilterBySupplier(name); the bool converts implicitly to
		/// SqlBoolean.
		/// </summary>
		public NonTJProductCollection FilterByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.IsDelete, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		
		public NonTJProductCollection FilterByIsDelete(string searchValue)
		{
			// Parses the text once, then delegates to the SqlBoolean overload with
			// CompareType.Equal.
			return this.FilterByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProductCollection FilterByIsDelete(string searchValue, CompareType comparer)
		{
			return this.FilterByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
		}
		#endregion

		#region FilterBy02 Index Frist... 08/01/2015 00:35:29
	
		public NonTJProductCollection FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FilterByProductGroupingID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Same scan as the other filters over ProductGroupingID; the result has this collection's
		/// Parent and leaves this list's order unchanged.
		/// </summary>
		public NonTJProductCollection FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
		{
			NonTJProductCollection results = new NonTJProductCollection();

			foreach (NonTJProduct o in List)
			{
				if (Match(comparer, o.ProductGroupingID, searchValue))
				{
					results.Add(o);
				}
			}
			results.Parent = this.Parent;
			return results;
		}
		
		public NonTJProductCollection FilterByProductGroupingID(string searchValue)
		{
			return this.FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public NonTJProductCollection FilterByProductGroupingID(string searchValue, CompareType comparer)
		{
			return this.FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		#endregion
		#endregion

		#region 快捷方式SortBy 01/08/2015 00:35:29

		/// <summary>
		/// Reorders this list itself, not a copy, so later Find calls and index reads see the new
		/// order.
		/// </summary>
		public NonTJProductCollection SortByNonTJProductID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("NonTJProductID"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortBySupplierSeries(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("SupplierSeries"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortByModel(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Model"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortBySeries(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Series"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortBySupplier(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Supplier"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortByIsDelete(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("IsDelete"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}

		public NonTJProductCollection SortByProductGroupingID(SortDirection sortDirection)
		{
			// The property name is a string literal that the compiler does not check, so renaming
			// ProductGroupingID needs this text changed as well; DESC again reverses the ascending
			// result.
			InnerList.Sort(new ObjectPropertyComparer("ProductGroupingID"));
			if (sortDirection == SortDirection.DESC) InnerList.Reverse();
			return (NonTJProductCollection)this;
		}
		#endregion
	}
}
