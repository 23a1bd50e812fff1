namespace MimeRia.Infrastructure.JalriTo
{
   /// <summary>
   /// The abstract base class of ProductSeriesCollection.
   /// </summary>
   [global::OrmLib.TypedCollection(typeof(ProductSeries))]
   public abstract class ProductSeriesCollectionOrmTemplate : global::OrmLib.CollectionTemplate
   {
      /// <summary>
      /// Initializes a new instance of ProductSeriesCollection.
      /// </summary>
      public ProductSeriesCollectionOrmTemplate() : base (typeof(ProductSeries)) {} 

      /// <summary>
      /// Gets the ProductSeries at the specified index.
      /// </summary>
      /// <value>The current ProductSeries.</value>
      public new ProductSeries this[int index]
      {
         get { return (ProductSeries)List[index]; }
         // Assigning by index is rejected, so every item enters through Add. Reading with an index
         // outside 0 to Count - 1 throws from the underlying list.
         set { throw new System.NotSupportedException("Please use the Add() method."); }
      }

      /// <summary>	
      /// Filter the collection for ProductSeries
      /// </summary>
      /// <returns>A collection of ProductSeries objects.</returns>
      public ProductSeriesCollection FilterBy(string property, object searchValue)
      {
         // This overload defaults to an equality comparison. Use the three-argument overload to
         // match with another CompareType.
         return FilterBy(property, searchValue, global::OrmLib.CompareType.Equal);
      }
		
      /// <summary>
      /// Filter the collection for ProductSeries
      /// </summary>
      /// <returns>A collection of ProductSeries objects.</returns>
      public ProductSeriesCollection FilterBy(string property, object searchValue, global::OrmLib.CompareType comparer)
      {
         // This builds a new collection that holds references to the same ProductSeries objects.
         // Changing an item through the result also changes it in the source collection, while
         // adding or removing items in the result does not affect the source. Parent is not copied
         // here, unlike the property-specific FilterBy methods.
         ProductSeriesCollection result = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            // The record is read through its string indexer, so property must name a field that
            // this indexer accepts. An empty source collection yields an empty result, not null.
            if (Match(comparer, productSeries[property], searchValue))
            {
               result.Add(productSeries);
            }
         }
         return result;
      }

      /// <summary>
      /// Sort the collection for ProductSeries
      /// </summary>
      /// <returns>A collection of ProductSeries objects.</returns>
      public ProductSeriesCollection SortBy(string property)
      {
         // This overload defaults to ascending order. It reorders this collection in place, like
         // the two-argument overload.
         return SortBy(property, global::OrmLib.SortDirection.Ascending);
      }

      /// <summary>
      /// Sort the collection for ProductSeries
      /// </summary>
      /// <returns>A collection of ProductSeries objects.</returns>
      public ProductSeriesCollection SortBy(string property, global::OrmLib.SortDirection sortDirection)
      {
         // Sorting happens in place on this instance's own list, so every other holder of this
         // collection sees the new order. This differs from FilterBy, which builds a new
         // collection and leaves the source untouched.
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer(property));
		
         // Descending order is produced by reversing the ascending result. Items that compare
         // equal therefore come out in the reverse of their ascending relative order, not in their
         // original order.
         if (sortDirection == OrmLib.SortDirection.Descending)
            this.InnerList.Reverse();
		
         // The cast returns this same instance, not a copy. It only succeeds when the runtime
         // object is a ProductSeriesCollection; any other subclass of this template throws
         // InvalidCastException here.
         return (ProductSeriesCollection)this;
      }

      /// <summary>
      /// Find the first occurrence of the ProductSeries.
      /// </summary>
      /// <returns>ProductSeries found or null reference.</returns>
      public ProductSeries FindBy(string property, object searchValue)
      {
         return FindBy(property, searchValue, global::OrmLib.CompareType.Equal);
      }

      /// <summary>
      /// Find the first occurrence of the ProductSeries.
      /// </summary>
      /// <returns>ProductSeries found or null reference.</returns> 
      public ProductSeries FindBy(string property, object searchValue, global::OrmLib.CompareType comparer)
      {
         // Items are checked in list order, so after a SortBy call the first match depends on that
         // sort. When nothing matches, the result is null and no exception is thrown.
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries[property], searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      } 

      /// <summary>
      /// Adds a new ProductSeries.
      /// </summary>
      /// <param name="newProductSeries">A ProductSeries reference.</param>
      /// <returns>The index of the inserted ProductSeries.</returns>
      public int Add(ProductSeries newProductSeries)
      {
         // Duplicates and repeated references are accepted without any check. The returned value
         // is the zero-based index at which the item was stored.
         return List.Add(newProductSeries);
      }

      #region "Property FindByPropertyName"
      /// <summary>  
      /// Finds the first ProductSeries based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeries FindByProductSeriesID(int searchValue)
      {
         return FindByProductSeriesID(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeries FindByProductSeriesID(int searchValue, global::OrmLib.CompareType comparer)
      {
         // This walks the list and stops at the first match. An ID search gives no uniqueness
         // guarantee, and later records with the same ID are not returned.
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.ProductSeriesID, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }
      
      /// <summary>  
      /// Finds the first ProductSeries based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeries FindByProductSeriesID(string searchValue)
      {
         // Int32.Parse throws ArgumentNullException on null, FormatException on text that is not
         // an integer, and OverflowException on values outside the Int32 range. These exceptions
         // reach the caller and are not turned into a null result.
         return FindByProductSeriesID(System.Int32.Parse(searchValue), global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeries FindByProductSeriesID(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FindByProductSeriesID(System.Int32.Parse(searchValue), comparer);
      }

      /// <summary>  
      /// Finds the first ProductSeries based on the value of PropertyProductSeries.
      /// </summary>
      public ProductSeries FindByPropertyProductSeries(string searchValue)
      {
         return FindByPropertyProductSeries(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of PropertyProductSeries.
      /// </summary>
      public ProductSeries FindByPropertyProductSeries(string searchValue, global::OrmLib.CompareType comparer)
      {
         foreach (ProductSeries productSeries in this.List)
         {
            // The comparison uses the typed property directly rather than the string indexer, so a
            // renamed property fails at compile time instead of at run time.
            if (Match(comparer, productSeries.PropertyProductSeries, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }


      /// <summary>  
      /// Finds the first ProductSeries based on the value of ProductWidth.
      /// </summary>
      public ProductSeries FindByProductWidth(global::System.Data.SqlTypes.SqlDecimal searchValue)
      {
         return FindByProductWidth(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of ProductWidth.
      /// </summary>
      public ProductSeries FindByProductWidth(global::System.Data.SqlTypes.SqlDecimal searchValue, global::OrmLib.CompareType comparer)
      {
         foreach (ProductSeries productSeries in this.List)
         {
            // Both values are SqlDecimal, and either one may be SqlDecimal.Null. How a Null value
            // compares is decided by Match.
            if (Match(comparer, productSeries.ProductWidth, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }
      
      /// <summary>  
      /// Finds the first ProductSeries based on the value of ProductWidth.
      /// </summary>
      public ProductSeries FindByProductWidth(string searchValue)
      {
         // SqlDecimal.Parse throws on null or on text that is not a number. A failed parse raises
         // an exception and does not return null.
         return FindByProductWidth(global::System.Data.SqlTypes.SqlDecimal.Parse(searchValue), global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of ProductWidth.
      /// </summary>
      public ProductSeries FindByProductWidth(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FindByProductWidth(global::System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Finds the first ProductSeries based on the value of DefaultValue.
      /// </summary>
      public ProductSeries FindByDefaultValue(global::System.Data.SqlTypes.SqlInt32 searchValue)
      {
         return FindByDefaultValue(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of DefaultValue.
      /// </summary>
      public ProductSeries FindByDefaultValue(global::System.Data.SqlTypes.SqlInt32 searchValue, global::OrmLib.CompareType comparer)
      {
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.DefaultValue, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }
      
      /// <summary>  
      /// Finds the first ProductSeries based on the value of DefaultValue.
      /// </summary>
      public ProductSeries FindByDefaultValue(string searchValue)
      {
         // SqlInt32.Parse throws on null, on text that is not an integer, and on values outside
         // the Int32 range, so a bad string raises an exception.
         return FindByDefaultValue(global::System.Data.SqlTypes.SqlInt32.Parse(searchValue), global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of DefaultValue.
      /// </summary>
      public ProductSeries FindByDefaultValue(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FindByDefaultValue(global::System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Finds the first ProductSeries based on the value of UserValue.
      /// </summary>
      public ProductSeries FindByUserValue(global::System.Data.SqlTypes.SqlInt32 searchValue)
      {
         return FindByUserValue(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of UserValue.
      /// </summary>
      public ProductSeries FindByUserValue(global::System.Data.SqlTypes.SqlInt32 searchValue, global::OrmLib.CompareType comparer)
      {
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.UserValue, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }
      
      /// <summary>  
      /// Finds the first ProductSeries based on the value of UserValue.
      /// </summary>
      public ProductSeries FindByUserValue(string searchValue)
      {
         return FindByUserValue(global::System.Data.SqlTypes.SqlInt32.Parse(searchValue), global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of UserValue.
      /// </summary>
      public ProductSeries FindByUserValue(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FindByUserValue(global::System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Finds the first ProductSeries based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeries FindByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean searchValue)
      {
         return FindByBlockingPanelOptions(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeries FindByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean searchValue, global::OrmLib.CompareType comparer)
      {
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.BlockingPanelOptions, searchValue))
            {
               return productSeries;
            }
         }
         return null; 
      }
      
      /// <summary>  
      /// Finds the first ProductSeries based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeries FindByBlockingPanelOptions(string searchValue)
      {
         // SqlBoolean.Parse takes "True" or "False" in any casing, and also the text form of an
         // integer, where 0 means false and any other number means true. For example, "1" and "5"
         // both match a true BlockingPanelOptions. Any other text throws.
         return FindByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean.Parse(searchValue), global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Finds the first ProductSeries based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeries FindByBlockingPanelOptions(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FindByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
      }
      #endregion

      #region "Property FilterByPropertyName"
      /// <summary>  
      /// Filter the collection based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeriesCollection FilterByProductSeriesID(int searchValue)
      {
         return FilterByProductSeriesID(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeriesCollection FilterByProductSeriesID(int searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.ProductSeriesID, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         // The filtered result takes the same Parent as the source collection, so code that walks
         // up from the result reaches the same owner. The general FilterBy above does not copy
         // Parent, so its results have whatever Parent a new ProductSeriesCollection starts with.
         theCollection.Parent = this.Parent;
         return theCollection; 
      }
      
      /// <summary>  
      /// Filter the collection based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeriesCollection FilterByProductSeriesID(string searchValue)
      {
         return FilterByProductSeriesID(System.Int32.Parse(searchValue), OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeriesCollection FilterByProductSeriesID(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FilterByProductSeriesID(System.Int32.Parse(searchValue), comparer);
      }

      /// <summary>  
      /// Filter the collection based on the value of PropertyProductSeries.
      /// </summary>
      public ProductSeriesCollection FilterByPropertyProductSeries(string searchValue)
      {
         return FilterByPropertyProductSeries(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of PropertyProductSeries.
      /// </summary>
      public ProductSeriesCollection FilterByPropertyProductSeries(string searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.PropertyProductSeries, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         theCollection.Parent = this.Parent;
         return theCollection; 
      }


      /// <summary>  
      /// Filter the collection based on the value of ProductWidth.
      /// </summary>
      public ProductSeriesCollection FilterByProductWidth(global::System.Data.SqlTypes.SqlDecimal searchValue)
      {
         return FilterByProductWidth(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of ProductWidth.
      /// </summary>
      public ProductSeriesCollection FilterByProductWidth(global::System.Data.SqlTypes.SqlDecimal searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.ProductWidth, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         theCollection.Parent = this.Parent;
         return theCollection; 
      }
      
      /// <summary>  
      /// Filter the collection based on the value of ProductWidth.
      /// </summary>
      public ProductSeriesCollection FilterByProductWidth(string searchValue)
      {
         return FilterByProductWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of ProductWidth.
      /// </summary>
      public ProductSeriesCollection FilterByProductWidth(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FilterByProductWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Filter the collection based on the value of DefaultValue.
      /// </summary>
      public ProductSeriesCollection FilterByDefaultValue(global::System.Data.SqlTypes.SqlInt32 searchValue)
      {
         return FilterByDefaultValue(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of DefaultValue.
      /// </summary>
      public ProductSeriesCollection FilterByDefaultValue(global::System.Data.SqlTypes.SqlInt32 searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.DefaultValue, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         theCollection.Parent = this.Parent;
         return theCollection; 
      }
      
      /// <summary>  
      /// Filter the collection based on the value of DefaultValue.
      /// </summary>
      public ProductSeriesCollection FilterByDefaultValue(string searchValue)
      {
         return FilterByDefaultValue(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of DefaultValue.
      /// </summary>
      public ProductSeriesCollection FilterByDefaultValue(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FilterByDefaultValue(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Filter the collection based on the value of UserValue.
      /// </summary>
      public ProductSeriesCollection FilterByUserValue(global::System.Data.SqlTypes.SqlInt32 searchValue)
      {
         return FilterByUserValue(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of UserValue.
      /// </summary>
      public ProductSeriesCollection FilterByUserValue(global::System.Data.SqlTypes.SqlInt32 searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.UserValue, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         theCollection.Parent = this.Parent;
         return theCollection; 
      }
      
      /// <summary>  
      /// Filter the collection based on the value of UserValue.
      /// </summary>
      public ProductSeriesCollection FilterByUserValue(string searchValue)
      {
         return FilterByUserValue(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of UserValue.
      /// </summary>
      public ProductSeriesCollection FilterByUserValue(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FilterByUserValue(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
      }


      /// <summary>  
      /// Filter the collection based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeriesCollection FilterByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean searchValue)
      {
         return FilterByBlockingPanelOptions(searchValue, global::OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeriesCollection FilterByBlockingPanelOptions(global::System.Data.SqlTypes.SqlBoolean searchValue, global::OrmLib.CompareType comparer)
      {
         ProductSeriesCollection theCollection = new ProductSeriesCollection();
         foreach (ProductSeries productSeries in this.List)
         {
            if (Match(comparer, productSeries.BlockingPanelOptions, searchValue))
            {
               theCollection.Add(productSeries);
            }
         }
         theCollection.Parent = this.Parent;
         return theCollection; 
      }
      
      /// <summary>  
      /// Filter the collection based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeriesCollection FilterByBlockingPanelOptions(string searchValue)
      {
         return FilterByBlockingPanelOptions(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), OrmLib.CompareType.Equal);
      }
      
      /// <summary> 
      /// Filter the collection based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeriesCollection FilterByBlockingPanelOptions(string searchValue, global::OrmLib.CompareType comparer)
      {
         return FilterByBlockingPanelOptions(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
      }
      #endregion

      #region "Property SortByPropertyName"
      /// <summary>  
      /// Sorts the collection based on the value of ProductSeriesID.
      /// </summary>
      public ProductSeriesCollection SortByProductSeriesID(OrmLib.SortDirection sortDirection)
      {
         // Sorting uses the property name as a string, so the literal must match the ProductSeries
         // property exactly. The name is not checked at compile time.
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("ProductSeriesID"));
			// This check controls only the Reverse call on the next line, so the sort above always
			// runs in ascending order first.
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      /// <summary>  
      /// Sorts the collection based on the value of PropertyProductSeries.
      /// </summary>
      public ProductSeriesCollection SortByPropertyProductSeries(OrmLib.SortDirection sortDirection)
      {
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("PropertyProductSeries"));
			// This check controls only the Reverse call on the next line. Descending order comes
			// from reversing the ascending sort.
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      /// <summary>  
      /// Sorts the collection based on the value of ProductWidth.
      /// </summary>
      public ProductSeriesCollection SortByProductWidth(OrmLib.SortDirection sortDirection)
      {
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("ProductWidth"));
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      /// <summary>  
      /// Sorts the collection based on the value of DefaultValue.
      /// </summary>
      public ProductSeriesCollection SortByDefaultValue(OrmLib.SortDirection sortDirection)
      {
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("DefaultValue"));
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      /// <summary>  
      /// Sorts the collection based on the value of UserValue.
      /// </summary>
      public ProductSeriesCollection SortByUserValue(OrmLib.SortDirection sortDirection)
      {
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("UserValue"));
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      /// <summary>  
      /// Sorts the collection based on the value of BlockingPanelOptions.
      /// </summary>
      public ProductSeriesCollection SortByBlockingPanelOptions(OrmLib.SortDirection sortDirection)
      {
         this.InnerList.Sort(new global::OrmLib.ObjectPropertyComparer("BlockingPanelOptions"));
			if (sortDirection == OrmLib.SortDirection.Descending)
         this.InnerList.Reverse();
         return (ProductSeriesCollection)this;
      }
      #endregion
   }
}
