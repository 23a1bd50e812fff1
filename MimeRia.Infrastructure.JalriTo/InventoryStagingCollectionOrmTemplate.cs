/*
 * Holds InventoryStaging records as a strongly typed collection over the OrmLib CollectionTemplate
 * base, with lookup, filtering and sorting. Items enter only through Add, because the indexer's
 * setter throws. Find methods scan the list in order and return the first item that the base Match
 * accepts under a CompareType, or null if none is accepted. Filter methods run the same scan but
 * gather every accepted item into a new InventoryStagingCollection. Sort methods reorder this
 * collection in place through InnerList and return the same instance cast to the concrete class.
 * String overloads parse the text to the column's type and delegate, and overloads without a
 * CompareType pass CompareType.Equals.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
  ///  <summary>
  ///  This class is a generic OrmLib template.
  ///  It gets inherited into the concrete <c>InventoryStagingCollection</c> class.
  ///  If your business class needs custom business methods, put them in the concrete class.
  ///  However, you should not need to modify this class,
  ///  since it gets regenerated periodically, and your modifications will get overwritten.
  ///  
  /// Strongly Typed Collection of InventoryStaging
  /// </summary>
  [TypedCollection(typeof(InventoryStaging))]
        
  public abstract class InventoryStagingCollectionOrmTemplate : CollectionTemplate
  {


    

    /// <summary>
    /// Passes the base the same element type that the TypedCollection attribute names.
    /// </summary>
    public InventoryStagingCollectionOrmTemplate() : base(typeof(InventoryStaging))
    {}

        /// <summary>
        /// Each read goes through List and is cast to InventoryStaging, so an element of any other
        /// type stored in List would throw InvalidCastException here.
        /// </summary>
        public InventoryStaging this[int index]
        {
            get { return (InventoryStaging) List[index]; }
            // Replacing an element by position is refused for every index; callers must use Add,
            // which can only append.
            set { throw new System.NotSupportedException("Please use the Add() method."); }
        }


        /// <summary>
        /// Shorthand for the three-argument FilterBy with CompareType.Equals.
        /// </summary>
        public InventoryStagingCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Filters on a property named at run time: item[property] is read from each element and
        /// tested with Match. The result is a new collection that holds the same item objects, not
        /// copies, so edits to a returned item are visible here too. An empty list or a search with
        /// no hits gives an empty collection, never null.
        /// </summary>
        public InventoryStagingCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();

            foreach (InventoryStaging item in List)
            {
                // Match gets the comparer, the item's value and the search value, in that order.
                if (Match(comparer, item[property], searchValue))
                {
                    ret.Add(item);
                }
            }

            // Parent is not copied onto this result, unlike the per-column FilterBy methods
            // further down.
            return ret;
        }



        /// <summary>
        /// Uses ascending order when no direction is given.
        /// </summary>
        public InventoryStagingCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }


        /// <summary>
        /// Sorts this collection itself, not a copy: InnerList is sorted ascending by the named
        /// property, then reversed when Descending is asked for. Example: values 3, 1, 2 become 1,
        /// 2, 3, or 3, 2, 1 for descending.
        /// </summary>
        public InventoryStagingCollection SortBy(string property, SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer(property));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            // Returns this same instance so calls can be chained. The cast succeeds only when the
            // runtime object is an InventoryStagingCollection; any other subclass throws
            // InvalidCastException here.
            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        /// <summary>
        /// Shorthand for the three-argument FindBy with CompareType.Equals.
        /// </summary>
        public InventoryStaging FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Walks the list from index 0 and stops at the first accepted item, so among duplicates
        /// the earliest one wins. It returns null on an empty list or when nothing is accepted.
        /// </summary>
        public InventoryStaging FindBy(string property, object searchValue, CompareType comparer)
        {
            foreach (InventoryStaging item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        /// <summary>
        /// Appends through List and returns the position the new item got, e.g. 0 for the first
        /// item added to an empty collection.
        /// </summary>
        public int Add(InventoryStaging newInventoryStaging)
        {
            return List.Add(newInventoryStaging);
        }


        public InventoryStaging FindByInventoryStagingID(int searchValue)
        {
            return FindByInventoryStagingID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Same first-match scan as FindBy, but it reads InventoryStagingID directly instead of by
        /// name, so a renamed property fails at compile time rather than at run time.
        /// </summary>
        public InventoryStaging FindByInventoryStagingID(int searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.InventoryStagingID, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        /// <summary>
        /// int.Parse throws FormatException for non-numeric text, OverflowException beyond the
        /// Int32 range and ArgumentNullException for null; in those cases no search happens.
        /// </summary>
        public InventoryStaging FindByInventoryStagingID(string searchValue)
        {
            return FindByInventoryStagingID(int.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStaging FindByInventoryStagingID(string searchValue, CompareType comparer)
        {
            return FindByInventoryStagingID(int.Parse(searchValue), comparer);
        }


        public InventoryStaging FindByDecimalLength(SqlDecimal searchValue)
        {
            return FindByDecimalLength(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Compares SqlDecimal values through Match; the first accepted item in list order is
        /// returned, or null.
        /// </summary>
        public InventoryStaging FindByDecimalLength(SqlDecimal searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.DecimalLength, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByDecimalLength(string searchValue)
        {
            // SqlDecimal.Parse converts the text before the scan, so unparsable text throws
            // instead of returning null.
            return FindByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStaging FindByDecimalLength(string searchValue, CompareType comparer)
        {
            return FindByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
        }


        public InventoryStaging FindByQuantity(SqlInt32 searchValue)
        {
            return FindByQuantity(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// First-match scan on Quantity using SqlInt32 values.
        /// </summary>
        public InventoryStaging FindByQuantity(SqlInt32 searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.Quantity, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByQuantity(string searchValue)
        {
            // SqlInt32.Parse runs first, so parse failures surface as exceptions rather than as a
            // null result.
            return FindByQuantity(SqlInt32.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStaging FindByQuantity(string searchValue, CompareType comparer)
        {
            return FindByQuantity(SqlInt32.Parse(searchValue), comparer);
        }


        public InventoryStaging FindBySourceLocation(string searchValue)
        {
            return FindBySourceLocation(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// SourceLocation is compared as a string with no parsing, so the only other overload is
        /// the equality shorthand.
        /// </summary>
        public InventoryStaging FindBySourceLocation(string searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.SourceLocation, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByDestLocation(string searchValue)
        {
            return FindByDestLocation(searchValue, CompareType.Equals);
        }


        public InventoryStaging FindByDestLocation(string searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.DestLocation, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByProductionRunID(SqlInt32 searchValue)
        {
            return FindByProductionRunID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// First-match scan on ProductionRunID, searched with a SqlInt32 like Quantity.
        /// </summary>
        public InventoryStaging FindByProductionRunID(SqlInt32 searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.ProductionRunID, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByProductionRunID(string searchValue)
        {
            return FindByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStaging FindByProductionRunID(string searchValue, CompareType comparer)
        {
            // Parses the text with SqlInt32.Parse and then delegates with the caller's comparer.
            return FindByProductionRunID(SqlInt32.Parse(searchValue), comparer);
        }


        public InventoryStaging FindByWorkOrderName(string searchValue)
        {
            return FindByWorkOrderName(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String column matched as given, with no parsing step.
        /// </summary>
        public InventoryStaging FindByWorkOrderName(string searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.WorkOrderName, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStaging FindByUOM(string searchValue)
        {
            return FindByUOM(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String column matched as given; the first accepted item is returned, or null.
        /// </summary>
        public InventoryStaging FindByUOM(string searchValue, CompareType comparer)
        {
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.UOM, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public InventoryStagingCollection FilterByInventoryStagingID(int searchValue)
        {
            return FilterByInventoryStagingID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Collects every item whose InventoryStagingID is accepted, where FindByInventoryStagingID
        /// stops at the first one.
        /// </summary>
        public InventoryStagingCollection FilterByInventoryStagingID(int searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.InventoryStagingID, searchValue))
                {
                    ret.Add(item);
                }
            }

            // Copies this collection's Parent onto the subset, so the subset refers to the same
            // parent as its source.
            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByInventoryStagingID(string searchValue)
        {
            return FilterByInventoryStagingID(int.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStagingCollection FilterByInventoryStagingID(string searchValue, CompareType comparer)
        {
            // Parses the text with int.Parse, which throws on bad input, then delegates with the
            // given comparer.
            return FilterByInventoryStagingID(int.Parse(searchValue), comparer);
        }


        public InventoryStagingCollection FilterByDecimalLength(SqlDecimal searchValue)
        {
            return FilterByDecimalLength(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Collects every item whose DecimalLength is accepted into a new collection that shares
        /// the item objects.
        /// </summary>
        public InventoryStagingCollection FilterByDecimalLength(SqlDecimal searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.DecimalLength, searchValue))
                {
                    ret.Add(item);
                }
            }

            // The subset takes over this collection's Parent, as the other per-column filters do.
            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByDecimalLength(string searchValue)
        {
            return FilterByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStagingCollection FilterByDecimalLength(string searchValue, CompareType comparer)
        {
            // SqlDecimal.Parse runs before filtering, so bad text throws instead of giving an
            // empty result.
            return FilterByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
        }


        public InventoryStagingCollection FilterByQuantity(SqlInt32 searchValue)
        {
            return FilterByQuantity(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Collects all items whose Quantity is accepted under the comparer.
        /// </summary>
        public InventoryStagingCollection FilterByQuantity(SqlInt32 searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.Quantity, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByQuantity(string searchValue)
        {
            return FilterByQuantity(SqlInt32.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStagingCollection FilterByQuantity(string searchValue, CompareType comparer)
        {
            // Parses with SqlInt32.Parse, then delegates.
            return FilterByQuantity(SqlInt32.Parse(searchValue), comparer);
        }


        public InventoryStagingCollection FilterBySourceLocation(string searchValue)
        {
            return FilterBySourceLocation(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String filter on SourceLocation; the result is empty, not null, when nothing is
        /// accepted.
        /// </summary>
        public InventoryStagingCollection FilterBySourceLocation(string searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.SourceLocation, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByDestLocation(string searchValue)
        {
            return FilterByDestLocation(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String filter on DestLocation, with the same Parent copy and shared items as the other
        /// filters.
        /// </summary>
        public InventoryStagingCollection FilterByDestLocation(string searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.DestLocation, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByProductionRunID(SqlInt32 searchValue)
        {
            return FilterByProductionRunID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Collects every item whose ProductionRunID is accepted.
        /// </summary>
        public InventoryStagingCollection FilterByProductionRunID(SqlInt32 searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.ProductionRunID, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByProductionRunID(string searchValue)
        {
            return FilterByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }


        public InventoryStagingCollection FilterByProductionRunID(string searchValue, CompareType comparer)
        {
            // SqlInt32.Parse runs first, so parse failures throw before any item is checked.
            return FilterByProductionRunID(SqlInt32.Parse(searchValue), comparer);
        }


        public InventoryStagingCollection FilterByWorkOrderName(string searchValue)
        {
            return FilterByWorkOrderName(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String filter on WorkOrderName.
        /// </summary>
        public InventoryStagingCollection FilterByWorkOrderName(string searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.WorkOrderName, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        public InventoryStagingCollection FilterByUOM(string searchValue)
        {
            return FilterByUOM(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// String filter on UOM, with the same Parent copy as the other per-column filters.
        /// </summary>
        public InventoryStagingCollection FilterByUOM(string searchValue, CompareType comparer)
        {
            InventoryStagingCollection ret = new InventoryStagingCollection();
            
            foreach(InventoryStaging item in List)
            {
                if (Match(comparer, item.UOM, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        /// <summary>
        /// Unlike SortBy, there is no overload that defaults the direction, so callers always pass
        /// one. The property is named by a string literal, so the compiler will not catch a renamed
        /// InventoryStagingID here.
        /// </summary>
        public InventoryStagingCollection SortByInventoryStagingID(SortDirection sortDirection)
        {
            // Ascending sort first; a descending order is produced only by the reversal below.
            InnerList.Sort(new ObjectPropertyComparer("InventoryStagingID"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            // Returns the same mutated instance, so the caller's reference and this result show
            // the same order.
            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByDecimalLength(SortDirection sortDirection)
        {
            // Sorts in place by DecimalLength, named by string.
            InnerList.Sort(new ObjectPropertyComparer("DecimalLength"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByQuantity(SortDirection sortDirection)
        {
            // Sorts in place by Quantity, reversed afterwards for Descending.
            InnerList.Sort(new ObjectPropertyComparer("Quantity"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortBySourceLocation(SortDirection sortDirection)
        {
            // Sorts in place by SourceLocation.
            InnerList.Sort(new ObjectPropertyComparer("SourceLocation"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByDestLocation(SortDirection sortDirection)
        {
            // Sorts in place by DestLocation.
            InnerList.Sort(new ObjectPropertyComparer("DestLocation"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByProductionRunID(SortDirection sortDirection)
        {
            // Sorts in place by ProductionRunID.
            InnerList.Sort(new ObjectPropertyComparer("ProductionRunID"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByWorkOrderName(SortDirection sortDirection)
        {
            // Sorts in place by WorkOrderName.
            InnerList.Sort(new ObjectPropertyComparer("WorkOrderName"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }


        public InventoryStagingCollection SortByUOM(SortDirection sortDirection)
        {
            // Sorts in place by UOM; like every sort here it changes this collection rather than
            // returning a copy.
            InnerList.Sort(new ObjectPropertyComparer("UOM"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.InventoryStagingCollection)this;
            }



  }


}
