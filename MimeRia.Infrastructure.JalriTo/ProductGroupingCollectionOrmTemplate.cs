/*
 * Gives a typed, in-memory collection of ProductGrouping items a set of lookups, filters and sorts
 * over the List and InnerList it inherits from CollectionTemplate. Each FindBy method walks the
 * items in their current order and returns the first one that Match accepts, or null. Each
 * FilterBy method copies the accepted items, as the same references, into a new
 * ProductGroupingCollection and leaves this one unchanged. The SortBy methods instead reorder this
 * collection in place and return it, so a sort changes which item a later FindBy reaches first.
 * Overloads without a CompareType use CompareType.Equal, and overloads taking a string parse it
 * into the field's type before delegating.
 */
using System;
using System.Collections.Generic;
using OrmLib;
using System.Data.SqlTypes;


namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// The attribute names ProductGrouping, the same type the constructor hands to the base class,
    /// so both must change together if the item type changes.
    /// </summary>
    [TypedCollection(typeof(ProductGrouping))]
    public abstract class ProductGroupingCollectionOrmTemplate : CollectionTemplate
    {
        /// <summary>
        /// The class is abstract, so it is only built through a derived class. The SortBy methods
        /// cast this to ProductGroupingCollection, so they throw InvalidCastException on any
        /// derived class that is not ProductGroupingCollection or a subclass of it.
        /// </summary>
        public ProductGroupingCollectionOrmTemplate() : base(typeof(ProductGrouping))
        {
        }

        /// <summary>
        /// Reads cast the stored object back to ProductGrouping.
        /// </summary>
        public ProductGrouping this[int index] 
        { 
            get 
            { 
                return (ProductGrouping)List[index]; 
            }
            set
            {
                // Replacing an item by index is refused, so items go in through Add.
                throw new NotSupportedException("Please use the Add() method.");
            }
        }

        /// <summary>
        /// Filters on a property named at run time. The typed FilterBy methods below do the same
        /// for one fixed property each and take a typed value.
        /// </summary>
        public ProductGroupingCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Reads item[property] for each item in current order and passes it, with searchValue, to
        /// Match under the given comparer. The result keeps that order, so filtering after
        /// SortByGroupingName returns the matches already sorted.
        /// </summary>
        public ProductGroupingCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            // A new collection is made on every call, so an empty source or no matches yields an
            // empty collection, never null.
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item[property], searchValue)) 
                {
                    // Adds the same object, not a copy, so changes made to an item through the
                    // filtered collection are seen through this one too.
                    list.Add(item);
                }
            }

            // Unlike the typed filters, this one does not assign Parent on the result.
            return list;
        }

        /// <summary>
        /// Ascending sort on a property named at run time; the two-argument SortBy does the work.
        /// </summary>
        public ProductGroupingCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }

        /// <summary>
        /// Reorders this collection itself rather than a copy, then returns it cast to
        /// ProductGroupingCollection so calls can be chained, for example
        /// SortBy("GroupingName").FindByIsCustom("true").
        /// </summary>
        public ProductGroupingCollection SortBy(string property, SortDirection sortDirection)
        {
            // The comparer gets the property only as text, so a misspelt or renamed property is
            // not caught at compile time.
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            // Descending order is made by reversing the ascending result: IDs 3, 1, 2 sort to 1,
            // 2, 3 and then become 3, 2, 1. Items that compare equal also end up in the reverse of
            // their ascending positions.
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        /// <summary>
        /// Lookup by a property named at run time, using CompareType.Equal.
        /// </summary>
        public ProductGrouping FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equal);
        }

        /// <summary>
        /// Stops at the first match in current order, so when several items match, which one comes
        /// back depends on the last sort or on the order the items were added.
        /// </summary>
        public ProductGrouping FindBy(string property, object searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item[property], searchValue)) 
                {
                    return item;
                }
            }

            // Reached both for an empty collection and when nothing matches, so callers must check
            // for null.
            return null;
        }

        /// <summary>
        /// Returns the position that List.Add reports for the new item. The indexer setter throws,
        /// so this is how items are put in through this class.
        /// </summary>
        public int Add(ProductGrouping newProductGrouping)
        {
            return this.List.Add(newProductGrouping);
        }

        /// <summary>
        /// Reads ProductGroupingID directly rather than by name, so renaming that property breaks
        /// compilation instead of failing at run time.
        /// </summary>
        public ProductGrouping FindByProductGroupingID(int searchValue)
        {
            return FindByProductGroupingID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// With a comparer other than Equal, this still returns only the first accepted item.
        /// FilterByProductGroupingID returns all of them.
        /// </summary>
        public ProductGrouping FindByProductGroupingID(int searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.ProductGroupingID, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        public ProductGrouping FindByProductGroupingID(string searchValue)
        {
            // int.Parse turns "42" into 42. Non-numeric text throws FormatException, null throws
            // ArgumentNullException, and a value beyond the int range throws OverflowException,
            // all before any item is examined.
            return FindByProductGroupingID(int.Parse(searchValue), CompareType.Equal);
        }

        public ProductGrouping FindByProductGroupingID(string searchValue, CompareType comparer)
        {
            return FindByProductGroupingID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// The string reaches Match unchanged, with no trimming or parsing.
        /// </summary>
        public ProductGrouping FindByGroupingName(string searchValue)
        {
            return FindByGroupingName(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByGroupingName(string searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.GroupingName, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        /// <summary>
        /// IsCustom is a SqlBoolean, so the search value is a SqlBoolean too, which can also be
        /// SqlBoolean.Null.
        /// </summary>
        public ProductGrouping FindByIsCustom(SqlBoolean searchValue)
        {
            return FindByIsCustom(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByIsCustom(SqlBoolean searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.IsCustom, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        public ProductGrouping FindByIsCustom(string searchValue)
        {
            // SqlBoolean.Parse runs first, so text it cannot read throws before the search starts.
            return FindByIsCustom(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGrouping FindByIsCustom(string searchValue, CompareType comparer)
        {
            return FindByIsCustom(SqlBoolean.Parse(searchValue), comparer);
        }

        public ProductGrouping FindByLastMaintUser(string searchValue)
        {
            return FindByLastMaintUser(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByLastMaintUser(string searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.LastMaintUser, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        /// <summary>
        /// Compares each item's LastMaintDateTime with the SqlDateTime given. With a comparer other
        /// than Equal, the first item in current order that satisfies it is returned.
        /// </summary>
        public ProductGrouping FindByLastMaintDateTime(SqlDateTime searchValue)
        {
            return FindByLastMaintDateTime(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByLastMaintDateTime(SqlDateTime searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.LastMaintDateTime, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        public ProductGrouping FindByLastMaintDateTime(string searchValue)
        {
            // SqlDateTime.Parse reads the text. Unreadable text, or a moment outside the range
            // SqlDateTime can hold, throws before any item is tested.
            return FindByLastMaintDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
        }

        public ProductGrouping FindByLastMaintDateTime(string searchValue, CompareType comparer)
        {
            return FindByLastMaintDateTime(SqlDateTime.Parse(searchValue), comparer);
        }

        public ProductGrouping FindByDimension(string searchValue)
        {
            return FindByDimension(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByDimension(string searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.Dimension, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        /// <summary>
        /// Works the same way as the first-match lookup in FindByIsCustom, but over
        /// BlockingPanelOptions.
        /// </summary>
        public ProductGrouping FindByBlockingPanelOptions(SqlBoolean searchValue)
        {
            return FindByBlockingPanelOptions(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByBlockingPanelOptions(SqlBoolean searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.BlockingPanelOptions, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        public ProductGrouping FindByBlockingPanelOptions(string searchValue)
        {
            return FindByBlockingPanelOptions(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGrouping FindByBlockingPanelOptions(string searchValue, CompareType comparer)
        {
            return FindByBlockingPanelOptions(SqlBoolean.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Searches only DefaultDimension, which is a separate property from Dimension.
        /// </summary>
        public ProductGrouping FindByDefaultDimension(string searchValue)
        {
            return FindByDefaultDimension(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByDefaultDimension(string searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.DefaultDimension, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        /// <summary>
        /// First-match lookup over DefaultBlockingPanelOptions, which is separate from
        /// BlockingPanelOptions.
        /// </summary>
        public ProductGrouping FindByDefaultBlockingPanelOptions(SqlBoolean searchValue)
        {
            return FindByDefaultBlockingPanelOptions(searchValue, CompareType.Equal);
        }

        public ProductGrouping FindByDefaultBlockingPanelOptions(SqlBoolean searchValue, CompareType comparer)
        {
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.DefaultBlockingPanelOptions, searchValue)) 
                {
                    return item;
                }
            }

            return null;
        }

        public ProductGrouping FindByDefaultBlockingPanelOptions(string searchValue)
        {
            return FindByDefaultBlockingPanelOptions(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGrouping FindByDefaultBlockingPanelOptions(string searchValue, CompareType comparer)
        {
            return FindByDefaultBlockingPanelOptions(SqlBoolean.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Collects every item whose ProductGroupingID passes Match under Equal into a new
        /// collection.
        /// </summary>
        public ProductGroupingCollection FilterByProductGroupingID(int searchValue)
        {
            return FilterByProductGroupingID(searchValue, CompareType.Equal);
        }

        /// <summary>
        /// The result keeps this collection's current order, and its items are the same objects
        /// held here.
        /// </summary>
        public ProductGroupingCollection FilterByProductGroupingID(int searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.ProductGroupingID, searchValue)) 
                {
                    list.Add(item);
                }
            }

            // Carries this collection's Parent over to the filtered result. Every typed filter
            // does this step.
            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// Parses before filtering, so bad text throws instead of returning an empty collection.
        /// </summary>
        public ProductGroupingCollection FilterByProductGroupingID(string searchValue)
        {
            return FilterByProductGroupingID(int.Parse(searchValue), CompareType.Equal);
        }

        public ProductGroupingCollection FilterByProductGroupingID(string searchValue, CompareType comparer)
        {
            return FilterByProductGroupingID(int.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Returns every item whose GroupingName Match accepts, so duplicate names all come back,
        /// whereas FindByGroupingName gives only the first.
        /// </summary>
        public ProductGroupingCollection FilterByGroupingName(string searchValue)
        {
            return FilterByGroupingName(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByGroupingName(string searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.GroupingName, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// Parsed string input from the string overloads arrives here, so "true" becomes
        /// SqlBoolean.True before the items are tested.
        /// </summary>
        public ProductGroupingCollection FilterByIsCustom(SqlBoolean searchValue)
        {
            return FilterByIsCustom(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByIsCustom(SqlBoolean searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.IsCustom, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        public ProductGroupingCollection FilterByIsCustom(string searchValue)
        {
            return FilterByIsCustom(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGroupingCollection FilterByIsCustom(string searchValue, CompareType comparer)
        {
            return FilterByIsCustom(SqlBoolean.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Every item Match accepts against LastMaintUser goes into the result, in current order.
        /// </summary>
        public ProductGroupingCollection FilterByLastMaintUser(string searchValue)
        {
            return FilterByLastMaintUser(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByLastMaintUser(string searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.LastMaintUser, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// Works like the other typed filters over LastMaintDateTime. A prior
        /// SortByLastMaintDateTime leaves the result in that sorted order.
        /// </summary>
        public ProductGroupingCollection FilterByLastMaintDateTime(SqlDateTime searchValue)
        {
            return FilterByLastMaintDateTime(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByLastMaintDateTime(SqlDateTime searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.LastMaintDateTime, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// Unreadable text throws from SqlDateTime.Parse rather than yielding an empty result.
        /// </summary>
        public ProductGroupingCollection FilterByLastMaintDateTime(string searchValue)
        {
            return FilterByLastMaintDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
        }

        public ProductGroupingCollection FilterByLastMaintDateTime(string searchValue, CompareType comparer)
        {
            return FilterByLastMaintDateTime(SqlDateTime.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Tests only Dimension. FilterByDefaultDimension covers DefaultDimension.
        /// </summary>
        public ProductGroupingCollection FilterByDimension(string searchValue)
        {
            return FilterByDimension(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByDimension(string searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.Dimension, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// The filter on BlockingPanelOptions. Passing SqlBoolean.Null hands that value to Match
        /// unchanged.
        /// </summary>
        public ProductGroupingCollection FilterByBlockingPanelOptions(SqlBoolean searchValue)
        {
            return FilterByBlockingPanelOptions(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByBlockingPanelOptions(SqlBoolean searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.BlockingPanelOptions, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        public ProductGroupingCollection FilterByBlockingPanelOptions(string searchValue)
        {
            return FilterByBlockingPanelOptions(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGroupingCollection FilterByBlockingPanelOptions(string searchValue, CompareType comparer)
        {
            return FilterByBlockingPanelOptions(SqlBoolean.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Every item whose DefaultDimension Match accepts is collected, and the result's Parent is
        /// set from this collection.
        /// </summary>
        public ProductGroupingCollection FilterByDefaultDimension(string searchValue)
        {
            return FilterByDefaultDimension(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByDefaultDimension(string searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.DefaultDimension, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        /// <summary>
        /// Filter on DefaultBlockingPanelOptions. Its string overloads parse with SqlBoolean.Parse
        /// first.
        /// </summary>
        public ProductGroupingCollection FilterByDefaultBlockingPanelOptions(SqlBoolean searchValue)
        {
            return FilterByDefaultBlockingPanelOptions(searchValue, CompareType.Equal);
        }

        public ProductGroupingCollection FilterByDefaultBlockingPanelOptions(SqlBoolean searchValue, CompareType comparer)
        {
            ProductGroupingCollection list = new ProductGroupingCollection();
            foreach (ProductGrouping item in this.List)
            {
                if (Match(comparer, item.DefaultBlockingPanelOptions, searchValue)) 
                {
                    list.Add(item);
                }
            }

            list.Parent = Parent;
            return list;
        }

        public ProductGroupingCollection FilterByDefaultBlockingPanelOptions(string searchValue)
        {
            return FilterByDefaultBlockingPanelOptions(SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        public ProductGroupingCollection FilterByDefaultBlockingPanelOptions(string searchValue, CompareType comparer)
        {
            return FilterByDefaultBlockingPanelOptions(SqlBoolean.Parse(searchValue), comparer);
        }

        /// <summary>
        /// Unlike SortBy(property), the typed sorts have no one-argument form, so the direction
        /// must always be given.
        /// </summary>
        public ProductGroupingCollection SortByProductGroupingID(SortDirection sortDirection)
        {
            // Sorts in place, so anyone holding this collection sees the new order, and the next
            // FindBy starts from the new first item.
            this.InnerList.Sort(new ObjectPropertyComparer("ProductGroupingID"));
            // Descending reverses the ascending result, as in the two-argument SortBy.
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        /// <summary>
        /// The literal "GroupingName" must keep matching the ProductGrouping property name, because
        /// the comparer receives only this text.
        /// </summary>
        public ProductGroupingCollection SortByGroupingName(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("GroupingName"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        public ProductGroupingCollection SortByIsCustom(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("IsCustom"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        public ProductGroupingCollection SortByLastMaintUser(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        /// <summary>
        /// After the ascending sort on LastMaintDateTime, Descending puts first the items that
        /// sorted last.
        /// </summary>
        public ProductGroupingCollection SortByLastMaintDateTime(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("LastMaintDateTime"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        public ProductGroupingCollection SortByDimension(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("Dimension"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        public ProductGroupingCollection SortByBlockingPanelOptions(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("BlockingPanelOptions"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        public ProductGroupingCollection SortByDefaultDimension(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("DefaultDimension"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

        /// <summary>
        /// The last typed sort, with the same in-place reorder, reversal and cast of this as the
        /// others.
        /// </summary>
        public ProductGroupingCollection SortByDefaultBlockingPanelOptions(SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("DefaultBlockingPanelOptions"));
            if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

            return (ProductGroupingCollection)this;
        }

    } // End  ProductGroupingCollectionOrmTemplate Class
} // End MimeRia.Infrastructure.JalriTo namespace
