/*
 * Holds an in-memory list of ConcreteJobToProcessAssignment entities and adds lookup, filtering
 * and sorting over it. Every lookup is a linear scan of List that asks the base Match method to
 * compare an element's value with the search value under a CompareType; the one-argument overloads
 * pass CompareType.Equal. FindBy methods return the first match or null. FilterBy methods return a
 * new collection that holds the same element references. SortBy methods reorder this collection in
 * place and return it. The string overloads parse the text into the column's type first and then
 * delegate to the typed overload.
 */
using System;
using Microsoft.VisualBasic;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
#region "Collections "

	// Template, don't change
	[TypedCollection(typeof(ConcreteJobToProcessAssignment))]
	public abstract class ConcreteJobToProcessAssignmentCollectionOrmTemplate:CollectionTemplate
	{
		public ConcreteJobToProcessAssignmentCollectionOrmTemplate():base(typeof(ConcreteJobToProcessAssignment))
		{
		}
		/// <summary>
		/// Elements are read by position. Writing through the indexer always throws, so new
		/// elements go in only through Add.
		/// </summary>
		public ConcreteJobToProcessAssignment this[int index]
		{
			get
			{
				return (ConcreteJobToProcessAssignment) List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}

		public ConcreteJobToProcessAssignmentCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal) ;
		}
				
		/// <summary>
		/// The member name is resolved through each element's string indexer. Unlike the
		/// column-specific filters, this one does not copy Parent onto the result.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection all = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment element in List)
			{
				// Match sees whatever the element's indexer returns for this name, and that can be
				// null.
				if (Match(comparer, element[property], searchValue))
				{
					all.Add(element);
				}
			}
			return all ;
		}
		
		public ConcreteJobToProcessAssignmentCollection SortBy(string property)
		{
			return SortBy (property, SortDirection.Ascending) ;
		}

		/// <summary>
		/// The order is decided by ObjectPropertyComparer on the named member. Descending order is
		/// made by sorting ascending and then reversing the whole list.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortBy(string  property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			// The returned object is this same instance, already reordered, so callers that still
			// hold the collection see the new order too. The cast succeeds only when the runtime
			// type is ConcreteJobToProcessAssignmentCollection.
			return (ConcreteJobToProcessAssignmentCollection) this;
		}
	
		public ConcreteJobToProcessAssignment FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}       
		/// <summary>
		/// Elements are scanned in their current order, so after a sort the "first" match follows
		/// that sort. If nothing matches, the result is null.
		/// </summary>
		public ConcreteJobToProcessAssignment FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment element in List)
			{
				if (Match(comparer, element[property], searchValue))
				{
					return element;
				}
			}
			return null;
		}

		/// <summary>
		/// The entity is appended to the end, and its zero-based position is returned. The same
		/// entity can be added more than once.
		/// </summary>
		public int Add(ConcreteJobToProcessAssignment newConcreteJobToProcessAssignment)
		{
			return List.Add(newConcreteJobToProcessAssignment);
		}

		public ConcreteJobToProcessAssignment FindByConcreteJobToProcessAssignmentID(int searchValue)
		{
			return FindByConcreteJobToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// The int key is compared with each item's ConcreteJobToProcessAssignmentID. The scan
		/// stops at the first item Match accepts.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByConcreteJobToProcessAssignmentID(int searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.ConcreteJobToProcessAssignmentID, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByConcreteJobToProcessAssignmentID(string searchValue)
		{
			// Int32.Parse throws FormatException or OverflowException on text that is not a valid
			// 32-bit integer, so the scan never runs. For example, "42" becomes 42.
			return FindByConcreteJobToProcessAssignmentID( Int32.Parse(searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByConcreteJobToProcessAssignmentID(string searchValue, CompareType comparer)
		{
			return FindByConcreteJobToProcessAssignmentID( Int32.Parse(searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignment FindByJobToWorkflowAssignmentID(SqlInt32 searchValue)
		{
			return FindByJobToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// The SqlInt32 search value goes to Match unchanged. How a null item value compares is up
		/// to Match.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByJobToWorkflowAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobToWorkflowAssignmentID, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByJobToWorkflowAssignmentID(string searchValue)
		{
			// The text is parsed with SqlInt32.Parse. Malformed text throws before any item is
			// examined.
			return FindByJobToWorkflowAssignmentID(SqlInt32.Parse( searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByJobToWorkflowAssignmentID(string searchValue, CompareType comparer)
		{
			return FindByJobToWorkflowAssignmentID(SqlInt32.Parse( searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStatusID(SqlInt32 searchValue)
		{
			return FindByJobProcessStatusID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This follows the same first-match scan pattern, over JobProcessStatusID.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByJobProcessStatusID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessStatusID, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStatusID(string searchValue)
		{
			return FindByJobProcessStatusID(SqlInt32.Parse( searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStatusID(string searchValue, CompareType comparer)
		{
			return FindByJobProcessStatusID(SqlInt32.Parse( searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignment FindByProcessToWorkflowAssignmentID(SqlInt32 searchValue)
		{
			return FindByProcessToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This follows the same first-match scan pattern, over ProcessToWorkflowAssignmentID.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByProcessToWorkflowAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.ProcessToWorkflowAssignmentID, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByProcessToWorkflowAssignmentID(string searchValue)
		{
			return FindByProcessToWorkflowAssignmentID(SqlInt32.Parse( searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByProcessToWorkflowAssignmentID(string searchValue, CompareType comparer)
		{
			return FindByProcessToWorkflowAssignmentID(SqlInt32.Parse( searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStartDate(SqlDateTime searchValue)
		{
			return FindByJobProcessStartDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Dates are passed to Match as SqlDateTime, so the chosen comparer decides whether
		/// "before" or "after" counts as a match.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByJobProcessStartDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessStartDate, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStartDate(string searchValue)
		{
			// SqlDateTime.Parse turns the text into a date and throws on unparseable input.
			return FindByJobProcessStartDate(SqlDateTime.Parse( searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByJobProcessStartDate(string searchValue, CompareType comparer)
		{
			return FindByJobProcessStartDate(SqlDateTime.Parse( searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessEndDate(SqlDateTime searchValue)
		{
			return FindByJobProcessEndDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This is the same first-match date scan as the start-date lookup, but over
		/// JobProcessEndDate.
		/// </summary>
		public ConcreteJobToProcessAssignment FindByJobProcessEndDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessEndDate, searchValue))
				{
					return item;
				}
			}
			return null;
		}

		public ConcreteJobToProcessAssignment FindByJobProcessEndDate(string searchValue)
		{
			return FindByJobProcessEndDate(SqlDateTime.Parse( searchValue), CompareType.Equal);
		}

		public ConcreteJobToProcessAssignment FindByJobProcessEndDate(string searchValue, CompareType comparer)
		{
			return FindByJobProcessEndDate(SqlDateTime.Parse( searchValue), comparer) ;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByConcreteJobToProcessAssignmentID(int searchValue)
		{
			return FilterByConcreteJobToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Every matching item is collected in list order rather than only the first. For example,
		/// with IDs 5, 7, 5 and search value 5 under Equal, the result holds the first and third
		/// items.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByConcreteJobToProcessAssignmentID(int searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.ConcreteJobToProcessAssignmentID, searchValue))
				{
					newCollection.Add(item);
				}
			}
			// The result takes over this collection's Parent, so a filtered subset still refers to
			// the same owner.
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByConcreteJobToProcessAssignmentID(string searchValue )
		{
			// The text is parsed as Int32, as in the find overloads, and then filtered with Equal.
			return FilterByConcreteJobToProcessAssignmentID( Int32.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByConcreteJobToProcessAssignmentID(string searchValue, CompareType comparer )
		{
				return FilterByConcreteJobToProcessAssignmentID( Int32.Parse(searchValue), comparer );
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobToWorkflowAssignmentID(SqlInt32 searchValue)
		{
			return FilterByJobToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This is the same filter pattern, over the nullable JobToWorkflowAssignmentID column.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByJobToWorkflowAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobToWorkflowAssignmentID, searchValue))
				{
					newCollection.Add(item);
				}
			}
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobToWorkflowAssignmentID(string searchValue )
		{
			return FilterByJobToWorkflowAssignmentID( SqlInt32.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobToWorkflowAssignmentID(string searchValue, CompareType comparer )
		{
				return FilterByJobToWorkflowAssignmentID( SqlInt32.Parse(searchValue), comparer );
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStatusID(SqlInt32 searchValue)
		{
			return FilterByJobProcessStatusID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Items are kept when Match accepts their JobProcessStatusID. For example, "3" parsed
		/// through the string overload keeps every item whose status matches 3 under Equal.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStatusID(SqlInt32 searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessStatusID, searchValue))
				{
					newCollection.Add(item);
				}
			}
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStatusID(string searchValue )
		{
			return FilterByJobProcessStatusID( SqlInt32.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStatusID(string searchValue, CompareType comparer )
		{
				return FilterByJobProcessStatusID( SqlInt32.Parse(searchValue), comparer );
		}

		public ConcreteJobToProcessAssignmentCollection FilterByProcessToWorkflowAssignmentID(SqlInt32 searchValue)
		{
			return FilterByProcessToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This is the same filter pattern, over ProcessToWorkflowAssignmentID. The result also
		/// inherits Parent.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByProcessToWorkflowAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.ProcessToWorkflowAssignmentID, searchValue))
				{
					newCollection.Add(item);
				}
			}
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByProcessToWorkflowAssignmentID(string searchValue )
		{
			return FilterByProcessToWorkflowAssignmentID( SqlInt32.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByProcessToWorkflowAssignmentID(string searchValue, CompareType comparer )
		{
				return FilterByProcessToWorkflowAssignmentID( SqlInt32.Parse(searchValue), comparer );
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStartDate(SqlDateTime searchValue)
		{
			return FilterByJobProcessStartDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Items are kept when Match accepts their JobProcessStartDate. Passing a range comparer
		/// instead of Equal gives a date window on one side.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStartDate(SqlDateTime searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessStartDate, searchValue))
				{
					newCollection.Add(item);
				}
			}
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStartDate(string searchValue )
		{
			return FilterByJobProcessStartDate( SqlDateTime.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessStartDate(string searchValue, CompareType comparer )
		{
				return FilterByJobProcessStartDate( SqlDateTime.Parse(searchValue), comparer );
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessEndDate(SqlDateTime searchValue)
		{
			return FilterByJobProcessEndDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// This is the same date filter pattern, but over JobProcessEndDate.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessEndDate(SqlDateTime searchValue, CompareType comparer)
		{
			ConcreteJobToProcessAssignmentCollection newCollection = new ConcreteJobToProcessAssignmentCollection();
			foreach (ConcreteJobToProcessAssignment item in List)
			{
				if (Match(comparer, item.JobProcessEndDate, searchValue))
				{
					newCollection.Add(item);
				}
			}
			newCollection.Parent = this.Parent;
			return newCollection;
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessEndDate(string searchValue )
		{
			return FilterByJobProcessEndDate( SqlDateTime.Parse(searchValue),CompareType.Equal);
		}

		public ConcreteJobToProcessAssignmentCollection FilterByJobProcessEndDate(string searchValue, CompareType comparer )
		{
				return FilterByJobProcessEndDate( SqlDateTime.Parse(searchValue), comparer );
		}

		/// <summary>
		/// The collection is sorted in place on ConcreteJobToProcessAssignmentID. ArrayList.Sort is
		/// not stable, so the order of items with equal keys is not guaranteed, and the descending
		/// reverse flips that order as well.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByConcreteJobToProcessAssignmentID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ConcreteJobToProcessAssignmentID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

		/// <summary>
		/// This sorts in place on JobToWorkflowAssignmentID. How null SqlInt32 values are ordered
		/// is left to ObjectPropertyComparer.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByJobToWorkflowAssignmentID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("JobToWorkflowAssignmentID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

		/// <summary>
		/// This sorts in place on JobProcessStatusID and returns this same collection for chaining.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByJobProcessStatusID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("JobProcessStatusID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

		/// <summary>
		/// This sorts in place on ProcessToWorkflowAssignmentID, using the same
		/// ascending-then-reverse approach.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByProcessToWorkflowAssignmentID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProcessToWorkflowAssignmentID"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

		/// <summary>
		/// This sorts in place on JobProcessStartDate. For descending order, the latest start comes
		/// first after the reverse.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByJobProcessStartDate(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("JobProcessStartDate"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

		/// <summary>
		/// This sorts in place on JobProcessEndDate. Later sorts replace this order, and it affects
		/// which item the FindBy methods return first.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection SortByJobProcessEndDate(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("JobProcessEndDate"));
			if (sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (ConcreteJobToProcessAssignmentCollection) this;
		}

	}

	// Add user code
	public class ConcreteJobToProcessAssignmentCollection:ConcreteJobToProcessAssignmentCollectionOrmTemplate
	{
	}
#endregion
}
