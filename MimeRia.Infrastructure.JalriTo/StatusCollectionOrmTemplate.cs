/*
 * Holds Status objects in a typed collection and lets callers search, filter and reorder them.
 * Find methods walk the list in its current order and return the first item that Match accepts, or
 * null if none does. Filter methods gather matching references into a new StatusCollection. Sort
 * methods reorder this same collection in place and return it. String overloads parse the text
 * into the column's type and then call the typed overload.
 */
using System;
using System.Collections.Generic;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    [OrmLib.TypedCollection(typeof(Status))]
	public abstract class StatusCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		/// <summary>
		/// typeof(Status) goes to the base constructor, matching the type named in the
		/// TypedCollection attribute.
		/// </summary>
		public StatusCollectionOrmTemplate() : base(typeof(Status))
		{
		}
		
		//The object indexer is overridden so that objects can only be added with the Add() method.
		public Status this[int index]
		{
			get
			{
				// The cast throws if the stored element is not a Status, and an out-of-range index
				// throws from the list.
				return ((Status)(this.List[index]));
			}
			set
			{
				// Assigning through the indexer always throws, so items can enter the collection
				// only through Add.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		//filterBy string
		
		public StatusCollection FilterBy(string property, object searchValue)
		{
			// Omitting the comparer means CompareType.Equal.
			return this.FilterBy(property, searchValue, OrmLib.CompareType.Equal);
		}
		public StatusCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer)
		{
			// The result shares the same Status references as this collection. This generic filter
			// does not assign Parent, while the typed filters below do.
			StatusCollection foundObjs = new StatusCollection();
			foreach(Status p in this.List)
			{
				// The Status indexer fetches the value by property name before Match compares it
				// with searchValue.
				if(this.Match(comparer, p[property], searchValue))
				{
					foundObjs.Add(p);
				}
			}
			return foundObjs;
		}
		
		//sortBy string
		public StatusCollection SortBy(string property)
		{
			return this.SortBy(property, OrmLib.SortDirection.ASC);
		}
		public StatusCollection SortBy(string property, OrmLib.SortDirection sortDirection)
		{
			// ObjectPropertyComparer orders the items by the named property, ascending, directly
			// in InnerList.
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer(property));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				// For descending order the ascending list is reversed, for example 5,2,9 sorts to
				// 2,5,9 and then becomes 9,5,2.
				this.InnerList.Reverse();
			}
			// The cast works only when this object is actually a StatusCollection.
			return (StatusCollection)this;
		}
		
		//findBy string
		public Status FindBy(string property, object searchValue)
		{
			return this.FindBy(property, searchValue, OrmLib.CompareType.Equal);
		}
		public Status FindBy(string property, object searchValue, OrmLib.CompareType comparer)
		{
			// Returns the first match in the current list order, so an earlier sort decides which
			// of several matches comes back.
			foreach(Status item in this.List)
			{
				if(this.Match(comparer, item[property], searchValue))
				{
					return item;
				}
			}
			// Returns null for an empty collection or when nothing matches.
			return null;
		}
		
		///Appends newStatus object to an internal List that contains Status items.
		public int Add(Status newStatus)
		{
			// Returns the position at which the item was stored.
			return this.List.Add(newStatus);
		}

		// FindByOrdinalPosition with column type
		public Status FindByStatusID(int searchValue)
		{
			return this.FindByStatusID(searchValue, OrmLib.CompareType.Equal);
		}
		public Status FindByStatusID(int searchValue, OrmLib.CompareType comparer)
		{
			foreach(Status p in this.List)
			{
			    if(this.Match(comparer, p.StatusID, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		
		
		public Status FindByStatusID(string searchValue)
		{
			// int.Parse throws on non-numeric text or on a value outside the int range, so no
			// search is done.
			return this.FindByStatusID(int.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public Status FindByStatusID(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FindByStatusID(int.Parse(searchValue), comparer);
		}
		
		public Status FindByPropertyStatus(string searchValue)
		{
			return this.FindByPropertyStatus(searchValue, OrmLib.CompareType.Equal);
		}
		public Status FindByPropertyStatus(string searchValue, OrmLib.CompareType comparer)
		{
			foreach(Status p in this.List)
			{
			    if(this.Match(comparer, p.PropertyStatus, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		public Status FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FindBySortOrder(searchValue, OrmLib.CompareType.Equal);
		}
		public Status FindBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{
			foreach(Status p in this.List)
			{
			    if(this.Match(comparer, p.SortOrder, searchValue))
				{
					return p;
				}
			}
			return null;
		}
		
		
		public Status FindBySortOrder(string searchValue)
		{
			// The text is turned into a SqlInt32 first, and a parse failure throws before the list
			// is scanned.
			return this.FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public Status FindBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FindBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		
		// FilterByOrdinalPosition with column type
		public StatusCollection FilterByStatusID(int searchValue)
		{
			return this.FilterByStatusID(searchValue, OrmLib.CompareType.Equal);
		}
		
		public StatusCollection FilterByStatusID(int searchValue, OrmLib.CompareType comparer)
		{
			StatusCollection foundColl = new StatusCollection();
			foreach(Status p in this.List)
			{
				if(this.Match(comparer, p.StatusID, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    // The result takes this collection's Parent, so filtered items keep the same owner as
		    // their source.
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		
		
		public StatusCollection FilterByStatusID(string searchValue)
		{
			return this.FilterByStatusID(int.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		public StatusCollection FilterByStatusID(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FilterByStatusID(int.Parse(searchValue), comparer);
		}
		
		
		public StatusCollection FilterByPropertyStatus(string searchValue)
		{
			return this.FilterByPropertyStatus(searchValue, OrmLib.CompareType.Equal);
		}
		public StatusCollection FilterByPropertyStatus(string searchValue, OrmLib.CompareType comparer)
		{			
			StatusCollection foundColl = new StatusCollection();
			foreach(Status p in this.List)
			{
			    if(this.Match(comparer, p.PropertyStatus, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		public StatusCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue)
		{
			return this.FilterBySortOrder(searchValue, OrmLib.CompareType.Equal);
		}
		public StatusCollection FilterBySortOrder(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer)
		{			
			StatusCollection foundColl = new StatusCollection();
			foreach(Status p in this.List)
			{
			    if(this.Match(comparer, p.SortOrder, searchValue))
				{
					foundColl.Add(p);
				}
			}
		    foundColl.Parent = this.Parent;
			return foundColl;
		}
		
		
		public StatusCollection FilterBySortOrder(string searchValue)
		{
			return this.FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		public StatusCollection FilterBySortOrder(string searchValue, OrmLib.CompareType comparer)
		{
			return this.FilterBySortOrder(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
		}
		
		// SortByOrdinalPosition with SortDirection
		
		public StatusCollection SortByStatusID(OrmLib.SortDirection sortDirection)
		{
			// The property name is passed as a string, so it must match the Status property name
			// exactly.
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("StatusID"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StatusCollection)(this));
		}
		
		public StatusCollection SortByPropertyStatus(OrmLib.SortDirection sortDirection)
		{
			// Sorting uses the PropertyStatus name, which is also the key the property uses to
			// read its value from Fields.
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("PropertyStatus"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StatusCollection)(this));
		}
		
		public StatusCollection SortBySortOrder(OrmLib.SortDirection sortDirection)
		{
			this.InnerList.Sort(new OrmLib.ObjectPropertyComparer("SortOrder"));
			if(sortDirection == OrmLib.SortDirection.DESC)
			{
				this.InnerList.Reverse();
			}
			return ((StatusCollection)(this));
		}
	}
}
