/*
 * Provides a typed list of Cart objects with lookup, filtering and in-place sorting over the list
 * held by the OrmLib CollectionTemplate base. The generic FindBy and FilterBy read a column
 * through the Cart's string indexer. The per-column variants read the typed property directly, and
 * each hands the comparer, the item's value and the search value to the inherited Match. Find
 * methods return the first match in list order or null. Filter methods build a new CartCollection,
 * while sort methods reorder this same collection and return it, so sorting a filter result leaves
 * its source untouched.
 */
using System;
using System.Data.SqlTypes;
using System.Collections.Generic;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
    // Type Safe Typed collections
    [TypedCollectionAttribute(typeof(Cart))]
    public abstract class CartCollectionOrmTemplate: CollectionTemplate
    {
        /// <summary>
        /// Tells the base template that the elements of this collection are Cart objects.
        /// </summary>
        public CartCollectionOrmTemplate () : base(typeof(Cart)) {}

        /// <summary>
        /// Hides the base indexer so callers get a Cart rather than an object; the cast throws
        /// InvalidCastException if anything other than a Cart sits in List.
        /// </summary>
        public new Cart this[int index]
        {  
            get
            {
                return (Cart)List[index];
            }
            set
            {
                // Replacing an element by position is refused with NotSupportedException, so
                // callers must append through Add instead.
                throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        
        /// <summary>
        /// Shortcut for FilterBy with CompareType.Equal.
        /// </summary>
        public CartCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Builds a new CartCollection holding references to the same Cart objects that match, in
        /// their current order. An empty collection, not null, comes back when nothing matches. The
        /// property name is resolved per item through Cart's string indexer, and Parent is not
        /// assigned on the result here.
        /// </summary>
        public CartCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            CartCollection list = new CartCollection();
            foreach(Cart item in List)
            {
                if(Match(comparer, item[property], searchValue))
                {
                    list.Add(item);
                }
            }
            return list;
        }
        
        /// <summary>
        /// Ascending shortcut; like the two-argument form, it reorders this collection itself.
        /// </summary>
        public new CartCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }
        
        public new CartCollection SortBy(string property, SortDirection sortDirection)
        {
            // Sorts InnerList in place by the named property. Descending order comes from
            // reversing the ascending result: values 3,1,2 sort to 1,2,3 and then become 3,2,1.
            // Items that compare equal therefore also come out in reversed relative order.
            InnerList.Sort(new ObjectPropertyComparer(property));
            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }
            // The returned reference is this collection, not a copy.
            return (CartCollection)this;
        }
        
        /// <summary>
        /// Shortcut for FindBy with CompareType.Equal.
        /// </summary>
        public Cart FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Scans in list order and returns the first Cart that matches, so with duplicates only the
        /// earliest one is found. Returns null when nothing matches or the list is empty.
        /// </summary>
        public Cart FindBy(string property, object searchValue, CompareType comparer)
        {
            foreach(Cart item in List)
            {
                if(Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        
        /// <summary>
        /// Appends to the underlying list and returns the index the list reports for the new item;
        /// no duplicate check is made here.
        /// </summary>
        public int Add(Cart newCart)
        {
            return List.Add(newCart);
        }
    
        //find one method for each Column

             	
        public Cart FindByCartID(int searchValue)
        {
            return FindByCartID(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Compares each item's CartID property directly rather than going through the string
        /// indexer; the first match in list order wins.
        /// </summary>
        public Cart FindByCartID(int searchValue, CompareType comparer)
        {
            foreach(Cart item in List)
            {
                if(Match(comparer, item.CartID, searchValue))
                {
                    return item;
                }
            }
            
            return null;
        }
             	
        /// <summary>
        /// Text overload: int.Parse throws FormatException for non-numeric text and
        /// OverflowException outside the Int32 range. For example, "12" searches for 12, but "12a"
        /// throws before any item is examined.
        /// </summary>
        public Cart FindByCartID(string searchValue)
        {
            return FindByCartID(int.Parse(searchValue), CompareType.Equal);
        }
        
        public Cart FindByCartID(string searchValue, CompareType comparer)
        {
            return FindByCartID(int.Parse(searchValue), comparer);
        }
    
    
    
        	
        public Cart FindByOutfeedCartName(string searchValue)
        {
            return FindByOutfeedCartName(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// The string is passed through unchanged, so matters such as case sensitivity are decided
        /// by Match and the comparer.
        /// </summary>
        public Cart FindByOutfeedCartName(string searchValue, CompareType comparer)
        {
            foreach(Cart item in List)
            {
                if(Match(comparer, item.OutfeedCartName, searchValue))
                {
                    return item;
                }
            }
            
            return null;
        }
    
    
    
        	
        public Cart FindByLastCompletionSequence(SqlInt32 searchValue)
        {
            return FindByLastCompletionSequence(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// LastCompletionSequence is nullable, so the search value is an SqlInt32 and may be
        /// SqlInt32.Null; how Null compares is left to Match.
        /// </summary>
        public Cart FindByLastCompletionSequence(SqlInt32 searchValue, CompareType comparer)
        {
            foreach(Cart item in List)
            {
                if(Match(comparer, item.LastCompletionSequence, searchValue))
                {
                    return item;
                }
            }
            
            return null;
        }
             	
        /// <summary>
        /// Parsed with SqlInt32.Parse, which throws on text that is not an integer.
        /// </summary>
        public Cart FindByLastCompletionSequence(string searchValue)
        {
            return FindByLastCompletionSequence(SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        
        public Cart FindByLastCompletionSequence(string searchValue, CompareType comparer)
        {
            return FindByLastCompletionSequence(SqlInt32.Parse(searchValue), comparer);
        }
    
    
    
        	
        public Cart FindByWorkOrderID(SqlInt32 searchValue)
        {
            return FindByWorkOrderID(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// First-match scan over the nullable WorkOrderID property, returning null when nothing
        /// matches.
        /// </summary>
        public Cart FindByWorkOrderID(SqlInt32 searchValue, CompareType comparer)
        {
            foreach(Cart item in List)
            {
                if(Match(comparer, item.WorkOrderID, searchValue))
                {
                    return item;
                }
            }
            
            return null;
        }
             	
        public Cart FindByWorkOrderID(string searchValue)
        {
            return FindByWorkOrderID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        
        public Cart FindByWorkOrderID(string searchValue, CompareType comparer)
        {
            return FindByWorkOrderID(SqlInt32.Parse(searchValue), comparer);
        }
    
    
        // Create one filter method for each Column 
        public CartCollection FilterByCartID(int searchValue)
        {
            // Shortcut for the Equal comparison.
            return FilterByCartID(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Unlike FindByCartID, this collects every match into a new collection. The items are
        /// shared, not copied.
        /// </summary>
        public CartCollection FilterByCartID(int searchValue, CompareType comparer)
        {
            CartCollection results = new CartCollection();
            foreach(Cart item in List)
            {
                if(Match(comparer, item.CartID, searchValue))
                {
                    results.Add(item);
                }
            }
            // Copies this collection's Parent onto the result, so filtered results keep the same
            // owner as their source.
            results.Parent = this.Parent;
            return results;
        }
             	
        /// <summary>
        /// Parsing happens first, so bad text throws before any filtering begins.
        /// </summary>
        public CartCollection FilterByCartID(string searchValue)
        {
            return FilterByCartID(int.Parse(searchValue), CompareType.Equal);
        }
        
        public CartCollection FilterByCartID(string searchValue, CompareType comparer)
        {
            return FilterByCartID(int.Parse(searchValue), comparer);
        }
    
        public CartCollection FilterByOutfeedCartName(string searchValue)
        {
            return FilterByOutfeedCartName(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Every Cart whose OutfeedCartName matches goes into a new collection that inherits this
        /// collection's Parent.
        /// </summary>
        public CartCollection FilterByOutfeedCartName(string searchValue, CompareType comparer)
        {
            CartCollection results = new CartCollection();
            foreach(Cart item in List)
            {
                if(Match(comparer, item.OutfeedCartName, searchValue))
                {
                    results.Add(item);
                }
            }
            results.Parent = this.Parent;
            return results;
        }
    
        public CartCollection FilterByLastCompletionSequence(SqlInt32 searchValue)
        {
            return FilterByLastCompletionSequence(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Collects matches on the nullable sequence value into a new collection sharing this
        /// Parent.
        /// </summary>
        public CartCollection FilterByLastCompletionSequence(SqlInt32 searchValue, CompareType comparer)
        {
            CartCollection results = new CartCollection();
            foreach(Cart item in List)
            {
                if(Match(comparer, item.LastCompletionSequence, searchValue))
                {
                    results.Add(item);
                }
            }
            results.Parent = this.Parent;
            return results;
        }
             	
        public CartCollection FilterByLastCompletionSequence(string searchValue)
        {
            return FilterByLastCompletionSequence(SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        
        public CartCollection FilterByLastCompletionSequence(string searchValue, CompareType comparer)
        {
            return FilterByLastCompletionSequence(SqlInt32.Parse(searchValue), comparer);
        }
    
        public CartCollection FilterByWorkOrderID(SqlInt32 searchValue)
        {
            return FilterByWorkOrderID(searchValue, CompareType.Equal);
        }
        
        /// <summary>
        /// Same filtering pattern, applied to the WorkOrderID column.
        /// </summary>
        public CartCollection FilterByWorkOrderID(SqlInt32 searchValue, CompareType comparer)
        {
            CartCollection results = new CartCollection();
            foreach(Cart item in List)
            {
                if(Match(comparer, item.WorkOrderID, searchValue))
                {
                    results.Add(item);
                }
            }
            results.Parent = this.Parent;
            return results;
        }
             	
        public CartCollection FilterByWorkOrderID(string searchValue)
        {
            return FilterByWorkOrderID(SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        
        public CartCollection FilterByWorkOrderID(string searchValue, CompareType comparer)
        {
            return FilterByWorkOrderID(SqlInt32.Parse(searchValue), comparer);
        }
    
    
        // Create a Sort() method for each Column
        public CartCollection SortByCartID(SortDirection sortDirection)
        {
            // Same in-place ascending sort as SortBy, with the property name fixed. Any direction
            // other than Descending leaves the list in ascending order.
            InnerList.Sort(new ObjectPropertyComparer("CartID"));
            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }
            return (CartCollection)this;
        }
           	
        /// <summary>
        /// In-place sort by OutfeedCartName, reversed afterwards for Descending.
        /// </summary>
        public CartCollection SortByOutfeedCartName(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("OutfeedCartName"));
            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }
            return (CartCollection)this;
        }
           	
        /// <summary>
        /// In-place sort by LastCompletionSequence, reversed afterwards for Descending.
        /// </summary>
        public CartCollection SortByLastCompletionSequence(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("LastCompletionSequence"));
            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }
            return (CartCollection)this;
        }
           	
        /// <summary>
        /// In-place sort by WorkOrderID, reversed afterwards for Descending.
        /// </summary>
        public CartCollection SortByWorkOrderID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("WorkOrderID"));
            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }
            return (CartCollection)this;
        }
    }
    
    /// <summary>
    /// Concrete, instantiable form of the template. It adds nothing of its own, and the filter
    /// methods create their results as instances of it.
    /// </summary>
    public class CartCollection: CartCollectionOrmTemplate
    {
    	public CartCollection(): base() {}
    }
    
}
