/*
 * Gives typed lookup, filtering and in-place sorting over the DropStaging items held by the
 * CollectionTemplate base. Every search walks List in its current order and hands each comparison
 * to the base Match method with a CompareType, which defaults to EqualTo. Find methods stop at the
 * first hit and return null when nothing matches, while Filter methods gather every hit into a new
 * DropStagingCollection. String overloads parse the text into the property's type and then call
 * the typed overload. Sort methods reorder this instance's inner list and return it, so an earlier
 * sort decides which item a later Find returns.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data.SqlTypes;
    using System.Xml.Serialization;
    using OrmLib;
    /// <summary>
    /// Abstract, so it is only used through a subclass; the sort methods cast this to
    /// DropStagingCollection, so that subclass must be the concrete type.
    /// </summary>
    [TypedCollectionAttribute(typeof(DropStaging))]
    public abstract class DropStagingCollectionOrmTemplate : CollectionTemplate {
        /// <summary>
        /// Passes typeof(DropStaging) to the base so the base knows the element type the collection
        /// holds.
        /// </summary>
        public DropStagingCollectionOrmTemplate() : 
                base(typeof(DropStaging)) {
        }
        /// <summary>
        /// Read-only typed access by position; the get casts List[index] to DropStaging.
        /// </summary>
        public DropStaging this[int index] {
            get {
                return ((DropStaging)(List[index]));
            }
            set {
                // Assigning by index always throws, so Add is the only way this class offers to
                // put items in.
                throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        /// <summary>
        /// Shorthand for an equality filter on a property named at run time.
        /// </summary>
        public DropStagingCollection FilterBy(string property, object searchValue) {
            return FilterBy(property, searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Reads each item's value through its string indexer a[property], so the property is
        /// chosen by name at run time rather than fixed at compile time.
        /// </summary>
        public DropStagingCollection FilterBy(string property, object searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                // Match receives the operator first, then the item's value, then the search value;
                // the typed filters below pass their arguments in the same order.
                if (this.Match(comparer, a[property], searchValue)) {
                    f.Add(a);
                }
            }
            // Returns a new collection even when nothing matches, so callers get an empty result
            // rather than null; unlike the typed filters, this one does not copy Parent onto it.
            return f;
        }
        public DropStagingCollection SortBy(string property) {
            return SortBy(property, SortDirection.Ascending);
        }
        /// <summary>
        /// Sorts this collection in place rather than building a new one, so every other reference
        /// to this instance sees the new order.
        /// </summary>
        public DropStagingCollection SortBy(string property, SortDirection sortDirection) {
            // The comparer is built from the property name, so ordering follows that property's
            // values.
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending order is made by reversing the ascending result, so items with equal keys
            // also swap their relative order; for example DropItemIDs 3, 1, 2 become 1, 2, 3 and
            // then 3, 2, 1.
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            // Returns the same instance, which allows chaining such as SortBy(...).FindBy(...);
            // the cast throws InvalidCastException if the runtime object is not a
            // DropStagingCollection.
            return ((DropStagingCollection)(this));
        }
        public DropStaging FindBy(string property, object searchValue) {
            return FindBy(property, searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Returns the first match in current list order, so with Quantity values 5, 3, 5 a search
        /// for 5 yields the first of the two.
        /// </summary>
        public DropStaging FindBy(string property, object searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a[property], searchValue)) {
                    return a;
                }
            }
            // Null means no item matched, and callers need to check for it before using the
            // result.
            return null;
        }
        /// <summary>
        /// Returns the value from List.Add, which the caller can use as the new item's position.
        /// </summary>
        public int Add(DropStaging newDropStaging) {
            return List.Add(newDropStaging);
        }
        public DropStaging FindByDropItemID(int searchValue) {
            return FindByDropItemID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Takes a plain int, whereas most other typed searches in this class take SqlInt32 or
        /// SqlDecimal.
        /// </summary>
        public DropStaging FindByDropItemID(int searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.DropItemID, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByDropItemID(string searchValue) {
            // int.Parse throws on null, non-numeric or out-of-range text, so a bad string fails
            // before any item is examined.
            return FindByDropItemID(int.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStaging FindByDropItemID(string searchValue, CompareType comparer) {
            return FindByDropItemID(int.Parse(searchValue), comparer);
        }
        public DropStaging FindByWorkOrderID(SqlInt32 searchValue) {
            return FindByWorkOrderID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Compares each item's WorkOrderID against the SqlInt32 search value through Match.
        /// </summary>
        public DropStaging FindByWorkOrderID(SqlInt32 searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.WorkOrderID, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByWorkOrderID(string searchValue) {
            // SqlInt32.Parse converts the text first, so a parse failure throws before the search
            // starts.
            return FindByWorkOrderID(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStaging FindByWorkOrderID(string searchValue, CompareType comparer) {
            return FindByWorkOrderID(SqlInt32.Parse(searchValue), comparer);
        }
        public DropStaging FindByProductID(SqlInt32 searchValue) {
            return FindByProductID(searchValue, CompareType.EqualTo);
        }
        public DropStaging FindByProductID(SqlInt32 searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.ProductID, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByProductID(string searchValue) {
            return FindByProductID(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStaging FindByProductID(string searchValue, CompareType comparer) {
            return FindByProductID(SqlInt32.Parse(searchValue), comparer);
        }
        public DropStaging FindByProductDescription(string searchValue) {
            return FindByProductDescription(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// No parse step is needed here because the search value is already a string.
        /// </summary>
        public DropStaging FindByProductDescription(string searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.ProductDescription, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByDecimalLength(SqlDecimal searchValue) {
            return FindByDecimalLength(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Compares SqlDecimal values; the string overloads below parse the text with
        /// SqlDecimal.Parse.
        /// </summary>
        public DropStaging FindByDecimalLength(SqlDecimal searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.DecimalLength, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByDecimalLength(string searchValue) {
            return FindByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStaging FindByDecimalLength(string searchValue, CompareType comparer) {
            return FindByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
        }
        public DropStaging FindByQuantity(SqlInt32 searchValue) {
            return FindByQuantity(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Gives back only the first item whose Quantity matches, so use FilterByQuantity to get
        /// all of them.
        /// </summary>
        public DropStaging FindByQuantity(SqlInt32 searchValue, CompareType comparer) {
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.Quantity, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public DropStaging FindByQuantity(string searchValue) {
            return FindByQuantity(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStaging FindByQuantity(string searchValue, CompareType comparer) {
            return FindByQuantity(SqlInt32.Parse(searchValue), comparer);
        }
        public DropStagingCollection FilterByDropItemID(int searchValue) {
            return FilterByDropItemID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Collects every item whose DropItemID matches, keeping the source's current order.
        /// </summary>
        public DropStagingCollection FilterByDropItemID(int searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.DropItemID, searchValue)) {
                    f.Add(a);
                }
            }
            // Copies the source's Parent onto the result, so the filtered collection stays linked
            // to the same owner as the one it was taken from.
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByDropItemID(string searchValue) {
            return FilterByDropItemID(int.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStagingCollection FilterByDropItemID(string searchValue, CompareType comparer) {
            return FilterByDropItemID(int.Parse(searchValue), comparer);
        }
        public DropStagingCollection FilterByWorkOrderID(SqlInt32 searchValue) {
            return FilterByWorkOrderID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Works like FilterByDropItemID but with a SqlInt32 value, and also carries Parent across.
        /// </summary>
        public DropStagingCollection FilterByWorkOrderID(SqlInt32 searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.WorkOrderID, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByWorkOrderID(string searchValue) {
            return FilterByWorkOrderID(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStagingCollection FilterByWorkOrderID(string searchValue, CompareType comparer) {
            return FilterByWorkOrderID(SqlInt32.Parse(searchValue), comparer);
        }
        public DropStagingCollection FilterByProductID(SqlInt32 searchValue) {
            return FilterByProductID(searchValue, CompareType.EqualTo);
        }
        public DropStagingCollection FilterByProductID(SqlInt32 searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.ProductID, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByProductID(string searchValue) {
            return FilterByProductID(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStagingCollection FilterByProductID(string searchValue, CompareType comparer) {
            return FilterByProductID(SqlInt32.Parse(searchValue), comparer);
        }
        public DropStagingCollection FilterByProductDescription(string searchValue) {
            return FilterByProductDescription(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Matching with a comparer other than EqualTo depends entirely on how the base Match
        /// handles strings.
        /// </summary>
        public DropStagingCollection FilterByProductDescription(string searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.ProductDescription, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByDecimalLength(SqlDecimal searchValue) {
            return FilterByDecimalLength(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Builds a new filtered collection, so the source collection keeps its items and their
        /// order.
        /// </summary>
        public DropStagingCollection FilterByDecimalLength(SqlDecimal searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.DecimalLength, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByDecimalLength(string searchValue) {
            return FilterByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStagingCollection FilterByDecimalLength(string searchValue, CompareType comparer) {
            return FilterByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
        }
        public DropStagingCollection FilterByQuantity(SqlInt32 searchValue) {
            return FilterByQuantity(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Gets every match where FindByQuantity gets only the first, and gives back an empty
        /// collection rather than null when nothing matches.
        /// </summary>
        public DropStagingCollection FilterByQuantity(SqlInt32 searchValue, CompareType comparer) {
            DropStagingCollection f = new DropStagingCollection();
            foreach (DropStaging a in List) {
                if (this.Match(comparer, a.Quantity, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public DropStagingCollection FilterByQuantity(string searchValue) {
            return FilterByQuantity(SqlInt32.Parse(searchValue), CompareType.EqualTo);
        }
        public DropStagingCollection FilterByQuantity(string searchValue, CompareType comparer) {
            return FilterByQuantity(SqlInt32.Parse(searchValue), comparer);
        }
        /// <summary>
        /// Has no ascending-only overload, unlike SortBy; the direction must always be given.
        /// </summary>
        public DropStagingCollection SortByDropItemID(SortDirection sortDirection) {
            // Fixed-name version of SortBy(property, direction); the string literal must match the
            // DropStaging property name for the comparer to work.
            this.InnerList.Sort(new ObjectPropertyComparer("DropItemID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
        public DropStagingCollection SortByWorkOrderID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("WorkOrderID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
        public DropStagingCollection SortByProductID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("ProductID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
        public DropStagingCollection SortByProductDescription(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("ProductDescription"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
        public DropStagingCollection SortByDecimalLength(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("DecimalLength"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
        /// <summary>
        /// Sorts in place and returns this, so a later FindByQuantity on the same instance returns
        /// the first match in the new order.
        /// </summary>
        public DropStagingCollection SortByQuantity(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("Quantity"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((DropStagingCollection)(this));
        }
    }
}
