namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;
	using OrmLib;

	/// <summary>
	/// Manages a collection of <b>Lock</b> business objects.
	/// </summary>
	[TypedCollectionAttribute(typeof(Lock))]
	public abstract class LockCollectionOrmTemplate : CollectionTemplate 
	{
		#region Constructors
			
		/// <summary>
		/// Initializes a <b>LockCollection</b> object.
		/// </summary>
		public LockCollectionOrmTemplate():base(typeof(Lock)){}

		#endregion
			
		#region Properties
		/// <summary>
		/// Gets or sets an element at the given index.
		/// </summary>
		public Lock this[int index] 
		{
			// The cast assumes every entry is a Lock; Add only accepts Lock, so entries added
			// through this class always pass it.
			get { return (Lock)List[index]; }
			// Replacing by index is refused so every entry goes through Add; callers must remove
			// and re-add instead of assigning.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		#endregion

		#region Methods
			 
		/// <summary>
		/// Filters the elements of the collection based on the given property and the comparer.
		/// </summary>
		/// <param name="property">The property name.</param>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterBy(string property, object searchValue)
		{
			// Equal is the default comparison for every overload that omits a comparer.
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection based on the given property and the comparer.
		/// </summary>
		/// <param name="property">The property name.</param>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan...).</param>
		/// <returns></returns>
		public LockCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			// The result is a new list holding the same Lock objects, so changing a Lock through
			// it also changes it here; an empty result is returned, never null.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				// The property is read by name through the Lock indexer, so the name must match a
				// property that indexer knows.
				if(Match(comparer, obj[property], searchValue))
				{
					coll.Add(obj);
				}
			}
			return coll;
		}

		/// <summary>
		/// Sorts the elements of a collection based on the given property
		/// </summary>
		/// <param name="property">The proeprty name.</param>
		/// <returns></returns>
		public LockCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts the elements of a collection based on the given property and a direction.
		/// </summary>
		/// <param name="property">The proeprty name.</param>
		/// <param name="sortDirection">The sort direction (ascending or descending).</param>
		/// <returns></returns>
		public LockCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts this collection in place rather than a copy, so every other holder of this
			// instance sees the new order, and later FindBy calls return the first match in that
			// order.
			InnerList.Sort (new ObjectPropertyComparer(property));
			// Descending is the ascending result reversed, so items with equal keys also appear in
			// reverse of their ascending order; the in-place sort gives no fixed order for ties to
			// begin with.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			// Returns this same instance, not a new one; the cast succeeds only when the runtime
			// type is LockCollection or derives from it.
			return (LockCollection)this;
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value and the comparer.
		/// </summary>
		/// <param name="property">The proeprty name.</param>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the comparer.
		/// </summary>
		/// <param name="property">The proeprty name.</param>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindBy(string property, object searchValue, CompareType comparer)
		{
			// Scans in current list order and stops at the first hit, so with several matches the
			// result depends on how the collection was last sorted.
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj[property], searchValue))
				{
					return obj;
				}
			}
			// Null means no entry matched, including when the collection is empty.
			return null;
		}

		/// <summary>
		/// Adds an element to the collection.
		/// </summary>
		/// <param name="newLock">The element to add.</param>
		/// <returns></returns>
		public int Add(Lock newLock)
		{
			// Returns the index at which the new Lock was stored.
			return List.Add(newLock);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockID(int searchValue)
		{
			return FindByLockID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockID(int searchValue, CompareType comparer)
		{
			// Stops at the first Lock whose LockID satisfies the comparer, scanning in current
			// list order.
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockID(string searchValue)
		{
			// Int32.Parse throws on null, on text that is not an integer and on values outside the
			// Int32 range, so a bad string fails here before any search runs.
			return FindByLockID(Int32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockID(string searchValue, CompareType comparer)
		{
			// Parsing happens before the comparer is used, so a parse failure surfaces as an
			// exception rather than a null result.
			return FindByLockID(Int32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>ResourceName</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByResourceName(string searchValue)
		{
			return FindByResourceName(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>ResourceName</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByResourceName(string searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				// With a comparer other than Equal, the ordering of the strings is whatever Match
				// applies to them.
				if(Match(comparer, obj.ResourceName, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockItemID(SqlInt32 searchValue)
		{
			return FindByLockItemID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockItemID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockItemID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockItemID(string searchValue)
		{
			// SqlInt32.Parse throws on text that is not a valid 32-bit integer, so bad input fails
			// before the search.
			return FindByLockItemID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockItemID(string searchValue, CompareType comparer)
		{
			// Same parse rule as the one-argument overload; the comparer is passed through
			// unchanged.
			return FindByLockItemID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByUserID(SqlInt32 searchValue)
		{
			return FindByUserID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByUserID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.UserID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByUserID(string searchValue)
		{
			// SqlInt32.Parse throws on text that is not a valid 32-bit integer, so bad input fails
			// before the search.
			return FindByUserID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByUserID(string searchValue, CompareType comparer)
		{
			return FindByUserID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockAcquiredTime(SqlDateTime searchValue)
		{
			return FindByLockAcquiredTime(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockAcquiredTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockAcquiredTime, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByLockAcquiredTime(string searchValue)
		{
			// SqlDateTime.Parse follows the current culture's date format and accepts only dates
			// SQL Server can store, from the year 1753 to 9999; text outside that throws.
			return FindByLockAcquiredTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByLockAcquiredTime(string searchValue, CompareType comparer)
		{
			// A time such as 1700-01-01 throws here instead of returning no match, because it lies
			// below the SqlDateTime minimum.
			return FindByLockAcquiredTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByProductionRunID(SqlInt32 searchValue)
		{
			return FindByProductionRunID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByProductionRunID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.ProductionRunID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByProductionRunID(string searchValue)
		{
			// SqlInt32.Parse throws on text that is not a valid 32-bit integer, so bad input fails
			// before the search.
			return FindByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByProductionRunID(string searchValue, CompareType comparer)
		{
			return FindByProductionRunID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>SessionID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindBySessionID(string searchValue)
		{
			return FindBySessionID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>SessionID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindBySessionID(string searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				// SessionID is compared as a string; with Equal the match depends on how Match
				// compares the two strings.
				if(Match(comparer, obj.SessionID, searchValue))
				{
					return obj;
				}
			}
			return null;
		}
		
		/// <summary>
		/// Finds an element in the collection, based on the search value and the <b>Hostname</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public Lock FindByHostname(string searchValue)
		{
			return FindByHostname(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Finds an element in the collection, based on the search value, the comparer and the <b>Hostname</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public Lock FindByHostname(string searchValue, CompareType comparer)
		{
			foreach(Lock obj in List)
			{
				// Hostname is compared as a string; with Equal the match depends on how Match
				// compares the two strings.
				if(Match(comparer, obj.Hostname, searchValue))
				{
					return obj;
				}
			}
			return null;
		}

		/// <summary>
		/// Filters the elements of the collection based on the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockID(int searchValue)
		{
			return FilterByLockID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockID(int searchValue, CompareType comparer)
		{
			// The filtered list shares its Lock objects with this one; an empty list is returned
			// when nothing matches.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockID, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one, so code that walks up from the
			// filtered result reaches the same owner.
			coll.Parent = this.Parent;
			return coll;
		}
		/// <summary>
		/// Filters the elements of the collection based on the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockID(string searchValue)
		{
			// Int32.Parse throws on null, non-numeric or out-of-range text before filtering
			// starts.
			return FilterByLockID(Int32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockID(string searchValue, CompareType comparer)
		{
			return FilterByLockID(Int32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>ResourceName</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByResourceName(string searchValue)
		{
			return FilterByResourceName(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>ResourceName</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByResourceName(string searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose ResourceName satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.ResourceName, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockItemID(SqlInt32 searchValue)
		{
			return FilterByLockItemID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockItemID(SqlInt32 searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose LockItemID satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockItemID, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		/// <summary>
		/// Filters the elements of the collection based on the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockItemID(string searchValue)
		{
			// SqlInt32.Parse throws on invalid text before filtering starts.
			return FilterByLockItemID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockItemID(string searchValue, CompareType comparer)
		{
			return FilterByLockItemID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByUserID(SqlInt32 searchValue)
		{
			return FilterByUserID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByUserID(SqlInt32 searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose UserID satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.UserID, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		/// <summary>
		/// Filters the elements of the collection based on the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByUserID(string searchValue)
		{
			// SqlInt32.Parse throws on invalid text before filtering starts.
			return FilterByUserID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>UserID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByUserID(string searchValue, CompareType comparer)
		{
			return FilterByUserID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockAcquiredTime(SqlDateTime searchValue)
		{
			return FilterByLockAcquiredTime(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockAcquiredTime(SqlDateTime searchValue, CompareType comparer)
		{
			// With LessThan or GreaterThan this selects a time range.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.LockAcquiredTime, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		/// <summary>
		/// Filters the elements of the collection based on the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByLockAcquiredTime(string searchValue)
		{
			// SqlDateTime.Parse is culture-dependent and limited to the years 1753 to 9999; text
			// outside that throws.
			return FilterByLockAcquiredTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByLockAcquiredTime(string searchValue, CompareType comparer)
		{
			return FilterByLockAcquiredTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByProductionRunID(SqlInt32 searchValue)
		{
			return FilterByProductionRunID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByProductionRunID(SqlInt32 searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose ProductionRunID satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.ProductionRunID, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		/// <summary>
		/// Filters the elements of the collection based on the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByProductionRunID(string searchValue)
		{
			// SqlInt32.Parse throws on invalid text before filtering starts.
			return FilterByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByProductionRunID(string searchValue, CompareType comparer)
		{
			return FilterByProductionRunID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>SessionID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterBySessionID(string searchValue)
		{
			return FilterBySessionID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>SessionID</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterBySessionID(string searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose SessionID satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.SessionID, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		
		/// <summary>
		/// Filters the elements of the collection based on the <b>Hostname</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <returns></returns>
		public LockCollection FilterByHostname(string searchValue)
		{
			return FilterByHostname(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Filters the elements of the collection using the given comparer, based on the <b>Hostname</b> property.
		/// </summary>
		/// <param name="searchValue">The search value.</param>
		/// <param name="comparer">The comparer (Equal, LessThan,...).</param>
		/// <returns></returns>
		public LockCollection FilterByHostname(string searchValue, CompareType comparer)
		{
			// Builds a new collection of the same Lock objects whose Hostname satisfies the
			// comparer.
			LockCollection coll = new LockCollection();
			foreach(Lock obj in List)
			{
				if(Match(comparer, obj.Hostname, searchValue))
				{
					coll.Add(obj);
				}
			}
			// The new collection gets the same Parent as this one.
			coll.Parent = this.Parent;
			return coll;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>LockID</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByLockID(SortDirection sortDirection)
		{
			// Sorts in place by the named property; the string must match the property name
			// exactly, or ObjectPropertyComparer cannot read it.
			InnerList.Sort (new ObjectPropertyComparer("LockID"));
			// Descending is the ascending order reversed; for LockIDs 3, 1, 2 ascending gives 1,
			// 2, 3 and descending gives 3, 2, 1.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			// Returns this instance for chaining; no copy is made.
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>ResourceName</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByResourceName(SortDirection sortDirection)
		{
			// In-place sort by ResourceName; every holder of this collection sees the new order.
			InnerList.Sort (new ObjectPropertyComparer("ResourceName"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>LockItemID</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByLockItemID(SortDirection sortDirection)
		{
			// In-place sort by LockItemID; descending reverses the ascending result.
			InnerList.Sort (new ObjectPropertyComparer("LockItemID"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>UserID</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByUserID(SortDirection sortDirection)
		{
			// In-place sort by UserID; descending reverses the ascending result.
			InnerList.Sort (new ObjectPropertyComparer("UserID"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>LockAcquiredTime</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByLockAcquiredTime(SortDirection sortDirection)
		{
			// In-place sort by LockAcquiredTime, so ascending puts the earliest lock first and
			// descending the latest first.
			InnerList.Sort (new ObjectPropertyComparer("LockAcquiredTime"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>ProductionRunID</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByProductionRunID(SortDirection sortDirection)
		{
			// In-place sort by ProductionRunID; descending reverses the ascending result.
			InnerList.Sort (new ObjectPropertyComparer("ProductionRunID"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>SessionID</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortBySessionID(SortDirection sortDirection)
		{
			// In-place sort by SessionID; descending reverses the ascending result.
			InnerList.Sort (new ObjectPropertyComparer("SessionID"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		
		/// <summary>
		/// Sorts the elements of  the collection based on the <b>Hostname</b> property.
		/// </summary>
		/// <param name="sortDirection">The sort direction (ascending, descending).</param>
		/// <returns></returns>
		public LockCollection SortByHostname(SortDirection sortDirection)
		{
			// In-place sort by Hostname; descending reverses the ascending result.
			InnerList.Sort (new ObjectPropertyComparer("Hostname"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();
			return (LockCollection)this;
		}
		#endregion
	}
}
