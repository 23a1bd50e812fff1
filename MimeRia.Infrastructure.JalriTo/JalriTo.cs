/*
 * Holds BatchedMaterialListDetail objects in an in-memory typed list, and wraps a single DataRow
 * as a Cart entity. The list can be searched, filtered and sorted by column. Searches walk the
 * list in its current order and compare each item's value through Match from the base collection.
 * Filters build a new collection of the matches, while sorts reorder the list in place and return
 * the same instance, so a sort changes what later first-match searches return. Cart maps database
 * nulls to null or SqlInt32.Null on read and back to DBNull.Value on write, reads the Original row
 * version once a row is deleted, and reaches its WorkOrder through the DataSet relation named
 * WorkOrderIDCart.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlTypes;

    using System.Linq;
    using System.Reflection;
    using OrmLib;
    using Microsoft.VisualBasic;

    /// <summary>
    /// The attribute and the base constructor argument both name BatchedMaterialListDetail as the
    /// item type, and the members below cast each stored item to that type.
    /// </summary>
    [TypedCollection(typeof(BatchedMaterialListDetail))]
    public abstract class BatchedMaterialListDetailCollectionOrmTemplate : CollectionTemplate {
        /// <summary>
        /// The class is abstract, so callers instantiate BatchedMaterialListDetailCollection; this
        /// constructor passes the item type up to CollectionTemplate.
        /// </summary>
        public BatchedMaterialListDetailCollectionOrmTemplate() : 
                base(typeof(BatchedMaterialListDetail)) {
            return;
        }

        /// <summary>
        /// Indexed access is effectively read-only: reading casts the stored object to
        /// BatchedMaterialListDetail, and replacing an item by position is refused.
        /// </summary>
        public BatchedMaterialListDetail this[int index] {
            get {
                return ((BatchedMaterialListDetail)(this.List[index]));
            }
            set {
                // Any assignment such as list[0] = x throws NotSupportedException, so items can
                // enter the collection only through Add.
                throw new NotSupportedException("Please use the Add() method.");
            }
        }

        /// <summary>
        /// Convenience overload that filters with CompareType.Equal.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterBy(string property, object searchValue) {
            return this.FilterBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Generic filter by property name: each item is asked for its value through its string
        /// indexer, so the name must be one that indexer resolves.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterBy(string property, object searchValue, CompareType comparer) {
            // The result is a fresh collection; the source list keeps all of its items and its
            // order.
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                // Match from the base collection decides how the item's value relates to
                // searchValue under the chosen comparer.
                if (Match(comparer, oneBatchedMaterialListDetail[property], searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            // Unlike the FilterBy methods for single columns further down, this one does not copy
            // Parent onto the result; an empty source or no matches gives an empty collection, not
            // null.
            return returnValue;
        }

        /// <summary>
        /// Ascending sort by property name; the two-argument overload below does the work in place.
        /// </summary>
        public BatchedMaterialListDetailCollection SortBy(string property) {
            return this.SortBy(property, SortDirection.Ascending);
        }

        /// <summary>
        /// Sorts this collection itself rather than a copy, so every holder of this instance sees
        /// the new order.
        /// </summary>
        public BatchedMaterialListDetailCollection SortBy(string property, SortDirection sortDirection) {
            // ObjectPropertyComparer receives the property name only as text, so a misspelt or
            // renamed property is not caught at compile time.
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending order is produced by reversing the ascending result; keys 3, 1, 2 sort to
            // 1, 2, 3 and then become 3, 2, 1.
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            // Returns the same instance for chaining; the cast succeeds only when this object is a
            // BatchedMaterialListDetailCollection and throws InvalidCastException for any other
            // subclass of this template.
            return ((BatchedMaterialListDetailCollection)(this));
        }

        /// <summary>
        /// First match by equality, or null.
        /// </summary>
        public BatchedMaterialListDetail FindBy(string property, object searchValue) {
            return this.FindBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Returns the first item in current list order whose value matches, so the answer depends
        /// on any earlier in-place sort; null means nothing matched, including when the list is
        /// empty.
        /// </summary>
        public BatchedMaterialListDetail FindBy(string property, object searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail[property], searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            // Reached only when no item matched, so callers must check for null before using the
            // result.
            return null;
        }

        /// <summary>
        /// Returns the index reported by the underlying list's Add for the new item.
        /// </summary>
        public int Add(BatchedMaterialListDetail newBatchedMaterialListDetail) {
            return this.List.Add(newBatchedMaterialListDetail);
        }

        /// <summary>
        /// Typed lookup on the int key column, which, unlike the SqlInt32 columns, has no null
        /// state.
        /// </summary>
        public BatchedMaterialListDetail FindByBatchedMaterialListDetailID(int searchValue) {
            return this.FindByBatchedMaterialListDetailID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Reads the BatchedMaterialListDetailID property directly rather than going through the
        /// string indexer used by FindBy.
        /// </summary>
        public BatchedMaterialListDetail FindByBatchedMaterialListDetailID(int searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BatchedMaterialListDetailID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        /// <summary>
        /// Text overloads parse first: int.Parse turns "42" into 42 and throws
        /// ArgumentNullException for null, FormatException for text such as "abc" and
        /// OverflowException beyond the Int32 range, all before any item is examined.
        /// </summary>
        public BatchedMaterialListDetail FindByBatchedMaterialListDetailID(string searchValue) {
            return this.FindByBatchedMaterialListDetailID(int.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByBatchedMaterialListDetailID(string searchValue, CompareType comparer) {
            return this.FindByBatchedMaterialListDetailID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// MaterialListDetailID is a SqlInt32 column; how a SqlInt32.Null search value compares is
        /// left to Match.
        /// </summary>
        public BatchedMaterialListDetail FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByMaterialListDetailID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Same first-match scan as the int-key lookup, comparing SqlInt32 MaterialListDetailID
        /// values.
        /// </summary>
        public BatchedMaterialListDetail FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.MaterialListDetailID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        /// <summary>
        /// SqlInt32.Parse converts text such as "15" into a SqlInt32 of 15 and throws for text that
        /// is not an integer, so bad input fails before the scan starts.
        /// </summary>
        public BatchedMaterialListDetail FindByMaterialListDetailID(string searchValue) {
            return this.FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByMaterialListDetailID(string searchValue, CompareType comparer) {
            return this.FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// The WorkOrderID, BoardSequence, PieceWithinBoardSequence, PieceSequence and
        /// ProductItemID lookups follow the same pattern: a typed first-match scan plus text
        /// overloads that parse with SqlInt32.Parse.
        /// </summary>
        public BatchedMaterialListDetail FindByWorkOrderID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByWorkOrderID(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByWorkOrderID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.WorkOrderID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        public BatchedMaterialListDetail FindByWorkOrderID(string searchValue) {
            return this.FindByWorkOrderID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByWorkOrderID(string searchValue, CompareType comparer) {
            return this.FindByWorkOrderID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// OutfeedCartID is a text column, so the search string is handed to Match as is with no
        /// parsing; any case handling is up to Match.
        /// </summary>
        public BatchedMaterialListDetail FindByOutfeedCartID(string searchValue) {
            return this.FindByOutfeedCartID(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByOutfeedCartID(string searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.OutfeedCartID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        /// <summary>
        /// PhysicalCartID is also text and is searched the same way as OutfeedCartID.
        /// </summary>
        public BatchedMaterialListDetail FindByPhysicalCartID(string searchValue) {
            return this.FindByPhysicalCartID(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByPhysicalCartID(string searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PhysicalCartID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        /// <summary>
        /// BundleOrder is held as a string, so the search value reaches Match unparsed, even when
        /// it looks numeric.
        /// </summary>
        public BatchedMaterialListDetail FindByBundleOrder(string searchValue) {
            return this.FindByBundleOrder(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByBundleOrder(string searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BundleOrder, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        /// <summary>
        /// Returns only the first piece with a matching BoardSequence; FilterByBoardSequence
        /// returns every piece in that board sequence.
        /// </summary>
        public BatchedMaterialListDetail FindByBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByBoardSequence(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BoardSequence, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        public BatchedMaterialListDetail FindByBoardSequence(string searchValue) {
            return this.FindByBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByBoardSequence(string searchValue, CompareType comparer) {
            return this.FindByBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// First item whose PieceWithinBoardSequence matches, taken in the current list order.
        /// </summary>
        public BatchedMaterialListDetail FindByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByPieceWithinBoardSequence(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PieceWithinBoardSequence, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        public BatchedMaterialListDetail FindByPieceWithinBoardSequence(string searchValue) {
            return this.FindByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByPieceWithinBoardSequence(string searchValue, CompareType comparer) {
            return this.FindByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// First item whose PieceSequence matches, or null.
        /// </summary>
        public BatchedMaterialListDetail FindByPieceSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByPieceSequence(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByPieceSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PieceSequence, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        public BatchedMaterialListDetail FindByPieceSequence(string searchValue) {
            return this.FindByPieceSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByPieceSequence(string searchValue, CompareType comparer) {
            return this.FindByPieceSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// First item whose ProductItemID matches; several items may share a product, and only the
        /// earliest one in list order is returned.
        /// </summary>
        public BatchedMaterialListDetail FindByProductItemID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FindByProductItemID(searchValue, CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByProductItemID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.ProductItemID, searchValue)) {
                    return oneBatchedMaterialListDetail;
                }
            }
            return null;
        }

        public BatchedMaterialListDetail FindByProductItemID(string searchValue) {
            return this.FindByProductItemID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetail FindByProductItemID(string searchValue, CompareType comparer) {
            return this.FindByProductItemID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Equality shortcut for the int-key filter.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByBatchedMaterialListDetailID(int searchValue) {
            return this.FilterByBatchedMaterialListDetailID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// The scan covers the whole list rather than stopping at the first hit, so every item with
        /// a duplicate key appears in the result, in source order.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByBatchedMaterialListDetailID(int searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BatchedMaterialListDetailID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            // Gives the filtered subset the same Parent as the source collection; the generic
            // FilterBy above skips this step.
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        /// <summary>
        /// Parses with int.Parse, so null or non-numeric text throws before any filtering happens.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByBatchedMaterialListDetailID(string searchValue) {
            return this.FilterByBatchedMaterialListDetailID(int.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByBatchedMaterialListDetailID(string searchValue, CompareType comparer) {
            return this.FilterByBatchedMaterialListDetailID(int.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByMaterialListDetailID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Same full scan as the int-key filter, over the SqlInt32 MaterialListDetailID column.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.MaterialListDetailID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByMaterialListDetailID(string searchValue) {
            return this.FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByMaterialListDetailID(string searchValue, CompareType comparer) {
            return this.FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByWorkOrderID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByWorkOrderID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// With items whose WorkOrderID values are 5, 7 and 5, an Equal filter for 5 returns a
        /// two-item collection holding the first and third items, in that order.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByWorkOrderID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.WorkOrderID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            // As in every column filter here, Parent is copied after all the matches have been
            // added.
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        /// <summary>
        /// Text overloads of the SqlInt32 filters parse with SqlInt32.Parse and then delegate to
        /// the typed overload.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByWorkOrderID(string searchValue) {
            return this.FilterByWorkOrderID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByWorkOrderID(string searchValue, CompareType comparer) {
            return this.FilterByWorkOrderID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByOutfeedCartID(string searchValue) {
            return this.FilterByOutfeedCartID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// String-keyed filter; the search text goes straight to Match without parsing.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByOutfeedCartID(string searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.OutfeedCartID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByPhysicalCartID(string searchValue) {
            return this.FilterByPhysicalCartID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Collects every item whose PhysicalCartID matches, in source order, into a new collection
        /// with the same Parent.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByPhysicalCartID(string searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PhysicalCartID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByBundleOrder(string searchValue) {
            return this.FilterByBundleOrder(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Collects every item whose BundleOrder string matches under the given comparer.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByBundleOrder(string searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BundleOrder, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByBoardSequence(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Gathers every piece on a board sequence; sorting the returned collection afterwards
        /// reorders only that new collection, not this one.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.BoardSequence, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByBoardSequence(string searchValue) {
            return this.FilterByBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByBoardSequence(string searchValue, CompareType comparer) {
            return this.FilterByBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByPieceWithinBoardSequence(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Full-scan filter on PieceWithinBoardSequence, usually combined with a BoardSequence
        /// filter to pick out pieces of one board.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PieceWithinBoardSequence, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByPieceWithinBoardSequence(string searchValue) {
            return this.FilterByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByPieceWithinBoardSequence(string searchValue, CompareType comparer) {
            return this.FilterByPieceWithinBoardSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByPieceSequence(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByPieceSequence(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Full-scan filter on PieceSequence, keeping source order.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByPieceSequence(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.PieceSequence, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByPieceSequence(string searchValue) {
            return this.FilterByPieceSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByPieceSequence(string searchValue, CompareType comparer) {
            return this.FilterByPieceSequence(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        public BatchedMaterialListDetailCollection FilterByProductItemID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return this.FilterByProductItemID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Full-scan filter on ProductItemID; the result shares this collection's Parent.
        /// </summary>
        public BatchedMaterialListDetailCollection FilterByProductItemID(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer) {
            BatchedMaterialListDetailCollection returnValue = new BatchedMaterialListDetailCollection();
            foreach (BatchedMaterialListDetail oneBatchedMaterialListDetail in this.List) {
                if (Match(comparer, oneBatchedMaterialListDetail.ProductItemID, searchValue)) {
                    returnValue.Add(oneBatchedMaterialListDetail);
                }
            }
            returnValue.Parent = this.Parent;
            return returnValue;
        }

        public BatchedMaterialListDetailCollection FilterByProductItemID(string searchValue) {
            return this.FilterByProductItemID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        public BatchedMaterialListDetailCollection FilterByProductItemID(string searchValue, CompareType comparer) {
            return this.FilterByProductItemID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Column-specific sorts pass a fixed property name to ObjectPropertyComparer, and they
        /// take no default direction, so one must always be given.
        /// </summary>
        public BatchedMaterialListDetailCollection SortByBatchedMaterialListDetailID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("BatchedMaterialListDetailID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        /// <summary>
        /// The property name is plain text here, so renaming MaterialListDetailID without updating
        /// this string is not caught by the compiler.
        /// </summary>
        public BatchedMaterialListDetailCollection SortByMaterialListDetailID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("MaterialListDetailID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByWorkOrderID(SortDirection sortDirection) {
            // WorkOrderID is a SqlInt32 property, so how its values, including any SqlInt32.Null
            // entries, are ordered is decided by ObjectPropertyComparer.
            this.InnerList.Sort(new ObjectPropertyComparer("WorkOrderID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        /// <summary>
        /// Orders by the OutfeedCartID string property, using whatever ordering
        /// ObjectPropertyComparer applies to text.
        /// </summary>
        public BatchedMaterialListDetailCollection SortByOutfeedCartID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("OutfeedCartID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByPhysicalCartID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("PhysicalCartID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByBundleOrder(SortDirection sortDirection) {
            // BundleOrder is a string property, so this sort follows the comparer's text ordering
            // rather than numeric order.
            this.InnerList.Sort(new ObjectPropertyComparer("BundleOrder"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByBoardSequence(SortDirection sortDirection) {
            // Like every sort here, this reorders the list in place, which changes what the
            // first-match FindBy methods return afterwards.
            this.InnerList.Sort(new ObjectPropertyComparer("BoardSequence"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByPieceWithinBoardSequence(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("PieceWithinBoardSequence"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByPieceSequence(SortDirection sortDirection) {
            // Descending is again the reverse of the ascending PieceSequence order.
            this.InnerList.Sort(new ObjectPropertyComparer("PieceSequence"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }

        public BatchedMaterialListDetailCollection SortByProductItemID(SortDirection sortDirection) {
            // Returns this instance after sorting by ProductItemID; the same cast rule as in
            // SortBy applies.
            this.InnerList.Sort(new ObjectPropertyComparer("ProductItemID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((BatchedMaterialListDetailCollection)(this));
        }
    }

    // end class BatchedMaterialListDetailCollectionOrmTemplate

    public class BatchedMaterialListDetailCollection : BatchedMaterialListDetailCollectionOrmTemplate {
        /// <summary>
        /// Concrete collection with no members of its own; it lets the abstract template be
        /// instantiated, and every filter result is created as this type.
        /// </summary>
        public BatchedMaterialListDetailCollection() : 
                base() {
            return;
        }
    }

    // end BatchedMaterialListDetailCollection

    public abstract class CartOrmTemplate : Business {
        
        /// <summary>
        /// Internal, so only this assembly can wrap a row; the DataManager goes to Business, and
        /// the row is kept in the row member inherited from it, which every property below reads or
        /// writes directly.
        /// </summary>
        internal CartOrmTemplate(DataManager dataContext, DataRow ROW) : 
                base(dataContext) {
            this.row = ROW;
            return;
        }

        /// <summary>
        /// Column access by ordinal that maps DBNull.Value to null on read and null to DBNull.Value
        /// on write; setting cart[1] = null stores DBNull.Value, and reading it back gives null.
        /// </summary>
        public object this[int index] {
            get {
                // Unlike the named properties, this reads only the current row version, and
                // ADO.NET throws when the current values of a deleted row are read.
                if (this.row.IsNull(index)) {
                    return null;
                }
                else {
                    return this.row[index];
                }
            }
            set {
                if ((value == null)) {
                    this.row[index] = System.DBNull.Value;
                }
                else {
                    this.row[index] = value;
                }
            }
        }

        /// <summary>
        /// Access by property name through reflection: a readable public property is tried first,
        /// then a parameterless Get method formed by prefixing the name, and null is returned when
        /// neither exists, so a misspelt name reads as null rather than failing.
        /// </summary>
        public object this[string property] {
            get {
                PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) && prop.CanRead)) {
                    return prop.GetValue(this, null);
                }
                // new Type[0] limits the lookup to a Get method that takes no arguments.
                MethodInfo meth = this.GetType().GetMethod(("Get" + property), new Type[0]);
                if ((meth != null)) {
                    return meth.Invoke(this, null);
                }
                return null;
            }
            set {
                // The write path mirrors the read path: CartID has no setter, so cart["CartID"] =
                // 5 falls through to a search for a SetCartID method taking an Int32.
                PropertyInfo prop = this.GetType().GetProperty(property);
                if (((prop != null) && prop.CanWrite)) {
                    prop.SetValue(this, value, null);
                    return;
                }
                // The Set method is chosen by the runtime type of value, so value must be non-null
                // here, and a SqlInt32 value finds only a method declared with a SqlInt32
                // parameter.
                MethodInfo meth = this.GetType().GetMethod(("Set" + property), new Type[] {
                            value.GetType()});
                // When neither a writable property nor a matching Set method exists, the
                // assignment is silently ignored.
                if ((meth != null)) {
                    meth.Invoke(this, new object[] {
                                value});
                }
            }
        }

        /// <summary>
        /// Reports whether the wrapped row is in the Deleted state; the properties below use the
        /// same test to decide which row version to read.
        /// </summary>
        public virtual bool IsDeleted() {
            return (this.row.RowState == DataRowState.Deleted);
        }

        /// <summary>
        /// Read-only key; the int cast assumes the column always holds an Int32 and never DBNull.
        /// </summary>
        public virtual int CartID {
            get {
                // Once a row is marked deleted its current values can no longer be read, so the
                // getters fall back to the Original version, which keeps the data readable for
                // deleted carts.
                if ((this.row.RowState != DataRowState.Deleted)) {
                    return ((int)(this.row["CartID"]));
                }
                else {
                    return ((int)(this.row["CartID", DataRowVersion.Original]));
                }
            }
        }

        public virtual string OutfeedCartName {
            get {
                if ((this.row.RowState != DataRowState.Deleted)) {
                    if (!this.row.IsNull("OutfeedCartName")) {
                        return ((string)(this.row["OutfeedCartName"]));
                    }
                    else {
                        return null;
                    }
                }
                else {
                    // The deleted branch also tests nullness against the Original version, because
                    // a deleted row has no current values to test.
                    if (!this.row.IsNull(this.row.Table.Columns["OutfeedCartName"], DataRowVersion.Original)) {
                        return ((string)(this.row["OutfeedCartName", DataRowVersion.Original]));
                    }
                    else {
                        return null;
                    }
                }
            }
            // The setter writes value as given, without the null-to-DBNull step that the ordinal
            // indexer and the SqlInt32 setters apply.
            set {
                this.row["OutfeedCartName"] = value;
            }
        }

        /// <summary>
        /// A nullable int column exposed as SqlInt32: DBNull reads as SqlInt32.Null, and a stored
        /// 12 reads as a SqlInt32 of 12.
        /// </summary>
        public virtual SqlInt32 LastCompletionSequence {
            get {
                if ((this.row.RowState != DataRowState.Deleted)) {
                    if (this.row.IsNull("LastCompletionSequence")) {
                        return SqlInt32.Null;
                    }
                    else {
                        return new SqlInt32(((int)(this.row["LastCompletionSequence"])));
                    }
                }
                else {
                    if (this.row.IsNull(this.row.Table.Columns["LastCompletionSequence"], DataRowVersion.Original)) {
                        return SqlInt32.Null;
                    }
                    else {
                        return new SqlInt32(((int)(this.row["LastCompletionSequence", DataRowVersion.Original])));
                    }
                }
            }
            // Setting SqlInt32.Null stores DBNull.Value, and any other value stores its plain int,
            // so new SqlInt32(7) stores 7.
            set {
                if (value.IsNull) {
                    this.row["LastCompletionSequence"] = System.DBNull.Value;
                }
                else {
                    this.row["LastCompletionSequence"] = value.Value;
                }
            }
        }

        /// <summary>
        /// Foreign key for the cart's work order, with the same null mapping as
        /// LastCompletionSequence.
        /// </summary>
        public virtual SqlInt32 WorkOrderID {
            get {
                if ((this.row.RowState != DataRowState.Deleted)) {
                    if (this.row.IsNull("WorkOrderID")) {
                        return SqlInt32.Null;
                    }
                    else {
                        return new SqlInt32(((int)(this.row["WorkOrderID"])));
                    }
                }
                else {
                    if (this.row.IsNull(this.row.Table.Columns["WorkOrderID"], DataRowVersion.Original)) {
                        return SqlInt32.Null;
                    }
                    else {
                        return new SqlInt32(((int)(this.row["WorkOrderID", DataRowVersion.Original])));
                    }
                }
            }
            set {
                if (value.IsNull) {
                    this.row["WorkOrderID"] = System.DBNull.Value;
                }
                else {
                    this.row["WorkOrderID"] = value.Value;
                }
            }
        }

        /// <summary>
        /// Navigates the WorkOrderIDCart relation of the shared DataSet; a cart row with no parent
        /// row gives null.
        /// </summary>
        public virtual WorkOrder WorkOrder {
            get {
                // The relation is looked up twice, once as an object and once by name, and a new
                // WorkOrder wrapper is built on every read, so two reads return different objects
                // over the same parent row.
                if ((this.row.GetParentRow(this.DataSet.Relations["WorkOrderIDCart"]) != null)) {
                    return new WorkOrder(this.DataContext, this.row.GetParentRow("WorkOrderIDCart"));
                }
                else {
                    return null;
                }
            }
            // Relinks this cart's row through ADO.NET's SetParentRow, which copies the parent's
            // key into the relation's child columns, so WorkOrderID changes with it.
            set {
                if ((value == null)) {
                    // Passing null detaches the cart from any work order.
                    this.row.SetParentRow(null, this.DataSet.Relations["WorkOrderIDCart"]);
                }
                else {
                    this.row.SetParentRow(value.row, this.DataSet.Relations["WorkOrderIDCart"]);
                }
            }
        }
    }

    // end class CartOrmTemplate

    public class Cart : CartOrmTemplate {
        /// <summary>
        /// Concrete entity with an internal constructor, so carts can be created only inside this
        /// assembly.
        /// </summary>
        internal Cart(DataManager dataContext, DataRow ROW) : 
                base(dataContext, ROW) {
            this.row = ROW;
            return;
        }
    }
}
