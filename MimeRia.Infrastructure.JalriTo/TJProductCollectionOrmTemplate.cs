/*
 * Keeps an in-memory, typed list of TJProduct objects and offers lookups, filters and sorts over
 * the items already held. The Find methods scan the list in order and return the first item that
 * passes Match under the given CompareType, or null if none does. The Filter methods copy every
 * passing item into a new TJProductCollection, and the typed ones also copy Parent across. The
 * Sort methods reorder this collection's own InnerList in place and return the same instance cast
 * to TJProductCollection. Each string overload parses its text and calls the typed overload, and
 * each overload without a comparer uses CompareType.Exact.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data.SqlClient;
    using OrmLib;
    using MimeRia.Infrastructure.JalriTo;
    /// <summary>
    /// The attribute and the base constructor argument both name TJProduct, so the element type is
    /// declared in two places and they should stay in step.
    /// </summary>
    [TypedCollection(typeof(TJProduct))]
    public abstract class TJProductCollectionOrmTemplate : OrmLib.CollectionTemplate {

        /// <summary>
        /// Passes the element type to CollectionTemplate. The class is abstract, so instances come
        /// from subclasses such as TJProductCollection.
        /// </summary>
        public TJProductCollectionOrmTemplate() : base(typeof(TJProduct)) {
        }

        public TJProduct this[int index] {
            get {
                // The cast assumes every stored item is a TJProduct. Add only accepts TJProduct,
                // but an item of another type placed in List by other means would make this cast
                // throw InvalidCastException.
                return ((TJProduct)(List[index]));
            }
            set {
                // Writing through the indexer always throws NotSupportedException, so items can't
                // be replaced by position. New items go in through Add.
                throw new System.NotSupportedException("Please use the Add() method.");
            }
        }

        /// <summary>
        /// Exact is the default comparer for every overload that doesn't take one.
        /// </summary>
        public TJProductCollection FilterBy(string property, object searchValue) {
            return FilterBy(property, searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Reads each item's value through the TJProduct string indexer, so property must be a name
        /// that indexer accepts. Unlike the typed FilterByX methods, this one does not assign
        /// Parent on the result.
        /// </summary>
        public TJProductCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer) {
            // The result is a new collection, but it holds references to the same TJProduct
            // objects, so changing an item through the result also changes it here.
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                // Match decides what counts as a hit for the given comparer. Items are tested in
                // their current list order, so the result keeps that order.
                if (Match(comparer, obj[property], searchValue)) {
                    tmp.Add(obj);
                }
            }
            // An empty source list, or no hits, gives an empty collection, never null.
            return tmp;
        }

        /// <summary>
        /// Ascending is the default direction.
        /// </summary>
        public TJProductCollection SortBy(string property) {
            return SortBy(property, OrmLib.SortDirection.Ascending);
        }

        /// <summary>
        /// Sorts this collection, not a copy, so any caller holding this instance sees the new
        /// order.
        /// </summary>
        public TJProductCollection SortBy(string property, OrmLib.SortDirection sortDirection) {
            // The comparer is built from the property name, just as the SortByX methods build
            // theirs from fixed names.
            InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending is done by sorting ascending and then reversing the whole list. For
            // example, values 3, 1, 2 sort to 1, 2, 3 and reverse to 3, 2, 1. Items with equal
            // keys also end up in reversed relative order.
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            // This cast throws InvalidCastException if the runtime type of this instance is a
            // subclass other than TJProductCollection.
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// Returns the first hit in list order, so if several items match, the one nearest the
        /// front wins.
        /// </summary>
        public TJProduct FindBy(string property, object searchValue) {
            return FindBy(property, searchValue, CompareType.Exact);
        }

        public TJProduct FindBy(string property, object searchValue, OrmLib.CompareType comparer) {
            // Scans linearly and stops at the first hit. The cost grows with the list size, and
            // there is no index.
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj[property], searchValue)) {
                    return obj;
                }
            }
            // No match, or an empty list, gives null. Callers must check for it before use.
            return null;
        }

        /// <summary>
        /// Returns the position List.Add reports for the new item. Nothing here rejects a
        /// duplicate, so the same product can appear more than once.
        /// </summary>
        public int Add(TJProduct newTJProduct) {
            return List.Add(newTJProduct);
        }

        /// <summary>
        /// Looks up by the int ProductID with exact matching.
        /// </summary>
        public TJProduct FindByProductID(int searchValue) {
            return FindByProductID(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// ProductID is compared as a plain int, unlike the SqlInt32 keys further down.
        /// </summary>
        public TJProduct FindByProductID(int searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductID, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// int.Parse throws on null, non-numeric or out-of-range text before any item is scanned.
        /// For example, "42" becomes 42 and then takes the exact int path.
        /// </summary>
        public TJProduct FindByProductID(string searchValue) {
            return FindByProductID(int.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByProductID(string searchValue, OrmLib.CompareType comparer) {
            return FindByProductID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// RootProductID is typed as SqlInt32, so the search value can be SqlInt32.Null. How a null
        /// compares is left to Match.
        /// </summary>
        public TJProduct FindByRootProductID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return FindByRootProductID(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Same first-hit scan as the other Find methods, run against RootProductID.
        /// </summary>
        public TJProduct FindByRootProductID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.RootProductID, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// SqlInt32.Parse turns the text into a SqlInt32 and throws if the text isn't a valid
        /// integer.
        /// </summary>
        public TJProduct FindByRootProductID(string searchValue) {
            return FindByRootProductID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByRootProductID(string searchValue, OrmLib.CompareType comparer) {
            return FindByRootProductID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Compares the string ProductLabel with exact matching. Other CompareType values go
        /// through the two-argument overload.
        /// </summary>
        public TJProduct FindByProductLabel(string searchValue) {
            return FindByProductLabel(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// The search string is passed to Match unchanged, with no trimming or case folding here.
        /// </summary>
        public TJProduct FindByProductLabel(string searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductLabel, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// Finds the first product whose Series matches exactly.
        /// </summary>
        public TJProduct FindBySeries(string searchValue) {
            return FindBySeries(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Same first-hit linear scan, run against Series.
        /// </summary>
        public TJProduct FindBySeries(string searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.Series, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// Finds the first product whose ProductSKU matches exactly. Nothing here forces SKUs to be
        /// unique, so the first in list order is returned.
        /// </summary>
        public TJProduct FindByProductSKU(string searchValue) {
            return FindByProductSKU(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Same scan pattern, run against ProductSKU.
        /// </summary>
        public TJProduct FindByProductSKU(string searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductSKU, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// ProductGroupingID is SqlInt32, so items whose value is null are handled by whatever
        /// Match does with Sql nulls.
        /// </summary>
        public TJProduct FindByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return FindByProductGroupingID(searchValue, CompareType.Exact);
        }

        public TJProduct FindByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductGroupingID, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// Parses the text with SqlInt32.Parse before searching, so bad text throws rather than
        /// returning null.
        /// </summary>
        public TJProduct FindByProductGroupingID(string searchValue) {
            return FindByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByProductGroupingID(string searchValue, OrmLib.CompareType comparer) {
            return FindByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// ProductWeight is SqlDecimal. An exact search depends on Match comparing decimals with
        /// the precision and scale the item holds.
        /// </summary>
        public TJProduct FindByProductWeight(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FindByProductWeight(searchValue, CompareType.Exact);
        }

        public TJProduct FindByProductWeight(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductWeight, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// SqlDecimal.Parse throws on text that is not a decimal number. For example, "1.50" parses
        /// to a SqlDecimal before the scan.
        /// </summary>
        public TJProduct FindByProductWeight(string searchValue) {
            return FindByProductWeight(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByProductWeight(string searchValue, OrmLib.CompareType comparer) {
            return FindByProductWeight(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Same lookup as the weight search, run against ProductDepth.
        /// </summary>
        public TJProduct FindByProductDepth(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FindByProductDepth(searchValue, CompareType.Exact);
        }

        public TJProduct FindByProductDepth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductDepth, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// Parses the depth text with SqlDecimal.Parse, then takes the exact path.
        /// </summary>
        public TJProduct FindByProductDepth(string searchValue) {
            return FindByProductDepth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByProductDepth(string searchValue, OrmLib.CompareType comparer) {
            return FindByProductDepth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// LastMaintUser is a plain string, so no parsing overload exists for it.
        /// </summary>
        public TJProduct FindByLastMaintUser(string searchValue) {
            return FindByLastMaintUser(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// First-hit scan on LastMaintUser with the given comparer.
        /// </summary>
        public TJProduct FindByLastMaintUser(string searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.LastMaintUser, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// LastMaintDateTime is SqlDateTime, so an exact search needs the stored value to match as
        /// Match compares SqlDateTime values.
        /// </summary>
        public TJProduct FindByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime searchValue) {
            return FindByLastMaintDateTime(searchValue, CompareType.Exact);
        }

        public TJProduct FindByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.LastMaintDateTime, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// SqlDateTime.Parse reads the text and throws if it is not a date and time that
        /// SqlDateTime accepts.
        /// </summary>
        public TJProduct FindByLastMaintDateTime(string searchValue) {
            return FindByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByLastMaintDateTime(string searchValue, OrmLib.CompareType comparer) {
            return FindByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Width is SqlDecimal and follows the same pattern as weight and depth.
        /// </summary>
        public TJProduct FindByWidth(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FindByWidth(searchValue, CompareType.Exact);
        }

        public TJProduct FindByWidth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.Width, searchValue)) {
                    return obj;
                }
            }
            return null;
        }

        /// <summary>
        /// Parses the width text with SqlDecimal.Parse and uses exact matching.
        /// </summary>
        public TJProduct FindByWidth(string searchValue) {
            return FindByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProduct FindByWidth(string searchValue, OrmLib.CompareType comparer) {
            return FindByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Exact filter on the int ProductID. It usually yields zero or one item, but duplicates in
        /// the list all come through.
        /// </summary>
        public TJProductCollection FilterByProductID(int searchValue) {
            return FilterByProductID(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// The typed filters build a new collection the same way the generic FilterBy does, then
        /// also copy Parent.
        /// </summary>
        public TJProductCollection FilterByProductID(int searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductID, searchValue)) {
                    tmp.Add(obj);
                }
            }
            // Copying Parent gives the filtered collection the same Parent reference as this one.
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Parses with int.Parse first, so invalid text throws before any filtering happens.
        /// </summary>
        public TJProductCollection FilterByProductID(string searchValue) {
            return FilterByProductID(int.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByProductID(string searchValue, OrmLib.CompareType comparer) {
            return FilterByProductID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on the SqlInt32 RootProductID with exact matching.
        /// </summary>
        public TJProductCollection FilterByRootProductID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return FilterByRootProductID(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Collects every item whose RootProductID passes Match, in list order.
        /// </summary>
        public TJProductCollection FilterByRootProductID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.RootProductID, searchValue)) {
                    tmp.Add(obj);
                }
            }
            // Carries Parent over, as the other typed filters do.
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// SqlInt32.Parse runs before filtering and throws on invalid text.
        /// </summary>
        public TJProductCollection FilterByRootProductID(string searchValue) {
            return FilterByRootProductID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByRootProductID(string searchValue, OrmLib.CompareType comparer) {
            return FilterByRootProductID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on ProductLabel with exact matching.
        /// </summary>
        public TJProductCollection FilterByProductLabel(string searchValue) {
            return FilterByProductLabel(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Hits keep their relative order from this collection.
        /// </summary>
        public TJProductCollection FilterByProductLabel(string searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductLabel, searchValue)) {
                    tmp.Add(obj);
                }
            }
            // Parent is copied so the subset refers to the same parent as its source.
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Filters on Series with exact matching.
        /// </summary>
        public TJProductCollection FilterBySeries(string searchValue) {
            return FilterBySeries(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Builds a new collection of the items whose Series passes Match.
        /// </summary>
        public TJProductCollection FilterBySeries(string searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.Series, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Filters on ProductSKU with exact matching.
        /// </summary>
        public TJProductCollection FilterByProductSKU(string searchValue) {
            return FilterByProductSKU(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Every matching item is kept, not just the first, unlike FindByProductSKU.
        /// </summary>
        public TJProductCollection FilterByProductSKU(string searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductSKU, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Filters on ProductGroupingID with exact matching.
        /// </summary>
        public TJProductCollection FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue) {
            return FilterByProductGroupingID(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Collects items by their SqlInt32 ProductGroupingID, then copies Parent.
        /// </summary>
        public TJProductCollection FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductGroupingID, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Parses the grouping text with SqlInt32.Parse before filtering.
        /// </summary>
        public TJProductCollection FilterByProductGroupingID(string searchValue) {
            return FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByProductGroupingID(string searchValue, OrmLib.CompareType comparer) {
            return FilterByProductGroupingID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on the SqlDecimal ProductWeight with exact matching.
        /// </summary>
        public TJProductCollection FilterByProductWeight(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FilterByProductWeight(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// For range-style matches, pass a CompareType other than Exact. Match applies it to each
        /// item's weight.
        /// </summary>
        public TJProductCollection FilterByProductWeight(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductWeight, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// SqlDecimal.Parse runs first and throws on text that is not a number.
        /// </summary>
        public TJProductCollection FilterByProductWeight(string searchValue) {
            return FilterByProductWeight(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByProductWeight(string searchValue, OrmLib.CompareType comparer) {
            return FilterByProductWeight(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on ProductDepth with exact matching.
        /// </summary>
        public TJProductCollection FilterByProductDepth(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FilterByProductDepth(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Collects items whose ProductDepth passes Match, then copies Parent.
        /// </summary>
        public TJProductCollection FilterByProductDepth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.ProductDepth, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Parses the depth text before filtering.
        /// </summary>
        public TJProductCollection FilterByProductDepth(string searchValue) {
            return FilterByProductDepth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByProductDepth(string searchValue, OrmLib.CompareType comparer) {
            return FilterByProductDepth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on LastMaintUser with exact matching.
        /// </summary>
        public TJProductCollection FilterByLastMaintUser(string searchValue) {
            return FilterByLastMaintUser(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Gathers every item whose LastMaintUser passes Match.
        /// </summary>
        public TJProductCollection FilterByLastMaintUser(string searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.LastMaintUser, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Filters on LastMaintDateTime with exact matching.
        /// </summary>
        public TJProductCollection FilterByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime searchValue) {
            return FilterByLastMaintDateTime(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Collects items by their SqlDateTime value, then copies Parent.
        /// </summary>
        public TJProductCollection FilterByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.LastMaintDateTime, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// SqlDateTime.Parse runs first and throws on text it can't read as a date and time.
        /// </summary>
        public TJProductCollection FilterByLastMaintDateTime(string searchValue) {
            return FilterByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByLastMaintDateTime(string searchValue, OrmLib.CompareType comparer) {
            return FilterByLastMaintDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Filters on Width with exact matching.
        /// </summary>
        public TJProductCollection FilterByWidth(System.Data.SqlTypes.SqlDecimal searchValue) {
            return FilterByWidth(searchValue, CompareType.Exact);
        }

        /// <summary>
        /// Collects items whose Width passes Match, then copies Parent.
        /// </summary>
        public TJProductCollection FilterByWidth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
            TJProductCollection tmp = new TJProductCollection();
            foreach (TJProduct obj in List) {
                if (Match(comparer, obj.Width, searchValue)) {
                    tmp.Add(obj);
                }
            }
            tmp.Parent = this.Parent;
            return tmp;
        }

        /// <summary>
        /// Parses the width text with SqlDecimal.Parse before filtering.
        /// </summary>
        public TJProductCollection FilterByWidth(string searchValue) {
            return FilterByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), CompareType.Exact);
        }

        public TJProductCollection FilterByWidth(string searchValue, OrmLib.CompareType comparer) {
            return FilterByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Sorts in place by ProductID. There is no overload without a direction, unlike SortBy.
        /// </summary>
        public TJProductCollection SortByProductID(OrmLib.SortDirection sortDirection) {
            // The fixed name string has to match the TJProduct property that the comparer reads.
            InnerList.Sort(new ObjectPropertyComparer("ProductID"));
            // Descending reverses the ascending result, as in SortBy.
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            // Returns this same instance, so calls can be chained.
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by RootProductID. How the comparer orders SqlInt32 nulls decides where
        /// those items land.
        /// </summary>
        public TJProductCollection SortByRootProductID(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("RootProductID"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by ProductLabel, using whatever string ordering the comparer applies.
        /// </summary>
        public TJProductCollection SortByProductLabel(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("ProductLabel"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by Series, then reversed if Descending is asked for.
        /// </summary>
        public TJProductCollection SortBySeries(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("Series"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by ProductSKU.
        /// </summary>
        public TJProductCollection SortByProductSKU(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("ProductSKU"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by ProductGroupingID.
        /// </summary>
        public TJProductCollection SortByProductGroupingID(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("ProductGroupingID"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by ProductWeight. For example, weights 2.0, 0.5, 1.0 become 0.5, 1.0, 2.0,
        /// or 2.0, 1.0, 0.5 when descending.
        /// </summary>
        public TJProductCollection SortByProductWeight(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("ProductWeight"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by ProductDepth, with the same reverse step for Descending.
        /// </summary>
        public TJProductCollection SortByProductDepth(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("ProductDepth"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by LastMaintUser.
        /// </summary>
        public TJProductCollection SortByLastMaintUser(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by LastMaintDateTime. Ascending puts earlier times first.
        /// </summary>
        public TJProductCollection SortByLastMaintDateTime(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("LastMaintDateTime"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }

        /// <summary>
        /// In-place sort by Width. Like every Sort method, it changes the order seen by anyone
        /// holding this collection.
        /// </summary>
        public TJProductCollection SortByWidth(OrmLib.SortDirection sortDirection) {
            InnerList.Sort(new ObjectPropertyComparer("Width"));
            if ((sortDirection == OrmLib.SortDirection.Descending)) {
                InnerList.Reverse();
            }
            return ((TJProductCollection)(this));
        }
    }
}
