/*
 * Gives typed lookup, filtering and in-place sorting over the GainReportXref items held by the
 * CollectionTemplate base. Searches walk List in its current order and pass each comparison to the
 * base Match method, with EqualTo as the default operator. Find methods return the first match or
 * null, and Filter methods return a new GainReportXrefCollection of all matches. Only ID is
 * numeric and gets string overloads that parse the text; the other searchable properties are
 * compared as strings directly. Sort methods reorder this instance and return it, which changes
 * what later Find calls return.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Xml.Serialization;
    using OrmLib;
    /// <summary>
    /// Abstract; the sort methods cast this to GainReportXrefCollection, so only a concrete
    /// subclass of that type can use them.
    /// </summary>
    [TypedCollectionAttribute(typeof(GainReportXref))]
    public abstract class GainReportXrefCollectionOrmTemplate : CollectionTemplate {
        /// <summary>
        /// Tells the base that the element type is GainReportXref.
        /// </summary>
        public GainReportXrefCollectionOrmTemplate() : 
                base(typeof(GainReportXref)) {
        }
        /// <summary>
        /// Typed read access by position, casting the stored item to GainReportXref.
        /// </summary>
        public GainReportXref this[int index] {
            get {
                return ((GainReportXref)(List[index]));
            }
            set {
                // Writing through the indexer always throws, leaving Add as the way to insert
                // items.
                throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        public GainReportXrefCollection FilterBy(string property, object searchValue) {
            return FilterBy(property, searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Looks up the named property on each item through its string indexer, so a name the item
        /// does not support is only found at run time.
        /// </summary>
        public GainReportXrefCollection FilterBy(string property, object searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a[property], searchValue)) {
                    f.Add(a);
                }
            }
            // Returns an empty collection rather than null when nothing matches, and leaves Parent
            // unset where the typed filters copy it.
            return f;
        }
        public GainReportXrefCollection SortBy(string property) {
            return SortBy(property, SortDirection.Ascending);
        }
        /// <summary>
        /// Sorts in place; a descending sort is the reversed ascending one, so items with equal
        /// keys also swap order.
        /// </summary>
        public GainReportXrefCollection SortBy(string property, SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            // Returns the same instance for chaining; the cast throws InvalidCastException if this
            // is not a GainReportXrefCollection.
            return ((GainReportXrefCollection)(this));
        }
        public GainReportXref FindBy(string property, object searchValue) {
            return FindBy(property, searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Returns the first matching item in current list order, or null.
        /// </summary>
        public GainReportXref FindBy(string property, object searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a[property], searchValue)) {
                    return a;
                }
            }
            return null;
        }
        /// <summary>
        /// The value returned is the one List.Add gives back for the new item.
        /// </summary>
        public int Add(GainReportXref newGainReportXref) {
            return List.Add(newGainReportXref);
        }
        public GainReportXref FindByID(int searchValue) {
            return FindByID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Takes a plain int; the string overloads convert with int.Parse first.
        /// </summary>
        public GainReportXref FindByID(int searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.ID, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public GainReportXref FindByID(string searchValue) {
            // int.Parse throws on null, non-numeric or out-of-range text before any item is
            // checked.
            return FindByID(int.Parse(searchValue), CompareType.EqualTo);
        }
        public GainReportXref FindByID(string searchValue, CompareType comparer) {
            return FindByID(int.Parse(searchValue), comparer);
        }
        public GainReportXref FindBySKU(string searchValue) {
            return FindBySKU(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// SKU is compared as a string with no parse step, so operators other than EqualTo depend
        /// on how the base Match treats strings.
        /// </summary>
        public GainReportXref FindBySKU(string searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.SKU, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public GainReportXref FindByTJProductID(string searchValue) {
            return FindByTJProductID(searchValue, CompareType.EqualTo);
        }
        public GainReportXref FindByTJProductID(string searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.TJProductID, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public GainReportXref FindByDescription(string searchValue) {
            return FindByDescription(searchValue, CompareType.EqualTo);
        }
        public GainReportXref FindByDescription(string searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.Description, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public GainReportXref FindByLength(string searchValue) {
            return FindByLength(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Length is searched as a string here, so any ordering comparison follows Match's string
        /// handling rather than numeric size.
        /// </summary>
        public GainReportXref FindByLength(string searchValue, CompareType comparer) {
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.Length, searchValue)) {
                    return a;
                }
            }
            return null;
        }
        public GainReportXrefCollection FilterByID(int searchValue) {
            return FilterByID(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Collects every item whose ID matches, keeping the source's current order.
        /// </summary>
        public GainReportXrefCollection FilterByID(int searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.ID, searchValue)) {
                    f.Add(a);
                }
            }
            // Copies the source's Parent onto the result so the filtered collection keeps the same
            // owner.
            f.Parent = this.Parent;
            return f;
        }
        public GainReportXrefCollection FilterByID(string searchValue) {
            return FilterByID(int.Parse(searchValue), CompareType.EqualTo);
        }
        public GainReportXrefCollection FilterByID(string searchValue, CompareType comparer) {
            return FilterByID(int.Parse(searchValue), comparer);
        }
        public GainReportXrefCollection FilterBySKU(string searchValue) {
            return FilterBySKU(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Gathers every SKU match where FindBySKU returns only the first.
        /// </summary>
        public GainReportXrefCollection FilterBySKU(string searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.SKU, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public GainReportXrefCollection FilterByTJProductID(string searchValue) {
            return FilterByTJProductID(searchValue, CompareType.EqualTo);
        }
        public GainReportXrefCollection FilterByTJProductID(string searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.TJProductID, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public GainReportXrefCollection FilterByDescription(string searchValue) {
            return FilterByDescription(searchValue, CompareType.EqualTo);
        }
        public GainReportXrefCollection FilterByDescription(string searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.Description, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public GainReportXrefCollection FilterByLength(string searchValue) {
            return FilterByLength(searchValue, CompareType.EqualTo);
        }
        /// <summary>
        /// Builds a new collection, so the source keeps its items and their order.
        /// </summary>
        public GainReportXrefCollection FilterByLength(string searchValue, CompareType comparer) {
            GainReportXrefCollection f = new GainReportXrefCollection();
            foreach (GainReportXref a in List) {
                if (this.Match(comparer, a.Length, searchValue)) {
                    f.Add(a);
                }
            }
            f.Parent = this.Parent;
            return f;
        }
        public GainReportXrefCollection SortByID(SortDirection sortDirection) {
            // The literal must match the GainReportXref property name that the comparer reads.
            this.InnerList.Sort(new ObjectPropertyComparer("ID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((GainReportXrefCollection)(this));
        }
        public GainReportXrefCollection SortBySKU(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("SKU"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((GainReportXrefCollection)(this));
        }
        public GainReportXrefCollection SortByTJProductID(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("TJProductID"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((GainReportXrefCollection)(this));
        }
        public GainReportXrefCollection SortByDescription(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("Description"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((GainReportXrefCollection)(this));
        }
        /// <summary>
        /// Sorts in place, so after a descending sort FindByLength returns the match nearest the
        /// end of the ascending order.
        /// </summary>
        public GainReportXrefCollection SortByLength(SortDirection sortDirection) {
            this.InnerList.Sort(new ObjectPropertyComparer("Length"));
            if ((sortDirection == SortDirection.Descending)) {
                this.InnerList.Reverse();
            }
            return ((GainReportXrefCollection)(this));
        }
    }
}
