namespace MimeRia.Infrastructure.JalriTo
{
    using System.Data.SqlTypes;
    using System;
    using OrmLib;
    
    
/// <summary>Provides capabilities that are common to all Typed Collections.</summary>
/// <remarks>This base class is shared across all generated collections. Since all the methods are strongly typed, there is no formal base class for use by developers.</remarks>
    [TypedCollectionAttribute(typeof(UnitOfMeasure))]
    public abstract class UnitOfMeasureCollectionOrmTemplate : OrmLib.CollectionTemplate
    {
        /// <summary>Initializes a new instance of the UnitOfMeasureCollectionOrmTemplate class.</summary>
        public UnitOfMeasureCollectionOrmTemplate() : 
                base(typeof(UnitOfMeasure))
        {
        }
        /// <summary>Gets or sets a specific UnitOfMeasure object in the typed collection.</summary>
        public UnitOfMeasure this[int index]
        {
            get
            {
                return ((UnitOfMeasure)(List[index]));
            }
            set
            {
throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasures where the specified property equals the search value.</returns>
        public UnitOfMeasureCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasures where the specified property equals the search value.</returns>
        public UnitOfMeasureCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            UnitOfMeasureCollection items = new UnitOfMeasureCollection();
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    items.Add(item);
                }
            }
            return items;
        }
        /// <summary>Ascending sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <returns>Returns the UnitOfMeasureCollection for nesting two collection sorts together.  Example: myUnitOfMeasureCollection.SortBy(TableColumns.UnitOfMeasureID).SortBy(SortDirection.Descending).</returns>
        public UnitOfMeasureCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }
        /// <summary>Sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UnitOfMeasureCollection for nesting two collection sorts together.  Example: myUnitOfMeasureCollection.SortBy(TableColumns.UnitOfMeasureID).SortBy(SortDirection.Descending).</returns>
        public UnitOfMeasureCollection SortBy(string property, OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UnitOfMeasureCollection)(this));
        }
        /// <summary>Finds a specific UnitOfMeasure based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Finds a specific UnitOfMeasure based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UnitOfMeasure.TableColumns constants, but passed in as a string. The string appear as TableColumns.UnitOfMeasureID, but pass in UnitOfMeasureID only.</param>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Appends a new UnitOfMeasure to the current UnitOfMeasureCollection.</summary>
        /// <param name=""newUnitOfMeasure"">The UnitOfMeasure to be appended to the UnitOfMeasureCollection.</param>
        /// <returns>The zero-based index number representing where the UnitOfMeasure was placed.</returns>
        public int Add(UnitOfMeasure newUnitOfMeasure)
        {
            return this.List.Add(newUnitOfMeasure);
        }
        /// <summary>Finds a specific UnitOfMeasure based upon the table column UnitOfMeasure.UnitOfMeasureID.</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindByUnitOfMeasureID(string searchValue)
        {
            return FindByUnitOfMeasureID(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific UnitOfMeasure based upon the table column UnitOfMeasure.UnitOfMeasureID.</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindByUnitOfMeasureID(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item.UnitOfMeasureID, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific UnitOfMeasure based upon the table column UnitOfMeasure.UOMDescription.</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindByUOMDescription(string searchValue)
        {
            return FindByUOMDescription(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific UnitOfMeasure based upon the table column UnitOfMeasure.UOMDescription.</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UnitOfMeasure instance. Otherwise it returns a null reference.</returns>
        public UnitOfMeasure FindByUOMDescription(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item.UOMDescription, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified table column (UnitOfMeasure.UnitOfMeasureID).</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasure where the column UnitOfMeasureID equals the search value.</returns>
        public UnitOfMeasureCollection FilterByUnitOfMeasureID(string searchValue)
        {
            return FilterByUnitOfMeasureID(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified table column (UnitOfMeasure.UnitOfMeasureID).</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasures where the specified property equals the search value.</returns>
        public UnitOfMeasureCollection FilterByUnitOfMeasureID(string searchValue, OrmLib.CompareType comparer)
        {
            UnitOfMeasureCollection items = new UnitOfMeasureCollection();
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item.UnitOfMeasureID, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified table column (UnitOfMeasure.UOMDescription).</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasure where the column UOMDescription equals the search value.</returns>
        public UnitOfMeasureCollection FilterByUOMDescription(string searchValue)
        {
            return FilterByUOMDescription(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UnitOfMeasureCollection based upon the specified table column (UnitOfMeasure.UOMDescription).</summary>
        /// <param name=""searchValue"">The value to search the UnitOfMeasure collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UnitOfMeasureCollection containing all UnitOfMeasures where the specified property equals the search value.</returns>
        public UnitOfMeasureCollection FilterByUOMDescription(string searchValue, OrmLib.CompareType comparer)
        {
            UnitOfMeasureCollection items = new UnitOfMeasureCollection();
            foreach (UnitOfMeasure item in List)
            {
                if (Match(comparer, item.UOMDescription, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Sorts on the UnitOfMeasure.UnitOfMeasureID table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UnitOfMeasureCollection as a convenience for nesting.</returns>
        public UnitOfMeasureCollection SortByUnitOfMeasureID(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UnitOfMeasureID"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UnitOfMeasureCollection)(this));
        }
        /// <summary>Sorts on the UnitOfMeasure.UOMDescription table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UnitOfMeasureCollection as a convenience for nesting.</returns>
        public UnitOfMeasureCollection SortByUOMDescription(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UOMDescription"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UnitOfMeasureCollection)(this));
        }
}
}
