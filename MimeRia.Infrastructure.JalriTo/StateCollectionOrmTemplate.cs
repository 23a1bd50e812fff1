/*
 * Holds State objects in a typed collection and lets callers search, filter and reorder them by
 * property. Find methods scan the list in its current order and return the first item that Match
 * accepts, or null. Filter methods copy matching references into a new StateCollection. Sort
 * methods reorder this collection in place and return it, so a sort changes which item a later
 * Find returns first. Overloads that take a string parse it to the column type and then delegate
 * to the typed overload.
 */
using System;
using System.Collections.Generic;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    [OrmLib.TypedCollection(typeof(State))]
	public abstract class StateCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		/// <summary>
		/// The base constructor receives typeof(State), the same type the TypedCollection attribute
		/// names for this collection.
		/// </summary>
		public StateCollectionOrmTemplate() : base(typeof(State))
		{
		}
		
		//The object indexer is overridden so that objects can only be added with the Add() method.
		public State this[int index]
		{
			get
			{
				// The cast throws InvalidCastException if the element at this index is not a
				// State, and an index outside 0..Count-1 throws from the list.
				return ((State)(this.List[index]));
			}
			set
			{
				// The setter always throws, so Add is the only way to put an item into the
				// collection.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		//filterBy string
		
		public StateCollection FilterBy(string property, object searchValue)
		{
			// With no comparer given, the search uses CompareType.Equal.
			return this.FilterBy(property, searchValue, OrmLib.CompareType.Equal);
		}
		public StateCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer)
		{
			// The new collection holds the same State references, not copies. Unlike the typed
			// FilterBy methods below, this one does not set Parent on the result.
			StateCollection foundObjs = new StateCollection();
			foreach(State p in this.List)
			{
				// The State indexer reads the value by property name, and Match compares that
				// value with searchValue using the chosen comparer.
				if(this.Match(comparer, p[property], searchValue))
				{
					foundObjs.Add(p);
				}
			}
			return foundObjs;
		}
		
		//sortBy string
		public StateCollection SortBy(string property)
		{
			return this.SortBy(property, OrmLib.SortDirection.ASC);
		}
		public StateCollection SortBy(string property, OrmLib.SortDirection sortDirection)
		{
			// Sorts InnerList in place by the named property's value, ascending.
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer(property));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				// Descending order reverses the ascending result, for example 3,1,2 sorts to 1,2,3
				// and then becomes 3,2,1.
				this.InnerList.Reverse();
			}
			// The cast succeeds only when the runtime object is a StateCollection.
			return (StateCollection)this;
		}
		
		//findBy string
		public State FindBy(string property, object searchValue)
		{
			return this.FindBy(property, searchValue, OrmLib.CompareType.Equal);
		}
		public State FindBy(string property, object searchValue, OrmLib.CompareType comparer)
		{
			// Only the first match in the current list order is returned, so the result can change
			// after a sort.
			foreach(State item in this.List)
			{
				if(this.Match(comparer, item[property], searchValue))
				{
					return item;
				}
			}
			// Returns null when the collection is empty or nothing matches.
			return null;
		}
		
		///Appends newState object to an internal List that contains State items.
		public int Add(State newState)
		{
			// Returns the index at which the new item was stored.
			return this.List.Add(newState);
		}

		// FindByOrdinalPosition with column type
		public State FindByStateID(int searchValue)
		{
			return this.FindByStateID(searchValue, OrmLib.CompareType.Equal);
		}
		public State FindByStateID(int searchValue, OrmLib.CompareType comparer)
		{
			foreach(State p in this.List)
			{
			    if(this.Match(comparer, p.StateID, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		
		
		public State FindByStateID(string searchValue)
		{
			// int.Parse throws FormatException for input such as "abc" and OverflowException for
			// "3000000000", before any search runs.
			return this.FindByStateID(int.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public State FindByStateID(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FindByStateID(int.Parse(searchValue), comparer);
		}
		
		public State FindByPropertyState(string searchValue)
		{
			return this.FindByPropertyState(searchValue, OrmLib.CompareType.Equal);
		}
		public State FindByPropertyState(string searchValue, OrmLib.CompareType comparer)
		{
			foreach(State p in this.List)
			{
			    if(this.Match(comparer, p.PropertyState, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		public State FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FindBySortOrder(searchValue, OrmLib.CompareType.Equal);
		}
		public State FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(State p in this.List)
			{
			    if(this.Match(comparer, p.SortOrder, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		
		
		public State FindBySortOrder(string searchValue)
		{
			// SqlInt32.Parse converts the text before the search, so input that cannot be parsed
			// fails here with an exception.
			return this.FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public State FindBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		
		// FilterByOrdinalPosition with column type
		public StateCollection FilterByStateID(int searchValue)
		{
			return this.FilterByStateID(searchValue, OrmLib.CompareType.Equal);
		}
		
		public StateCollection FilterByStateID(int searchValue, OrmLib.CompareType comparer)
		{
			StateCollection foundColl = new StateCollection();
			foreach(State p in this.List)
			{
				if(this.Match(comparer, p.StateID, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    // The filtered collection takes this collection's Parent, so the result keeps the same
		    // owner as its source.
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		
		
		public StateCollection FilterByStateID(string searchValue)
		{
			return this.FilterByStateID(int.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		public StateCollection FilterByStateID(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FilterByStateID(int.Parse(searchValue), comparer);
		}
		
		
		public StateCollection FilterByPropertyState(string searchValue)
		{
			return this.FilterByPropertyState(searchValue, OrmLib.CompareType.Equal);
		}
		public StateCollection FilterByPropertyState(string searchValue, OrmLib.CompareType comparer)
		{			
			StateCollection foundColl = new StateCollection();
			foreach(State p in this.List)
			{
			    if(this.Match(comparer, p.PropertyState, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		public StateCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FilterBySortOrder(searchValue, OrmLib.CompareType.Equal);
		}
		public StateCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{			
			StateCollection foundColl = new StateCollection();
			foreach(State p in this.List)
			{
			    if(this.Match(comparer, p.SortOrder, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		
		public StateCollection FilterBySortOrder(string searchValue)
		{
			return this.FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		public StateCollection FilterBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		
		// SortByOrdinalPosition with SortDirection
		
		public StateCollection SortByStateID(OrmLib.SortDirection sortDirection)
		{
			// The comparer gets the property name as a string, so it must match the State property
			// name exactly.
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("StateID"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StateCollection)(this));
		}
		
		public StateCollection SortByPropertyState(OrmLib.SortDirection sortDirection)
		{
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("PropertyState"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StateCollection)(this));
		}
		
		public StateCollection SortBySortOrder(OrmLib.SortDirection sortDirection)
		{
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("SortOrder"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StateCollection)(this));
		}
	}
}
