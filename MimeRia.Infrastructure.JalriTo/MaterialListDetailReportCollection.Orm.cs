/*
 * Keeps MaterialListDetailReport objects in a typed, in-memory collection built on
 * OrmLib.CollectionTemplate, and offers lookups, filters and sorts over the items it already
 * holds; none of these methods reads from or writes to the database. Items go in through Add,
 * because the indexer setter throws. The FindBy methods scan the list in its current order and
 * return the first match or null. The FilterBy methods build a new
 * MaterialListDetailReportCollection that holds the same object references. The SortBy methods
 * reorder this instance in place and return it, so a sort changes what later finds and filters see
 * first. Each string overload parses its text and then calls the typed overload with the same
 * comparer.
 */
using System;
using System.Data.SqlClient;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The class is abstract, and its sort methods cast this to MaterialListDetailReportCollection
	/// before returning it. The object in use must therefore be that derived type, or the cast
	/// throws InvalidCastException.
	/// </summary>
	[OrmLib.TypedCollectionAttribute(typeof(MaterialListDetailReport))]
	abstract public class MaterialListDetailReportCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		////////// Class Initialization //////////
		public MaterialListDetailReportCollectionOrmTemplate() : base(typeof(MaterialListDetailReport))
		{
		}

		////////// Indexer //////////
		public MaterialListDetailReport this[int index] { 
			get { 
				// Returns the stored item, cast back from object to MaterialListDetailReport.
				return (MaterialListDetailReport)List[index]; 
			}
			set {
				// Replacing an item by index is refused with NotSupportedException, so this class
				// puts items in only through Add.
				throw new System.NotSupportedException("Please use the Add() method.");
			}
		}

		////////// Filter/Search/Sort Methods //////////
		public MaterialListDetailReportCollection FilterBy(string property, object searchValue) 
		{
			// Uses an Equal comparison by default.
			return FilterBy(property, searchValue, OrmLib.CompareType.Equal);
		}

		/// <summary>
		/// Reads the field by name through the item's string indexer, so property must be a name
		/// that indexer accepts. This collection is left unchanged.
		/// </summary>
		public MaterialListDetailReportCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer) 
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				// Match applies the comparer to the item's value and searchValue. For example,
				// with Equal, items whose values are 2, 5 and 2 in that order, and a search value
				// of 2, the first and third items are copied in that order.
				if(Match(comparer, tObj[property], searchValue)) { 
					// The same object is added, not a copy, so an edit made through the filtered
					// collection also shows in this one.
					matchingCollection.Add(tObj); 
				}
			}
			// When nothing matches, the result is an empty collection, not null.
			return matchingCollection;
		}

		public MaterialListDetailReportCollection SortBy(string property) 
		{
			// Ascending is the default direction.
			return SortBy (property, OrmLib.SortDirection.Asc);
		}

		public MaterialListDetailReportCollection SortBy(string property, OrmLib.SortDirection sortDirection) 
		{
			// Sorts the backing list in place by the named property, so the new order holds for
			// every later index, FindBy and FilterBy call on this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer(property));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				// Descending order comes from an ascending sort followed by a reverse. Keys 3, 1,
				// 2 become 1, 2, 3 and then 3, 2, 1, and items with equal keys also swap relative
				// to the ascending result.
				InnerList.Reverse();
			}
			// Returns this same instance, not a sorted copy, so calls can be chained.
			return (MaterialListDetailReportCollection)this;
		}
		public MaterialListDetailReport FindBy(string property, object searchValue) 
		{
			// Uses an Equal comparison by default.
			return FindBy(property, searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindBy(string property, object searchValue, OrmLib.CompareType comparer) 
		{
			// Scans in the current list order and stops at the first item that Match accepts. With
			// a comparer such as greater-than, the result is the first such item in list order,
			// not the nearest value, so it can change after a SortBy.
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj[property], searchValue)) { 
					return tObj; 
				}
			}
			// Returns null, not an exception, when no item matches.
			return null;
		}

		////////// Add Method //////////
		public int Add(MaterialListDetailReport newMaterialListDetailReport)
		{
			// Returns the position the underlying list gives the new item.
			return List.Add(newMaterialListDetailReport);
		}

		////////// FindBy Methods //////////
		public MaterialListDetailReport FindByMaterialListDetailReportID(int searchValue)
		{
			return FindByMaterialListDetailReportID(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByMaterialListDetailReportID(int searchValue, OrmLib.CompareType comparer)
		{
			// MaterialListDetailReportID is compared as a plain int, while the other typed
			// searches below pass SqlTypes values to Match.
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.MaterialListDetailReportID, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByMaterialListDetailReportID(string searchValue)
		{
			// Int32.Parse throws before any item is examined. It throws FormatException for text
			// that is not a number, OverflowException for values outside the int range, and
			// ArgumentNullException for null.
			return FindByMaterialListDetailReportID(Int32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByMaterialListDetailReportID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByMaterialListDetailReportID(Int32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReport FindByMaterialListID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByMaterialListID(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByMaterialListID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				// MaterialListID is a SqlInt32, so Match alone decides how a database null on
				// either side compares.
				if(Match(comparer, tObj.MaterialListID, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByMaterialListID(string searchValue)
		{
			// SqlInt32.Parse converts the text before the scan begins, so unreadable text throws
			// instead of returning null.
			return FindByMaterialListID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByMaterialListID(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByMaterialListID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReport FindByMaterialListDetailId(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByMaterialListDetailId(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByMaterialListDetailId(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				// Same first-match scan, keyed on the SqlInt32 MaterialListDetailId.
				if(Match(comparer, tObj.MaterialListDetailId, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByMaterialListDetailId(string searchValue)
		{
			return FindByMaterialListDetailId(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByMaterialListDetailId(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByMaterialListDetailId(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReport FindByPlotLabel(string searchValue)
		{
			return FindByPlotLabel(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByPlotLabel(string searchValue, OrmLib.CompareType comparer)
		{
			// Strings go to Match as they are, so this search has no parse step that could fail.
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.PlotLabel, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByDecimalLength(System.Data.SqlTypes.SqlDouble searchValue)
		{
			return FindByDecimalLength(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByDecimalLength(System.Data.SqlTypes.SqlDouble searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				// DecimalLength is a SqlDouble, and Match with the chosen comparer decides whether
				// two doubles count as matching.
				if(Match(comparer, tObj.DecimalLength, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByDecimalLength(string searchValue)
		{
			// SqlDouble.Parse converts the text first and throws on text that is not a number.
			return FindByDecimalLength(System.Data.SqlTypes.SqlDouble.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByDecimalLength(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByDecimalLength(System.Data.SqlTypes.SqlDouble.Parse(searchValue), comparer);
		}

		public MaterialListDetailReport FindByQuantity(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FindByQuantity(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByQuantity(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				// Same first-match scan, keyed on the SqlInt32 Quantity.
				if(Match(comparer, tObj.Quantity, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByQuantity(string searchValue)
		{
			return FindByQuantity(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByQuantity(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByQuantity(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReport FindByProductDescription(string searchValue)
		{
			return FindByProductDescription(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByProductDescription(string searchValue, OrmLib.CompareType comparer)
		{
			// ProductDescription and Operation are strings passed straight to Match, just as
			// PlotLabel is.
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.ProductDescription, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByOperation(string searchValue)
		{
			return FindByOperation(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByOperation(string searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.Operation, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByCreateDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
		{
			return FindByCreateDateTime(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReport FindByCreateDateTime(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailReport tObj in List) {
				// CreateDateTime is compared as a SqlDateTime value.
				if(Match(comparer, tObj.CreateDateTime, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailReport FindByCreateDateTime(string searchValue)
		{
			// SqlDateTime.Parse throws on unreadable text and on dates outside the SqlDateTime
			// range, so such a search fails before any scan.
			return FindByCreateDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReport FindByCreateDateTime(string searchValue, OrmLib.CompareType comparer)
		{
			return FindByCreateDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
		}

		////////// FilterBy Methods //////////
		public MaterialListDetailReportCollection FilterByMaterialListDetailReportID(int searchValue)
		{
			return FilterByMaterialListDetailReportID(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByMaterialListDetailReportID(int searchValue, OrmLib.CompareType comparer)
		{
			// Each typed filter builds a fresh collection, so the collection it was called on
			// keeps its items and order.
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.MaterialListDetailReportID, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			// Copies this collection's Parent reference onto the result, so the filtered
			// collection carries the same Parent as its source.
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByMaterialListDetailReportID(string searchValue)
		{
			// Parses with Int32.Parse, which throws on bad or null text, before any filtering.
			return FilterByMaterialListDetailReportID(Int32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByMaterialListDetailReportID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByMaterialListDetailReportID(Int32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReportCollection FilterByMaterialListID(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByMaterialListID(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByMaterialListID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				// Items whose MaterialListID passes Match are added in the current list order. An
				// example call is FilterByMaterialListID(7), which returns every item whose
				// MaterialListID equals 7.
				if(Match(comparer, tObj.MaterialListID, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByMaterialListID(string searchValue)
		{
			// A parse failure here throws before the new collection is created.
			return FilterByMaterialListID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByMaterialListID(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByMaterialListID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReportCollection FilterByMaterialListDetailId(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByMaterialListDetailId(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByMaterialListDetailId(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.MaterialListDetailId, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByMaterialListDetailId(string searchValue)
		{
			return FilterByMaterialListDetailId(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByMaterialListDetailId(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByMaterialListDetailId(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReportCollection FilterByPlotLabel(string searchValue)
		{
			return FilterByPlotLabel(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByPlotLabel(string searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				// Keeps every matching PlotLabel, where FindByPlotLabel stops at the first.
				if(Match(comparer, tObj.PlotLabel, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByDecimalLength(System.Data.SqlTypes.SqlDouble searchValue)
		{
			return FilterByDecimalLength(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByDecimalLength(System.Data.SqlTypes.SqlDouble searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.DecimalLength, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByDecimalLength(string searchValue)
		{
			// Any text that SqlDouble.Parse rejects throws before filtering starts.
			return FilterByDecimalLength(System.Data.SqlTypes.SqlDouble.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByDecimalLength(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByDecimalLength(System.Data.SqlTypes.SqlDouble.Parse(searchValue), comparer);
		}

		public MaterialListDetailReportCollection FilterByQuantity(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return FilterByQuantity(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByQuantity(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				// Items are shared, not copied, as in every filter here.
				if(Match(comparer, tObj.Quantity, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByQuantity(string searchValue)
		{
			return FilterByQuantity(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByQuantity(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByQuantity(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}

		public MaterialListDetailReportCollection FilterByProductDescription(string searchValue)
		{
			return FilterByProductDescription(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByProductDescription(string searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.ProductDescription, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByOperation(string searchValue)
		{
			return FilterByOperation(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByOperation(string searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.Operation, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByCreateDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
		{
			return FilterByCreateDateTime(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailReportCollection FilterByCreateDateTime(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailReportCollection matchingCollection = new MaterialListDetailReportCollection();
			foreach (MaterialListDetailReport tObj in List) {
				if(Match(comparer, tObj.CreateDateTime, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailReportCollection FilterByCreateDateTime(string searchValue)
		{
			// SqlDateTime.Parse range and format errors throw before filtering.
			return FilterByCreateDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailReportCollection FilterByCreateDateTime(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterByCreateDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
		}

		////////// Sort methods //////////
		public MaterialListDetailReportCollection SortByMaterialListDetailReportID (OrmLib.SortDirection sortDirection)
		{
			// The property name is passed to ObjectPropertyComparer as text. A rename of
			// MaterialListDetailReportID that misses this string leaves the sort keyed on the old
			// name.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("MaterialListDetailReportID"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				// Descending order reverses the ascending result, as in SortBy(string,
				// SortDirection).
				InnerList.Reverse();
			}
			// These typed sorts have no overload without a direction, unlike SortBy(string).
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByMaterialListID (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by MaterialListID and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("MaterialListID"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByMaterialListDetailId (OrmLib.SortDirection sortDirection)
		{
			// Keyed on the text "MaterialListDetailId", which must match the property's exact
			// spelling and case.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("MaterialListDetailId"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByPlotLabel (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by PlotLabel and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("PlotLabel"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByDecimalLength (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by DecimalLength and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("DecimalLength"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByQuantity (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by Quantity and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("Quantity"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByProductDescription (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by ProductDescription and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("ProductDescription"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByOperation (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by Operation and reorders this instance.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("Operation"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

		public MaterialListDetailReportCollection SortByCreateDateTime (OrmLib.SortDirection sortDirection)
		{
			// A call such as FilterByQuantity(3).SortByCreateDateTime(Desc) reorders only the
			// filtered collection and leaves the source's order as it was.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("CreateDateTime"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailReportCollection)this;
		}

	}
	
}
