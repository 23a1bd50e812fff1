/*
 * Keeps a typed list of ProcessToWorkflowAssignment rows and gives ways to read, add, search,
 * filter and reorder them, using the base class's List, InnerList and Match members. Every lookup
 * walks List in its current order. FindBy methods return the first row that Match accepts, or
 * null. FilterBy methods copy every accepted row into a new ProcessToWorkflowAssignmentCollection.
 * The string overloads parse their text into the column's type and then pass it on with Equal or
 * the given comparer, so a badly formed string throws before any row is read. SortBy methods
 * reorder InnerList in place, so a later FindBy sees the new order.
 */
using System;
using System.Data.OleDb;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The class is abstract, so it is only used through a derived collection. The SortBy methods
	/// cast this to ProcessToWorkflowAssignmentCollection, and that cast works only when the
	/// instance is that type or derives from it; otherwise it throws InvalidCastException.
	/// </summary>
	[TypedCollection(typeof(ProcessToWorkflowAssignment))]
	public abstract class ProcessToWorkflowAssignmentCollectionOrmTemplate : CollectionTemplate
	{

		
		/// <summary>
		/// The constructor passes the element type to the base class. The indexer casts the stored
		/// item back to ProcessToWorkflowAssignment on read and refuses every write with
		/// NotSupportedException, so rows can only come in through Add and cannot be replaced by
		/// position.
		/// </summary>
		public ProcessToWorkflowAssignmentCollectionOrmTemplate():base(typeof(ProcessToWorkflowAssignment))   {		}		public ProcessToWorkflowAssignment this[int index]
		{
			get
			{
				return (ProcessToWorkflowAssignment)List[index];
			}
			set
			{
				throw new NotSupportedException("Please use the Add() method.");
			}
		}

		/// <summary>
		/// Shorthand for the three-argument FilterBy, using CompareType.Equal.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property,  searchValue,  CompareType.Equal);
		}
		/// <summary>
		/// Reads each row's value through the row's string indexer, keyed by the property name, so
		/// property must be a name that indexer understands. The comparison itself is left to the
		/// inherited Match.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach( ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if ( Match ( comparer, ProcessToWorkflowAssignment[property], searchValue ) )
					collection.Add( ProcessToWorkflowAssignment ) ;
			}
			return collection;
		}
		
		
		
		/// <summary>
		/// Uses ascending order when the caller gives no direction.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortBy(string property)
		{
			return SortBy(property , SortDirection.Ascending );
		}
		
		/// <summary>
		/// Sorts InnerList ascending with an ObjectPropertyComparer for the named property, then
		/// reverses the whole list for Dscending. Because of that reverse, rows with equal keys
		/// also swap their relative order. This collection itself is changed and then returned, not
		/// a sorted copy.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property ));
			// Any direction other than Dscending leaves the ascending order as it is.
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		
		/// <summary>
		/// Shorthand for the three-argument FindBy, using CompareType.Equal.
		/// </summary>
		public ProcessToWorkflowAssignment FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue , CompareType.Equal);
		}
		
		/// <summary>
		/// Scans the list in its current order and stops at the first row Match accepts. It returns
		/// null when no row matches or the list is empty, so callers must check the result before
		/// using it.
		/// </summary>
		public ProcessToWorkflowAssignment FindBy(string property, object searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment[property],searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}
		
		
		/// <summary>
		/// This is the only way to insert a row, because the indexer's setter throws.
		/// </summary>
		public int Add(ProcessToWorkflowAssignment newProcessToWorkflowAssignment)
		{
			return List.Add(newProcessToWorkflowAssignment);
		}
		
		
		
		public ProcessToWorkflowAssignment FindByProcessToWorkflowAssignmentID(int searchValue)
		{
			return FindByProcessToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Reads ProcessToWorkflowAssignmentID directly as a plain int, not as an SqlInt32 like the
		/// other columns, so no property name has to be looked up.
		/// </summary>
		public ProcessToWorkflowAssignment FindByProcessToWorkflowAssignmentID(int searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessToWorkflowAssignmentID,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByProcessToWorkflowAssignmentID(string searchValue)
		{
			// Int32.Parse turns "42" into 42, which is then compared with Equal. It throws
			// FormatException for text such as "abc", ArgumentNullException for null, and
			// OverflowException for values beyond the int range, such as "3000000000".
			return FindByProcessToWorkflowAssignmentID(Int32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByProcessToWorkflowAssignmentID(string searchValue, CompareType comparer)
		{
			// Parses the text the same way as above, but keeps the caller's comparer.
			return FindByProcessToWorkflowAssignmentID(Int32.Parse(searchValue),  comparer);
		}

		
		
		public ProcessToWorkflowAssignment FindByWorkflowID(SqlInt32 searchValue)
		{
			return FindByWorkflowID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same first-match scan as FindBy, but reads the typed WorkflowID property instead of
		/// going through the string indexer.
		/// </summary>
		public ProcessToWorkflowAssignment FindByWorkflowID(SqlInt32 searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.WorkflowID,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByWorkflowID(string searchValue)
		{
			// SqlInt32.Parse turns "7" into 7 before the Equal search; text that is not a whole
			// number throws before any row is read.
			return FindByWorkflowID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByWorkflowID(string searchValue, CompareType comparer)
		{
			return FindByWorkflowID(SqlInt32.Parse(searchValue),  comparer);
		}

		
		
		public ProcessToWorkflowAssignment FindByStartingProcessStatusID(SqlInt32 searchValue)
		{
			return FindByStartingProcessStatusID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Returns only the first row whose StartingProcessStatusID is accepted, even when several
		/// rows share that status; use FilterByStartingProcessStatusID to get all of them.
		/// </summary>
		public ProcessToWorkflowAssignment FindByStartingProcessStatusID(SqlInt32 searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.StartingProcessStatusID,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByStartingProcessStatusID(string searchValue)
		{
			return FindByStartingProcessStatusID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByStartingProcessStatusID(string searchValue, CompareType comparer)
		{
			return FindByStartingProcessStatusID(SqlInt32.Parse(searchValue),  comparer);
		}

		
		
		public ProcessToWorkflowAssignment FindByProcessGroupToProcessAssignmentID(SqlInt32 searchValue)
		{
			return FindByProcessGroupToProcessAssignmentID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// First-match scan over the SqlInt32 ProcessGroupToProcessAssignmentID column, returning
		/// null when nothing is accepted.
		/// </summary>
		public ProcessToWorkflowAssignment FindByProcessGroupToProcessAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessGroupToProcessAssignmentID,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByProcessGroupToProcessAssignmentID(string searchValue)
		{
			return FindByProcessGroupToProcessAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByProcessGroupToProcessAssignmentID(string searchValue, CompareType comparer)
		{
			return FindByProcessGroupToProcessAssignmentID(SqlInt32.Parse(searchValue),  comparer);
		}

		
		
		public ProcessToWorkflowAssignment FindByProcessDuration(SqlDecimal searchValue)
		{
			return FindByProcessDuration(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// ProcessDuration is an SqlDecimal, so the search value keeps its decimal places when it
		/// is handed to Match.
		/// </summary>
		public ProcessToWorkflowAssignment FindByProcessDuration(SqlDecimal searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessDuration,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByProcessDuration(string searchValue)
		{
			// SqlDecimal.Parse turns text such as "2.5" into the decimal 2.5 before the Equal
			// search.
			return FindByProcessDuration(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByProcessDuration(string searchValue, CompareType comparer)
		{
			return FindByProcessDuration(SqlDecimal.Parse(searchValue),  comparer);
		}

		
		
		public ProcessToWorkflowAssignment FindByIsActive(SqlBoolean searchValue)
		{
			return FindByIsActive(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Returns only the first row whose IsActive value is accepted; to get every active or
		/// inactive row, use FilterByIsActive.
		/// </summary>
		public ProcessToWorkflowAssignment FindByIsActive(SqlBoolean searchValue, CompareType comparer)
		{
			
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.IsActive,searchValue))
					return ProcessToWorkflowAssignment;
			}
			return null;
		}

		public ProcessToWorkflowAssignment FindByIsActive(string searchValue)
		{
			// SqlBoolean.Parse accepts "True" or "False"; unparseable text throws before the scan
			// starts.
			return FindByIsActive(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignment FindByIsActive(string searchValue, CompareType comparer)
		{
			return FindByIsActive(SqlBoolean.Parse(searchValue),  comparer);
		}

		
		
		#region | FilterBy

		public ProcessToWorkflowAssignmentCollection FilterByProcessToWorkflowAssignmentID(int searchValue)
		{
			return FilterByProcessToWorkflowAssignmentID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Collects every row Match accepts into a new collection, keeping this collection's
		/// current order. It then copies Parent onto the result so the subset is tied to the same
		/// owner as the source. When nothing matches, the result is an empty collection, not null.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByProcessToWorkflowAssignmentID(int searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessToWorkflowAssignmentID,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByProcessToWorkflowAssignmentID(string searchValue)
		{
			// Uses Int32.Parse to fit this column's int type; for example, "15" keeps the rows
			// whose ID Match accepts against 15.
			return FilterByProcessToWorkflowAssignmentID(Int32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByProcessToWorkflowAssignmentID(string searchValue, CompareType comparer)
		{
			return FilterByProcessToWorkflowAssignmentID(Int32.Parse(searchValue), comparer);
		}
		
		
		public ProcessToWorkflowAssignmentCollection FilterByWorkflowID(SqlInt32 searchValue)
		{
			return FilterByWorkflowID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Same filtering pattern, applied to the SqlInt32 WorkflowID column, and Parent is carried
		/// over to the result as well.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByWorkflowID(SqlInt32 searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.WorkflowID,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByWorkflowID(string searchValue)
		{
			return FilterByWorkflowID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByWorkflowID(string searchValue, CompareType comparer)
		{
			// Parses the text with SqlInt32.Parse and keeps the caller's comparer.
			return FilterByWorkflowID(SqlInt32.Parse(searchValue), comparer);
		}
		
		
		public ProcessToWorkflowAssignmentCollection FilterByStartingProcessStatusID(SqlInt32 searchValue)
		{
			return FilterByStartingProcessStatusID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Builds a new collection of the rows whose StartingProcessStatusID Match accepts and
		/// gives it this collection's Parent.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByStartingProcessStatusID(SqlInt32 searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.StartingProcessStatusID,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByStartingProcessStatusID(string searchValue)
		{
			return FilterByStartingProcessStatusID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByStartingProcessStatusID(string searchValue, CompareType comparer)
		{
			return FilterByStartingProcessStatusID(SqlInt32.Parse(searchValue), comparer);
		}
		
		
		public ProcessToWorkflowAssignmentCollection FilterByProcessGroupToProcessAssignmentID(SqlInt32 searchValue)
		{
			return FilterByProcessGroupToProcessAssignmentID(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Filters on ProcessGroupToProcessAssignmentID into a new collection that shares this
		/// collection's Parent.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByProcessGroupToProcessAssignmentID(SqlInt32 searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessGroupToProcessAssignmentID,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByProcessGroupToProcessAssignmentID(string searchValue)
		{
			return FilterByProcessGroupToProcessAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByProcessGroupToProcessAssignmentID(string searchValue, CompareType comparer)
		{
			return FilterByProcessGroupToProcessAssignmentID(SqlInt32.Parse(searchValue), comparer);
		}
		
		
		public ProcessToWorkflowAssignmentCollection FilterByProcessDuration(SqlDecimal searchValue)
		{
			return FilterByProcessDuration(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Filters on the decimal ProcessDuration. The comparer decides whether, for example, 2.5
		/// matches only 2.5 or a range of values.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByProcessDuration(SqlDecimal searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.ProcessDuration,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByProcessDuration(string searchValue)
		{
			return FilterByProcessDuration(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByProcessDuration(string searchValue, CompareType comparer)
		{
			// SqlDecimal.Parse runs before filtering, so text like "abc" throws and no collection
			// is built.
			return FilterByProcessDuration(SqlDecimal.Parse(searchValue), comparer);
		}
		
		
		public ProcessToWorkflowAssignmentCollection FilterByIsActive(SqlBoolean searchValue)
		{
			return FilterByIsActive(searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Filters on IsActive; with Equal and true, the result holds every row that Match accepts
		/// as active.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection FilterByIsActive(SqlBoolean searchValue, CompareType comparer)
		{
			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();
			foreach (ProcessToWorkflowAssignment ProcessToWorkflowAssignment in List)
			{
				if(Match(comparer,ProcessToWorkflowAssignment.IsActive,searchValue))
					collection.Add(ProcessToWorkflowAssignment);
			}
			collection.Parent = this.Parent;
			return collection;
		}

		public ProcessToWorkflowAssignmentCollection FilterByIsActive(string searchValue)
		{
			return FilterByIsActive(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		public ProcessToWorkflowAssignmentCollection FilterByIsActive(string searchValue, CompareType comparer)
		{
			return FilterByIsActive(SqlBoolean.Parse(searchValue), comparer);
		}
		
		
		#endregion
		#region | SortBy


		/// <summary>
		/// Fixed-name form of SortBy for this column; it has no one-argument overload, so the
		/// caller must always pass a direction. The literal "ProcessToWorkflowAssignmentID" handed
		/// to the comparer must stay in step with the property's name.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortByProcessToWorkflowAssignmentID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProcessToWorkflowAssignmentID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		

		/// <summary>
		/// Sorts InnerList in place by WorkflowID, reversing the list afterwards for Dscending.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortByWorkflowID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("WorkflowID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		

		public ProcessToWorkflowAssignmentCollection SortByStartingProcessStatusID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("StartingProcessStatusID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		

		public ProcessToWorkflowAssignmentCollection SortByProcessGroupToProcessAssignmentID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProcessGroupToProcessAssignmentID" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		

		/// <summary>
		/// Sorts in place by the decimal ProcessDuration; Dscending reverses the ascending result,
		/// so the longest duration comes first.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortByProcessDuration(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProcessDuration" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		

		/// <summary>
		/// Sorts by IsActive in place and returns this same collection.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection SortByIsActive(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("IsActive" ));
			if(sortDirection == SortDirection.Dscending)
				InnerList.Reverse();
			return (ProcessToWorkflowAssignmentCollection)this;
		}
		
		#endregion
	}

} // end of root namespace
