namespace MimeRia.Infrastructure.JalriTo
{
    using System.Data.SqlTypes;
    using System;
    using OrmLib;
    
    
/// <summary>Provides capabilities that are common to all Typed Collections.</summary>
/// <remarks>This base class is shared across all generated collections. Since all the methods are strongly typed, there is no formal base class for use by developers.</remarks>
    [TypedCollectionAttribute(typeof(UserPermissionGroupAssignment))]
    public abstract class UserPermissionGroupAssignmentCollectionOrmTemplate : OrmLib.CollectionTemplate
    {
        /// <summary>Initializes a new instance of the UserPermissionGroupAssignmentCollectionOrmTemplate class.</summary>
        public UserPermissionGroupAssignmentCollectionOrmTemplate() : 
                base(typeof(UserPermissionGroupAssignment))
        {
        }
        /// <summary>Gets or sets a specific UserPermissionGroupAssignment object in the typed collection.</summary>
        public UserPermissionGroupAssignment this[int index]
        {
            get
            {
                return ((UserPermissionGroupAssignment)(List[index]));
            }
            set
            {
throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            UserPermissionGroupAssignmentCollection items = new UserPermissionGroupAssignmentCollection();
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    items.Add(item);
                }
            }
            return items;
        }
        /// <summary>Ascending sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <returns>Returns the UserPermissionGroupAssignmentCollection for nesting two collection sorts together.  Example: myUserPermissionGroupAssignmentCollection.SortBy(TableColumns.UserPermissionGroupAssignmentID).SortBy(SortDirection.Descending).</returns>
        public UserPermissionGroupAssignmentCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }
        /// <summary>Sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserPermissionGroupAssignmentCollection for nesting two collection sorts together.  Example: myUserPermissionGroupAssignmentCollection.SortBy(TableColumns.UserPermissionGroupAssignmentID).SortBy(SortDirection.Descending).</returns>
        public UserPermissionGroupAssignmentCollection SortBy(string property, OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserPermissionGroupAssignmentCollection)(this));
        }
        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the UserPermissionGroupAssignment.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserPermissionGroupAssignmentID, but pass in UserPermissionGroupAssignmentID only.</param>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Appends a new UserPermissionGroupAssignment to the current UserPermissionGroupAssignmentCollection.</summary>
        /// <param name=""newUserPermissionGroupAssignment"">The UserPermissionGroupAssignment to be appended to the UserPermissionGroupAssignmentCollection.</param>
        /// <returns>The zero-based index number representing where the UserPermissionGroupAssignment was placed.</returns>
        public int Add(UserPermissionGroupAssignment newUserPermissionGroupAssignment)
        {
            return this.List.Add(newUserPermissionGroupAssignment);
        }
        public UserPermissionGroupAssignment FindByUserPermissionGroupAssignmentID(int searchValue)
        {
            return FindByUserPermissionGroupAssignmentID(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserPermissionGroupAssignmentID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserPermissionGroupAssignmentID(int searchValue, OrmLib.CompareType comparer)
        {
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.UserPermissionGroupAssignmentID, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserPermissionGroupAssignmentID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserPermissionGroupAssignmentID(string searchValue)
        {
            return FindByUserPermissionGroupAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserPermissionGroupAssignmentID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserPermissionGroupAssignmentID(string searchValue, OrmLib.CompareType comparer)
        {
            return FindByUserPermissionGroupAssignmentID(int.Parse(searchValue), comparer);
        }
        public UserPermissionGroupAssignment FindByUserID(System.Data.SqlTypes.SqlInt32 searchValue)
        {
            return FindByUserID(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
        {
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.UserID, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserID(string searchValue)
        {
            return FindByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.UserID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByUserID(string searchValue, OrmLib.CompareType comparer)
        {
            return FindByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }
        public UserPermissionGroupAssignment FindByPermissionGroupID(System.Data.SqlTypes.SqlInt32 searchValue)
        {
            return FindByPermissionGroupID(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.PermissionGroupID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByPermissionGroupID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
        {
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.PermissionGroupID, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.PermissionGroupID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByPermissionGroupID(string searchValue)
        {
            return FindByPermissionGroupID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>Finds a specific UserPermissionGroupAssignment based upon the table column UserPermissionGroupAssignment.PermissionGroupID.</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the UserPermissionGroupAssignment instance. Otherwise it returns a null reference.</returns>
        public UserPermissionGroupAssignment FindByPermissionGroupID(string searchValue, OrmLib.CompareType comparer)
        {
            return FindByPermissionGroupID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserPermissionGroupAssignmentID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column UserPermissionGroupAssignmentID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserPermissionGroupAssignmentID(int searchValue)
        {
            return FilterByUserPermissionGroupAssignmentID(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserPermissionGroupAssignmentID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserPermissionGroupAssignmentID(int searchValue, OrmLib.CompareType comparer)
        {
            UserPermissionGroupAssignmentCollection items = new UserPermissionGroupAssignmentCollection();
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.UserPermissionGroupAssignmentID, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserPermissionGroupAssignmentID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column UserPermissionGroupAssignmentID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserPermissionGroupAssignmentID(string searchValue)
        {
            return FilterByUserPermissionGroupAssignmentID(int.Parse(searchValue), CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserPermissionGroupAssignmentID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserPermissionGroupAssignmentID(string searchValue, OrmLib.CompareType comparer)
        {
            return FilterByUserPermissionGroupAssignmentID(int.Parse(searchValue), comparer);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column UserID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserID(System.Data.SqlTypes.SqlInt32 searchValue)
        {
            return FilterByUserID(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
        {
            UserPermissionGroupAssignmentCollection items = new UserPermissionGroupAssignmentCollection();
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.UserID, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column UserID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserID(string searchValue)
        {
            return FilterByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.UserID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByUserID(string searchValue, OrmLib.CompareType comparer)
        {
            return FilterByUserID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.PermissionGroupID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column PermissionGroupID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByPermissionGroupID(System.Data.SqlTypes.SqlInt32 searchValue)
        {
            return FilterByPermissionGroupID(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.PermissionGroupID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByPermissionGroupID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
        {
            UserPermissionGroupAssignmentCollection items = new UserPermissionGroupAssignmentCollection();
            foreach (UserPermissionGroupAssignment item in List)
            {
                if (Match(comparer, item.PermissionGroupID, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.PermissionGroupID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignment where the column PermissionGroupID equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByPermissionGroupID(string searchValue)
        {
            return FilterByPermissionGroupID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equal);
        }
        /// <summary>Create a new UserPermissionGroupAssignmentCollection based upon the specified table column (UserPermissionGroupAssignment.PermissionGroupID).</summary>
        /// <param name=""searchValue"">The value to search the UserPermissionGroupAssignment collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserPermissionGroupAssignmentCollection containing all UserPermissionGroupAssignments where the specified property equals the search value.</returns>
        public UserPermissionGroupAssignmentCollection FilterByPermissionGroupID(string searchValue, OrmLib.CompareType comparer)
        {
            return FilterByPermissionGroupID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
        }
        /// <summary>Sorts on the UserPermissionGroupAssignment.UserPermissionGroupAssignmentID table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserPermissionGroupAssignmentCollection as a convenience for nesting.</returns>
        public UserPermissionGroupAssignmentCollection SortByUserPermissionGroupAssignmentID(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UserPermissionGroupAssignmentID"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserPermissionGroupAssignmentCollection)(this));
        }
        /// <summary>Sorts on the UserPermissionGroupAssignment.UserID table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserPermissionGroupAssignmentCollection as a convenience for nesting.</returns>
        public UserPermissionGroupAssignmentCollection SortByUserID(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UserID"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserPermissionGroupAssignmentCollection)(this));
        }
        /// <summary>Sorts on the UserPermissionGroupAssignment.PermissionGroupID table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserPermissionGroupAssignmentCollection as a convenience for nesting.</returns>
        public UserPermissionGroupAssignmentCollection SortByPermissionGroupID(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("PermissionGroupID"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserPermissionGroupAssignmentCollection)(this));
        }
}
}
