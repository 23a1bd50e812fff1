/*
 * Presents the base CollectionTemplate's list as Role items, added only through Add because
 * assigning by index throws. Searches walk the list in order and give each item's value to the
 * base Match with a CompareType that defaults to Is. That value is read by property name through
 * the item indexer or taken from RoleID or RoleName. Find methods return the first hit or null,
 * and filter methods return a new RoleCollection. Sort methods reorder this list in place and
 * return it cast to RoleCollection.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Collection Template
	/// </summary>
	[TypedCollection(typeof(Role))]
    public abstract class RoleCollectionOrmTemplate : CollectionTemplate
	{
		public RoleCollectionOrmTemplate()
			: base(typeof(Role))
		{
		}

		#region Indexers
		/// <summary>
		/// Reading casts the element to Role; the setter always throws, so the list grows only
		/// through Add.
		/// </summary>
		public new Role this[int index]
		{
			get
			{
				return (Role)this.List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion

		#region Filtering methods
		public RoleCollection FilterBy(string property,
			 object      searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Builds a new RoleCollection from the matches in list order and leaves this one
		/// unchanged; no hit gives an empty collection.
		/// </summary>
		public RoleCollection FilterBy(string  property,
			 object           searchValue,
			 CompareType comparer)
		{
			RoleCollection collection = new RoleCollection();

			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					collection.Add(item);
			}

			return collection;
		}
		#endregion

		#region Sorting methods
		public RoleCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.ASC);
		}
		/// <summary>
		/// Sorts ascending, then reverses for DESC, so RoleIDs 4, 1, 3 end as 4, 3, 1. Returning
		/// requires this instance to be a RoleCollection, or the cast throws.
		/// </summary>
		public RoleCollection SortBy(string        property,
		   SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer(property));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (RoleCollection)this;
		}
		#endregion

		#region Find methods
		public Role FindBy(string property,
				 object      searchValue)
		{
			return FindBy(property, searchValue, CompareType.Is);
		}

		/// <summary>
		/// Returns the first match in list order, or null for no match or an empty list.
		/// </summary>
		public Role FindBy(string  property,
				 object           searchValue,
				 CompareType comparer)
		{
			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Add methods
		public int Add(Role newRole)
		{
			return this.List.Add(newRole);
		}
		#endregion

		#region Find methods
		public Role FindByRoleID(int searchValue)
		{
			return FindByRoleID(searchValue, CompareType.Is);
		}
		public Role FindByRoleID(int searchValue, CompareType comparer)
		{
			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item.RoleID, searchValue))
					return item;
			}

			return null;
		}
		/// <summary>
		/// "10" becomes 10 before the search; a null or non-numeric string throws from int.Parse
		/// instead of returning null.
		/// </summary>
		public Role FindByRoleID(string searchValue)
		{
			return FindByRoleID(int.Parse(searchValue), CompareType.Is);
		}
		public Role FindByRoleID(string searchValue, CompareType comparer)
		{
			return FindByRoleID(int.Parse(searchValue), comparer);
		}
		public Role FindByRoleName(string searchValue)
		{
			return FindByRoleName(searchValue, CompareType.Is);
		}
		public Role FindByRoleName(string searchValue, CompareType comparer)
		{
			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item.RoleName, searchValue))
					return item;
			}

			return null;
		}
		#endregion

		#region Filter methods
		public RoleCollection FilterByRoleID(int searchValue)
		{
			return FilterByRoleID(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Keeps all matching roles and passes this collection's Parent on to the result.
		/// </summary>
		public RoleCollection FilterByRoleID(int searchValue, CompareType comparer)
		{
			RoleCollection collection = new RoleCollection();

			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item.RoleID, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		public RoleCollection FilterByRoleID(string searchValue)
		{
			return FilterByRoleID(int.Parse(searchValue), CompareType.Is);
		}
		public RoleCollection FilterByRoleID(string searchValue, CompareType comparer)
		{
			return FilterByRoleID(int.Parse(searchValue), comparer);
		}
		public RoleCollection FilterByRoleName(string searchValue)
		{
			return FilterByRoleName(searchValue, CompareType.Is); ;
		}
		/// <summary>
		/// Same filtering as by RoleID, but the RoleName member is matched against the string.
		/// </summary>
		public RoleCollection FilterByRoleName(string searchValue, CompareType comparer)
		{
			RoleCollection collection = new RoleCollection();

			foreach (Role item in this.List)
			{
				if (this.Match(comparer, item.RoleName, searchValue))
					collection.Add(item);
			}
			collection.Parent = this.Parent;

			return collection;
		}
		#endregion

		#region Sort methods
		/// <summary>
		/// Changes the order of this list itself, so earlier index positions no longer refer to the
		/// same roles.
		/// </summary>
		public RoleCollection SortByRoleID(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("RoleID"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (RoleCollection)this;
		}

		public RoleCollection SortByRoleName(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("RoleName"));

			if (sortDirection == SortDirection.DESC)
				this.InnerList.Reverse();

			return (RoleCollection)this;
		}
		#endregion
	}
}
