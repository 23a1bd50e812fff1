namespace MimeRia.Infrastructure.JalriTo
{
    using System.Data.SqlTypes;
    using System;
    using OrmLib;
    
    
/// <summary>Provides capabilities that are common to all Typed Collections.</summary>
/// <remarks>This base class is shared across all generated collections. Since all the methods are strongly typed, there is no formal base class for use by developers.</remarks>
    [TypedCollectionAttribute(typeof(User))]
    public abstract class UserCollectionOrmTemplate : OrmLib.CollectionTemplate
    {
        /// <summary>Initializes a new instance of the UserCollectionOrmTemplate class.</summary>
        public UserCollectionOrmTemplate() : 
                base(typeof(User))
        {
        }
        /// <summary>Gets or sets a specific User object in the typed collection.</summary>
        public User this[int index]
        {
            get
            {
                return ((User)(List[index]));
            }
            set
            {
throw new System.NotSupportedException("Please use the Add() method.");
            }
        }
        /// <summary>Create a new UserCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    items.Add(item);
                }
            }
            return items;
        }
        /// <summary>Ascending sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <returns>Returns the UserCollection for nesting two collection sorts together.  Example: myUserCollection.SortBy(TableColumns.UserID).SortBy(SortDirection.Descending).</returns>
        public UserCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }
        /// <summary>Sort on the given column, the 'SortBy' portion of the method name denotes the column.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection for nesting two collection sorts together.  Example: myUserCollection.SortBy(TableColumns.UserID).SortBy(SortDirection.Descending).</returns>
        public UserCollection SortBy(string property, OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer(property));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Finds a specific User based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equal);
        }
        /// <summary>Finds a specific User based upon the specified property.</summary>
        /// <param name=""property"">The property to search upon. One of the User.TableColumns constants, but passed in as a string. The string appear as TableColumns.UserID, but pass in UserID only.</param>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindBy(string property, object searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Appends a new User to the current UserCollection.</summary>
        /// <param name=""newUser"">The User to be appended to the UserCollection.</param>
        /// <returns>The zero-based index number representing where the User was placed.</returns>
        public int Add(User newUser)
        {
            return this.List.Add(newUser);
        }
        public User FindByUserID(int searchValue)
        {
            return FindByUserID(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.UserID.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByUserID(int searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.UserID, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.UserID.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByUserID(string searchValue)
        {
            return FindByUserID(int.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.UserID.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByUserID(string searchValue, OrmLib.CompareType comparer)
        {
            return FindByUserID(int.Parse(searchValue), comparer);
        }
        /// <summary>Finds a specific User based upon the table column User.UserName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByUserName(string searchValue)
        {
            return FindByUserName(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.UserName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByUserName(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.UserName, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.Password.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByPassword(string searchValue)
        {
            return FindByPassword(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.Password.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByPassword(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.Password, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        public User FindByIsActive(System.Data.SqlTypes.SqlBoolean searchValue)
        {
            return FindByIsActive(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.IsActive.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByIsActive(System.Data.SqlTypes.SqlBoolean searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.IsActive, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.IsActive.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByIsActive(string searchValue)
        {
            return FindByIsActive(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.IsActive.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByIsActive(string searchValue, OrmLib.CompareType comparer)
        {
            return FindByIsActive(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
        }
        /// <summary>Finds a specific User based upon the table column User.FirstName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByFirstName(string searchValue)
        {
            return FindByFirstName(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.FirstName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByFirstName(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.FirstName, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.LastName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByLastName(string searchValue)
        {
            return FindByLastName(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.LastName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByLastName(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.LastName, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.DisplayName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByDisplayName(string searchValue)
        {
            return FindByDisplayName(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.DisplayName.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByDisplayName(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.DisplayName, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Finds a specific User based upon the table column User.Initials.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByInitials(string searchValue)
        {
            return FindByInitials(searchValue, CompareType.Equal);
        }

        /// <summary>Finds a specific User based upon the table column User.Initials.</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>If successful, a reference to the User instance. Otherwise it returns a null reference.</returns>
        public User FindByInitials(string searchValue, OrmLib.CompareType comparer)
        {
            foreach (User item in List)
            {
                if (Match(comparer, item.Initials, searchValue))
                {
                    return item;
                }
            }
            return null;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserID).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column UserID equals the search value.</returns>
        public UserCollection FilterByUserID(int searchValue)
        {
            return FilterByUserID(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserID).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByUserID(int searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.UserID, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserID).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column UserID equals the search value.</returns>
        public UserCollection FilterByUserID(string searchValue)
        {
            return FilterByUserID(int.Parse(searchValue), CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserID).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByUserID(string searchValue, OrmLib.CompareType comparer)
        {
            return FilterByUserID(int.Parse(searchValue), comparer);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column UserName equals the search value.</returns>
        public UserCollection FilterByUserName(string searchValue)
        {
            return FilterByUserName(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.UserName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByUserName(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.UserName, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.Password).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column Password equals the search value.</returns>
        public UserCollection FilterByPassword(string searchValue)
        {
            return FilterByPassword(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.Password).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByPassword(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.Password, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        public UserCollection FilterByIsActive(System.Data.SqlTypes.SqlBoolean searchValue)
        {
            return FilterByIsActive(searchValue, CompareType.Equal);
        }

        /// <summary>Create a new UserCollection based upon the specified table column (User.IsActive).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByIsActive(System.Data.SqlTypes.SqlBoolean searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.IsActive, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.IsActive).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column IsActive equals the search value.</returns>
        public UserCollection FilterByIsActive(string searchValue)
        {
            return FilterByIsActive(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.IsActive).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByIsActive(string searchValue, OrmLib.CompareType comparer)
        {
            return FilterByIsActive(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.FirstName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column FirstName equals the search value.</returns>
        public UserCollection FilterByFirstName(string searchValue)
        {
            return FilterByFirstName(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.FirstName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByFirstName(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.FirstName, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.LastName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column LastName equals the search value.</returns>
        public UserCollection FilterByLastName(string searchValue)
        {
            return FilterByLastName(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.LastName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByLastName(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.LastName, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.DisplayName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column DisplayName equals the search value.</returns>
        public UserCollection FilterByDisplayName(string searchValue)
        {
            return FilterByDisplayName(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.DisplayName).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByDisplayName(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.DisplayName, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.Initials).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <returns>A UserCollection containing all User where the column Initials equals the search value.</returns>
        public UserCollection FilterByInitials(string searchValue)
        {
            return FilterByInitials(searchValue, CompareType.Equal);
        }
        /// <summary>Create a new UserCollection based upon the specified table column (User.Initials).</summary>
        /// <param name=""searchValue"">The value to search the User collection for.</param>
        /// <param name=""comparer"">The CompareType comparison type established for the search value.</param>
        /// <returns>A UserCollection containing all Users where the specified property equals the search value.</returns>
        public UserCollection FilterByInitials(string searchValue, OrmLib.CompareType comparer)
        {
            UserCollection items = new UserCollection();
            foreach (User item in List)
            {
                if (Match(comparer, item.Initials, searchValue))
                {
                    items.Add(item);
                }
            }
            items.Parent = this.Parent;
            return items;
        }
        /// <summary>Sorts on the User.UserID table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByUserID(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UserID"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.UserName table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByUserName(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("UserName"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.Password table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByPassword(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("Password"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.IsActive table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByIsActive(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("IsActive"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.FirstName table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByFirstName(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("FirstName"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.LastName table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByLastName(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("LastName"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.DisplayName table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByDisplayName(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("DisplayName"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
        /// <summary>Sorts on the User.Initials table column. Makes it easy to do nested sorting.</summary>
        /// <param name=""sortDirection"">A OrmLib.SortDirection indicating the desired sort order.</param>
        /// <returns>Returns the UserCollection as a convenience for nesting.</returns>
        public UserCollection SortByInitials(OrmLib.SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer("Initials"));
            if ((sortDirection == SortDirection.Descending))
            {
                this.InnerList.Reverse();
            }
            return ((UserCollection)(this));
        }
}
}
