/*
 * Gives a collection of WorkflowJobType objects typed indexing plus in-memory finding, filtering
 * and sorting over the items in its List, with two typed fields: WorkflowJobTypeID and
 * WorkflowJobTypeName. Find methods return the first item whose value passes the inherited Match,
 * or null. Filter methods copy matching items into a new WorkflowJobTypeCollection. Sort methods
 * reorder InnerList in place and return this instance, so the current order decides which match a
 * later find returns.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	[TypedCollection(typeof(WorkflowJobType))]
	public abstract class WorkflowJobTypeCollectionOrmTemplate : CollectionTemplate
	{
		public WorkflowJobTypeCollectionOrmTemplate()
			: base(typeof(WorkflowJobType))
		{
		}
		
		/// <summary>
		/// Setting through the indexer always throws; Add is the only way to put an item in.
		/// </summary>
		public WorkflowJobType this[int index]
		{
			get { return (WorkflowJobType) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		
		public WorkflowJobTypeCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Reads each value through the string indexer o[property]. Unlike
		/// FilterByWorkflowJobTypeID and FilterByWorkflowJobTypeName, it does not set the result's
		/// Parent.
		/// </summary>
		public WorkflowJobTypeCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			WorkflowJobTypeCollection newList = new WorkflowJobTypeCollection();
			
			foreach (WorkflowJobType o in this.List)
			{
				if (Match(comparer, o[property], searchValue))
				{
					newList.Add(o);
				}
			}
			return newList;
		}

		public WorkflowJobTypeCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts ascending with ObjectPropertyComparer, then reverses for Descending, so keys 2, 5,
		/// 1 give 1, 2, 5 and then 5, 2, 1. The cast back to WorkflowJobTypeCollection throws if
		/// this instance isn't one.
		/// </summary>
		public WorkflowJobTypeCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}

			return (WorkflowJobTypeCollection) this;
		}

		public WorkflowJobType FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Walks the list in its current order and stops at the first match; returns null for an
		/// empty collection.
		/// </summary>
		public WorkflowJobType FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (WorkflowJobType o in this.List)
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
		public int Add(WorkflowJobType newWorkflowJobType)
		{
			return List.Add(newWorkflowJobType);
		}
		
		public WorkflowJobType FindByWorkflowJobTypeID(int searchValue)
		{
			return FindByWorkflowJobTypeID(searchValue, CompareType.Equal);
		}
		
		public WorkflowJobType FindByWorkflowJobTypeID(int searchValue, CompareType comparer)
		{
			foreach (WorkflowJobType o in this.List)
			{
				if (Match(comparer, o.WorkflowJobTypeID, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		/// <summary>
		/// int.Parse runs first, so unparsable or out-of-range text throws instead of giving null.
		/// </summary>
		public WorkflowJobType FindByWorkflowJobTypeID(string searchValue)
		{
			return FindByWorkflowJobTypeID(int.Parse(searchValue), CompareType.Equal);
		}
		
		public WorkflowJobType FindByWorkflowJobTypeID(string searchValue, CompareType comparer)
		{
			return FindByWorkflowJobTypeID(int.Parse(searchValue), comparer);
		}
		
		public WorkflowJobType FindByWorkflowJobTypeName(string searchValue)
		{
			return FindByWorkflowJobTypeName(searchValue, CompareType.Equal);
		}
		
		public WorkflowJobType FindByWorkflowJobTypeName(string searchValue, CompareType comparer)
		{
			foreach (WorkflowJobType o in this.List)
			{
				if (Match(comparer, o.WorkflowJobTypeName, searchValue))
				{
					return o;
				}
			}
			return null;
		}

		
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeID(int searchValue)
		{
			return FilterByWorkflowJobTypeID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Adds matching items in list order to a fresh collection that also takes this
		/// collection's Parent. The items are the same objects, not copies.
		/// </summary>
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeID(int searchValue, CompareType comparer)
		{
			WorkflowJobTypeCollection c = new WorkflowJobTypeCollection();
			foreach (WorkflowJobType o in this.List)
			{
				if (Match(comparer, o.WorkflowJobTypeID, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}
		
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeID(string searchValue)
		{
			return FilterByWorkflowJobTypeID(int.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// Parses the text, then filters with the given comparer.
		/// </summary>
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeID(string searchValue, CompareType comparer)
		{
			return FilterByWorkflowJobTypeID(int.Parse(searchValue), comparer);
		}
		
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeName(string searchValue)
		{
			return FilterByWorkflowJobTypeName(searchValue, CompareType.Equal);
		}
		public WorkflowJobTypeCollection FilterByWorkflowJobTypeName(string searchValue, CompareType comparer)
		{
			WorkflowJobTypeCollection c = new WorkflowJobTypeCollection();
			foreach (WorkflowJobType o in this.List)
			{
				if (Match(comparer, o.WorkflowJobTypeName, searchValue))
				{
					c.Add(o);
				}
			}
			c.Parent = this.Parent;
			return c;
		}

		
		public WorkflowJobTypeCollection SortByWorkflowJobTypeID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("WorkflowJobTypeID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkflowJobTypeCollection) this;
		}
		
		/// <summary>
		/// Sorts by WorkflowJobTypeName in place and returns this same instance, so all holders see
		/// the new order.
		/// </summary>
		public WorkflowJobTypeCollection SortByWorkflowJobTypeName(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("WorkflowJobTypeName"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (WorkflowJobTypeCollection) this;
		}

	}
}
