/*
 * Gives a collection of WorkOrder objects typed indexing plus in-memory finding, filtering and
 * sorting over the items already held in its List. Every lookup walks the list in its current
 * order and passes each item's value and the search value to the inherited Match with a
 * CompareType; the shorter overloads use CompareType.Equal. String overloads parse the text first
 * and forward to the typed ones. Find methods return the first hit or null, Filter methods gather
 * hits into a new WorkOrderCollection, and Sort methods reorder InnerList in place and return this
 * same instance. Because sorting changes the order later finds walk, a sort before a find decides
 * which of several matching items is returned.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The element type WorkOrder is named both here and in the base constructor call, so the
	/// attribute and the base class describe the same item type.
	/// </summary>
	[TypedCollection(typeof(WorkOrder))]
	public abstract class WorkOrderCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Hands typeof(WorkOrder) to CollectionTemplate and does nothing else; the class is
		/// abstract, so this runs only as part of constructing a derived collection.
		/// </summary>
		public WorkOrderCollectionOrmTemplate()
			: base(typeof(WorkOrder))
		{
		}
		
		/// <summary>
		/// Reading casts the stored item to WorkOrder. The set accessor always throws
		/// NotSupportedException, so an item can't be replaced by index and enters only through
		/// Add.
		/// </summary>
		public WorkOrder this[int index]
		{
			get { return (WorkOrder) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		
		/// <summary>
		/// Shorthand for the three-argument FilterBy with CompareType.Equal.
		/// </summary>
		public WorkOrderCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Reads each item's value by name through the WorkOrder string indexer o[property], so any
		/// property reachable that way can be filtered without a typed method. The result holds the
		/// same WorkOrder references in the same order, or is empty when nothing matches. Unlike
		/// the typed FilterBy methods further down, this one does not copy Parent to the result.
		/// </summary>
		public WorkOrderCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			WorkOrderCollection newList = new WorkOrderCollection();
			
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o[property], searchValue))
				{
					newList.Add(o);
				}
			}
			return newList;
		}

		/// <summary>
		/// Ascending shorthand for SortBy(property, sortDirection).
		/// </summary>
		public WorkOrderCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts InnerList in place with an ObjectPropertyComparer keyed on the property name, then
		/// reverses the whole list for Descending. For example, keys 3, 1, 2 become 1, 2, 3 and
		/// then 3, 2, 1. Because the reversal runs after the sort, items with equal keys also swap
		/// their relative order.
		/// </summary>
		public WorkOrderCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}

			// The same instance is returned, not a copy, so every holder of this collection sees
			// the new order. The cast succeeds only when the runtime object is a
			// WorkOrderCollection; otherwise it throws InvalidCastException.
			return (WorkOrderCollection) this;
		}

		public WorkOrder FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Returns the first item, in current list order, whose named value satisfies Match under
		/// the given comparer. Returns null when nothing matches or the collection is empty.
		/// </summary>
		public WorkOrder FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o[property], searchValue))
				{
					return o;
				}
			}
			return null;
		}
		
		/// <summary>
		/// Returns the position that List.Add gave the new item.
		/// </summary>
		public int Add(WorkOrder newWorkOrder)
		{
			return List.Add(newWorkOrder);
		}
		
		public WorkOrder FindByWorkOrderID(int searchValue)
		{
			return FindByWorkOrderID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Same first-match-or-null walk as FindBy, but it reads WorkOrderID directly instead of
		/// going through the string indexer.
		/// </summary>
		public WorkOrder FindByWorkOrderID(int searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.WorkOrderID, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		/// <summary>
		/// int.Parse runs before any search, so null, non-numeric or out-of-range text throws
		/// instead of giving null.
		/// </summary>
		public WorkOrder FindByWorkOrderID(string searchValue)
		{
			return FindByWorkOrderID(int.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByWorkOrderID(string searchValue, CompareType comparer)
		{
			return FindByWorkOrderID(int.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByProductionRunID(SqlInt32 searchValue)
		{
			return FindByProductionRunID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// The search value is a SqlInt32, matching the type compared against ProductionRunID.
		/// </summary>
		public WorkOrder FindByProductionRunID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.ProductionRunID, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		/// <summary>
		/// SqlInt32.Parse converts the text first; text it can't parse throws before the list is
		/// walked.
		/// </summary>
		public WorkOrder FindByProductionRunID(string searchValue)
		{
			return FindByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByProductionRunID(string searchValue, CompareType comparer)
		{
			return FindByProductionRunID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByWorkOrderName(string searchValue)
		{
			return FindByWorkOrderName(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Takes the string as is, with no parsing, and compares it against WorkOrderName.
		/// </summary>
		public WorkOrder FindByWorkOrderName(string searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.WorkOrderName, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByCreator(string searchValue)
		{
			return FindByCreator(searchValue, CompareType.Equal);
		}
		
		public WorkOrder FindByCreator(string searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.Creator, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByCreationDateTime(SqlDateTime searchValue)
		{
			return FindByCreationDateTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// CreationDateTime is compared as a SqlDateTime; how two values compare under each
		/// CompareType is left to Match.
		/// </summary>
		public WorkOrder FindByCreationDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.CreationDateTime, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		/// <summary>
		/// SqlDateTime.Parse runs before the search. Text that isn't a date, or a date outside the
		/// SqlDateTime range, throws here.
		/// </summary>
		public WorkOrder FindByCreationDateTime(string searchValue)
		{
			return FindByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByCreationDateTime(string searchValue, CompareType comparer)
		{
			return FindByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByProductionDateTime(SqlDateTime searchValue)
		{
			return FindByProductionDateTime(searchValue, CompareType.Equal);
		}
		
		public WorkOrder FindByProductionDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.ProductionDateTime, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByProductionDateTime(string searchValue)
		{
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByProductionDateTime(string searchValue, CompareType comparer)
		{
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByDeliveryDateTime(SqlDateTime searchValue)
		{
			return FindByDeliveryDateTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Identical walk keyed on DeliveryDateTime; the first item in current order wins.
		/// </summary>
		public WorkOrder FindByDeliveryDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.DeliveryDateTime, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByDeliveryDateTime(string searchValue)
		{
			return FindByDeliveryDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByDeliveryDateTime(string searchValue, CompareType comparer)
		{
			return FindByDeliveryDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByLastMaintUser(string searchValue)
		{
			return FindByLastMaintUser(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Compares LastMaintUser as a string and returns the first match or null.
		/// </summary>
		public WorkOrder FindByLastMaintUser(string searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.LastMaintUser, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByLastMaintDate(SqlDateTime searchValue)
		{
			return FindByLastMaintDate(searchValue, CompareType.Equal);
		}
		
		public WorkOrder FindByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.LastMaintDate, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrder FindByLastMaintDate(string searchValue)
		{
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrder FindByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrder FindByStatus(string searchValue)
		{
			return FindByStatus(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Compares Status as a string; like every Find method, it returns only the first match, so
		/// use FilterByStatus to get all of them.
		/// </summary>
		public WorkOrder FindByStatus(string searchValue, CompareType comparer)
		{
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.Status, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkOrderCollection FilterByWorkOrderID(int searchValue)
		{
			return FilterByWorkOrderID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Builds a new collection of the matching items in list order. The items are the same
		/// WorkOrder objects, so changing one through the result also changes it here.
		/// </summary>
		public WorkOrderCollection FilterByWorkOrderID(int searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.WorkOrderID, searchValue))
				{
					c.Add(o);
				}
			}
			// Copies this collection's Parent onto the result. Chained filters, e.g.
			// FilterByCreator then FilterByStatus, therefore keep the same Parent at every step;
			// the generic FilterBy does not copy it.
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByWorkOrderID(string searchValue)
		{
			return FilterByWorkOrderID(int.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// Parses with int.Parse, then filters with the given comparer.
		/// </summary>
		public WorkOrderCollection FilterByWorkOrderID(string searchValue, CompareType comparer)
		{
			return FilterByWorkOrderID(int.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByProductionRunID(SqlInt32 searchValue)
		{
			return FilterByProductionRunID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filter pattern keyed on ProductionRunID, with Parent copied to the result.
		/// </summary>
		public WorkOrderCollection FilterByProductionRunID(SqlInt32 searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.ProductionRunID, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByProductionRunID(string searchValue)
		{
			return FilterByProductionRunID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// SqlInt32.Parse runs first, so unparsable text throws before a collection is built.
		/// </summary>
		public WorkOrderCollection FilterByProductionRunID(string searchValue, CompareType comparer)
		{
			return FilterByProductionRunID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByWorkOrderName(string searchValue)
		{
			return FilterByWorkOrderName(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// The string is compared without parsing; the result is empty, not null, when nothing
		/// matches.
		/// </summary>
		public WorkOrderCollection FilterByWorkOrderName(string searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.WorkOrderName, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}

		
		public WorkOrderCollection FilterByCreator(string searchValue)
		{
			return FilterByCreator(searchValue, CompareType.Equal);
		}
		public WorkOrderCollection FilterByCreator(string searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.Creator, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}

		
		public WorkOrderCollection FilterByCreationDateTime(SqlDateTime searchValue)
		{
			return FilterByCreationDateTime(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filter pattern keyed on CreationDateTime.
		/// </summary>
		public WorkOrderCollection FilterByCreationDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.CreationDateTime, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByCreationDateTime(string searchValue)
		{
			return FilterByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// Text outside the SqlDateTime range throws while parsing rather than yielding an empty
		/// result.
		/// </summary>
		public WorkOrderCollection FilterByCreationDateTime(string searchValue, CompareType comparer)
		{
			return FilterByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByProductionDateTime(SqlDateTime searchValue)
		{
			return FilterByProductionDateTime(searchValue, CompareType.Equal);
		}
		public WorkOrderCollection FilterByProductionDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.ProductionDateTime, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByProductionDateTime(string searchValue)
		{
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrderCollection FilterByProductionDateTime(string searchValue, CompareType comparer)
		{
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByDeliveryDateTime(SqlDateTime searchValue)
		{
			return FilterByDeliveryDateTime(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filter pattern keyed on DeliveryDateTime, with Parent carried over.
		/// </summary>
		public WorkOrderCollection FilterByDeliveryDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.DeliveryDateTime, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByDeliveryDateTime(string searchValue)
		{
			return FilterByDeliveryDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrderCollection FilterByDeliveryDateTime(string searchValue, CompareType comparer)
		{
			return FilterByDeliveryDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByLastMaintUser(string searchValue)
		{
			return FilterByLastMaintUser(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filter pattern keyed on LastMaintUser.
		/// </summary>
		public WorkOrderCollection FilterByLastMaintUser(string searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.LastMaintUser, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}

		
		public WorkOrderCollection FilterByLastMaintDate(SqlDateTime searchValue)
		{
			return FilterByLastMaintDate(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filter pattern keyed on LastMaintDate.
		/// </summary>
		public WorkOrderCollection FilterByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.LastMaintDate, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkOrderCollection FilterByLastMaintDate(string searchValue)
		{
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkOrderCollection FilterByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public WorkOrderCollection FilterByStatus(string searchValue)
		{
			return FilterByStatus(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Returns every item whose Status satisfies Match, as a new collection with this
		/// collection's Parent.
		/// </summary>
		public WorkOrderCollection FilterByStatus(string searchValue, CompareType comparer)
		{
			WorkOrderCollection c = new WorkOrderCollection();
			foreach (WorkOrder o in this.List)
			{
				if (Match(comparer, o.Status, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}

		
		/// <summary>
		/// Fixed-name form of SortBy: the same in-place sort, optional reverse and self-return,
		/// with the property name written in. These fixed-name sorts have no overload that defaults
		/// to Ascending.
		/// </summary>
		public WorkOrderCollection SortByWorkOrderID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("WorkOrderID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByProductionRunID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProductionRunID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByWorkOrderName(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("WorkOrderName"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByCreator(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Creator"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		/// <summary>
		/// The ordering of CreationDateTime values is whatever ObjectPropertyComparer yields when
		/// it reads that property by name.
		/// </summary>
		public WorkOrderCollection SortByCreationDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("CreationDateTime"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByProductionDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProductionDateTime"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByDeliveryDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("DeliveryDateTime"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByLastMaintUser(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		public WorkOrderCollection SortByLastMaintDate(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
		
		/// <summary>
		/// Like every sort here, this changes the order that later Find and Filter calls walk.
		/// </summary>
		public WorkOrderCollection SortByStatus(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Status"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkOrderCollection) this;
		}
	}
}
