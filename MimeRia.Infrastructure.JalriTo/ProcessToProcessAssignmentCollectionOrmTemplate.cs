namespace MimeRia.Infrastructure.JalriTo 
{
	using System.Data.SqlTypes;
	using System.Text.RegularExpressions;
	using System;
	using OrmLib;
	using System.Xml.Serialization;
	

	///<summary>
	/// The class <c>ProcessToProcessAssignmentCollectionOrmTemplate</c> represents a collection of zero, one or many 
	/// instances of the <c>ProcessToProcessAssignment</c> persistent entity class.
    ///</summary>
	///<remarks>
	/// Base class for the concrete typed business object class <c>ProcessToProcessAssignmentCollection</c>.
	///</remarks>
	[TypedCollection(typeof(ProcessToProcessAssignment))]
	public abstract class ProcessToProcessAssignmentCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		// Methoden
		

		/// <summary>Constructor, only used for instantiation in OR-Mapper</summary>
		public ProcessToProcessAssignmentCollectionOrmTemplate() : base(typeof(ProcessToProcessAssignment)) {}

		/// <summary>Indexer, overwrites the inherited indexer due to the fact that the setter has to be overwritten.</summary>
		public ProcessToProcessAssignment this[int index]
		{
			// The cast only fails if something other than a ProcessToProcessAssignment entered
			// List by a path other than Add.
			get { return (ProcessToProcessAssignment)List[index]; }
			// The setter always throws. This keeps replacement by index out of this typed
			// collection, so items can only enter through Add.
			set{ throw new NotSupportedException("Please use the Add() method."); }
		}

		/// <summary>Filters the collection by the passed parameters.</summary>
		public ProcessToProcessAssignmentCollection FilterBy(string property, object searchValue)
		{
			// Equal is the default comparer for every overload without a CompareType parameter.
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>Filters the collection by the passed parameters.</summary>
		public ProcessToProcessAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			// The result is a new collection holding references to the same entity objects.
			// Changing an entity through the subset changes it here as well, but adding to or
			// removing from the subset leaves this collection untouched.
			ProcessToProcessAssignmentCollection _result = new ProcessToProcessAssignmentCollection();
			foreach (ProcessToProcessAssignment obj in this.List)
			{
				// The property is looked up by name through the entity indexer on every item. A
				// misspelled name fails only at run time, and only if the collection is not empty.
				if (Match(comparer, obj[property], searchValue)) _result.Add(obj);
			}
			return _result;
		}
		
		/// <summary>Sorts the collection by the passed parameters.</summary>
		public ProcessToProcessAssignmentCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>Sorts the collection by the passed parameters.</summary>
		public ProcessToProcessAssignmentCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts in place, so every holder of this collection sees the new order.
			// ArrayList.Sort is not stable, so items with equal property values may come out in
			// any order.
			this.InnerList.Sort(new ObjectPropertyComparer(property));
			// Descending is produced by reversing the ascending result. Ties therefore also end up
			// in reversed relative order, and the whole list is sorted twice over in effect.
			if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();

			// The cast succeeds only when the runtime type is ProcessToProcessAssignmentCollection
			// or derives from it; otherwise it throws InvalidCastException. The caller gets this
			// same instance back, reordered in place, not a copy.
			return (ProcessToProcessAssignmentCollection)this;
		}
       
		/// <summary>Finds the first instance of <code>ProcessToProcessAssignment</code> according to the specified search criterias.</summary>
		public ProcessToProcessAssignment FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>Finds the first instance of <code>ProcessToProcessAssignment</code> according to the specified search criterias.</summary>
		public ProcessToProcessAssignment FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (ProcessToProcessAssignment obj in this.List)
			{
				// Returns the first match in current list order, so the result depends on any
				// earlier SortBy call. Returns null when nothing matches or the collection is
				// empty.
				if (Match(comparer, obj[property], searchValue)) return obj;
			}
			return null;
		}
				
		/// <summary>Adds an instance of type <code>ProcessToProcessAssignment</code>.</summary>
		public int Add(ProcessToProcessAssignment newProcessToProcessAssignment) 
		{
			// Duplicates are not checked, so the same entity can be added more than once. The
			// return value is the index at which the item was placed.
			return List.Add(newProcessToProcessAssignment);
		}
		
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByProcessToProcessAssignmentID(int searchValue)
		{
			return FindByProcessToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByProcessToProcessAssignmentID(int searchValue, CompareType comparer)
		{
			foreach ( ProcessToProcessAssignment o in List )
			{
				if (Match(comparer, o.ProcessToProcessAssignmentID, searchValue)) return o;
			}
			return null;
		}
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByProcessToProcessAssignmentID(string searchValue)
		{
			// int.Parse throws FormatException on text that is not an integer, OverflowException
			// outside the Int32 range, and ArgumentNullException on null. The search runs only
			// after parsing succeeds.
			return FindByProcessToProcessAssignmentID(int.Parse(searchValue), CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByProcessToProcessAssignmentID(string searchValue, CompareType comparer)
		{
			return FindByProcessToProcessAssignmentID(int.Parse(searchValue), comparer);
		}
		
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByPredecessorProcessID(SqlInt32 searchValue)
		{
			return FindByPredecessorProcessID(searchValue, CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByPredecessorProcessID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach ( ProcessToProcessAssignment o in List )
			{
				// The comparison is made on SqlInt32 values, so a predecessor stored as
				// SqlInt32.Null is compared as a SQL null and not as zero.
				if (Match(comparer, o.PredecessorProcessID, searchValue)) return o;
			}
			return null;
		}
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByPredecessorProcessID(string searchValue)
		{
			// SqlInt32.Parse accepts integer text within the Int32 range, so "42" becomes SqlInt32
			// 42. Any other text throws before the search starts.
			return FindByPredecessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByPredecessorProcessID(string searchValue, CompareType comparer)
		{
			return FindByPredecessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindBySuccessorProcessID(SqlInt32 searchValue)
		{
			return FindBySuccessorProcessID(searchValue, CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindBySuccessorProcessID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach ( ProcessToProcessAssignment o in List )
			{
				if (Match(comparer, o.SuccessorProcessID, searchValue)) return o;
			}
			return null;
		}
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindBySuccessorProcessID(string searchValue)
		{
			return FindBySuccessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindBySuccessorProcessID(string searchValue, CompareType comparer)
		{
			return FindBySuccessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByIsActive(SqlBoolean searchValue)
		{
			return FindByIsActive(searchValue, CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByIsActive(SqlBoolean searchValue, CompareType comparer)
		{
			foreach ( ProcessToProcessAssignment o in List )
			{
				// Without a comparer argument, this returns the first item whose IsActive matches
				// under Equal. With only two non-null values, the search result depends entirely
				// on list order.
				if (Match(comparer, o.IsActive, searchValue)) return o;
			}
			return null;
		}
		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByIsActive(string searchValue)
		{
			// SqlBoolean.Parse accepts "true" and "false" as well as numeric text, where any
			// nonzero number means true. So "1" and "True" find the same items.
			return FindByIsActive(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// Finds the first instance of <code>ProcessToProcessAssignment</code> for the passed parameter searchValue
		public ProcessToProcessAssignment FindByIsActive(string searchValue, CompareType comparer)
		{
			return FindByIsActive(SqlBoolean.Parse(searchValue), comparer);
		}
		
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByProcessToProcessAssignmentID(int searchValue)
		{
			return FilterByProcessToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByProcessToProcessAssignmentID(int searchValue, CompareType comparer)
		{
			ProcessToProcessAssignmentCollection _result = new ProcessToProcessAssignmentCollection();
			foreach(ProcessToProcessAssignment o in List)
			{
				// Every match is kept, so an empty result means no item matched. An empty source
				// collection always gives an empty result.
				if (Match(comparer, o.ProcessToProcessAssignmentID, searchValue)) _result.Add(o);
			}
			// The filtered result shares this collection's Parent, so code that walks up from the
			// subset reaches the same owner. The generic FilterBy does not do this, and its result
			// keeps a default Parent.
			_result.Parent = this.Parent;
			return _result;
		}
		
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByProcessToProcessAssignmentID(string searchValue)
		{
			return FilterByProcessToProcessAssignmentID(int.Parse(searchValue), CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByProcessToProcessAssignmentID(string searchValue, CompareType comparer)
		{
			// The comparer is passed through unchanged after parsing. A string overload therefore
			// behaves exactly like the typed one called with the parsed value.
			return FilterByProcessToProcessAssignmentID(int.Parse(searchValue), comparer);
		}
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByPredecessorProcessID(SqlInt32 searchValue)
		{
			return FilterByPredecessorProcessID(searchValue, CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByPredecessorProcessID(SqlInt32 searchValue, CompareType comparer)
		{
			ProcessToProcessAssignmentCollection _result = new ProcessToProcessAssignmentCollection();
			foreach(ProcessToProcessAssignment o in List)
			{
				if (Match(comparer, o.PredecessorProcessID, searchValue)) _result.Add(o);
			}
			_result.Parent = this.Parent;
			return _result;
		}
		
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByPredecessorProcessID(string searchValue)
		{
			return FilterByPredecessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByPredecessorProcessID(string searchValue, CompareType comparer)
		{
			return FilterByPredecessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterBySuccessorProcessID(SqlInt32 searchValue)
		{
			return FilterBySuccessorProcessID(searchValue, CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterBySuccessorProcessID(SqlInt32 searchValue, CompareType comparer)
		{
			ProcessToProcessAssignmentCollection _result = new ProcessToProcessAssignmentCollection();
			foreach(ProcessToProcessAssignment o in List)
			{
				if (Match(comparer, o.SuccessorProcessID, searchValue)) _result.Add(o);
			}
			_result.Parent = this.Parent;
			return _result;
		}
		
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterBySuccessorProcessID(string searchValue)
		{
			return FilterBySuccessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterBySuccessorProcessID(string searchValue, CompareType comparer)
		{
			return FilterBySuccessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByIsActive(SqlBoolean searchValue)
		{
			return FilterByIsActive(searchValue, CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByIsActive(SqlBoolean searchValue, CompareType comparer)
		{
			ProcessToProcessAssignmentCollection _result = new ProcessToProcessAssignmentCollection();
			foreach(ProcessToProcessAssignment o in List)
			{
				// When FilterByIsActive is used with a non-Equal comparer, the outcome depends on
				// how Match orders SqlBoolean values.
				if (Match(comparer, o.IsActive, searchValue)) _result.Add(o);
			}
			_result.Parent = this.Parent;
			return _result;
		}
		
		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByIsActive(string searchValue)
		{
			return FilterByIsActive(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// Filters the collection for the passed parameter searchValue
		public ProcessToProcessAssignmentCollection FilterByIsActive(string searchValue, CompareType comparer)
		{
			return FilterByIsActive(SqlBoolean.Parse(searchValue), comparer);
		}
		
		/// <summary>Sorts the collection by the property <code>ProcessToProcessAssignmentID</code>.</summary>
		public ProcessToProcessAssignmentCollection SortByProcessToProcessAssignmentID(SortDirection sortDirection)
		{
			// The property name is given as a string literal. Renaming the entity property breaks
			// this sort at run time, not at compile time.
			this.InnerList.Sort(new ObjectPropertyComparer("ProcessToProcessAssignmentID"));
			if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();
         
			return (ProcessToProcessAssignmentCollection)this;
		}
		
		/// <summary>Sorts the collection by the property <code>PredecessorProcessID</code>.</summary>
		public ProcessToProcessAssignmentCollection SortByPredecessorProcessID(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("PredecessorProcessID"));
			if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();
         
			return (ProcessToProcessAssignmentCollection)this;
		}
		/// <summary>Sorts the collection by the property <code>SuccessorProcessID</code>.</summary>
		public ProcessToProcessAssignmentCollection SortBySuccessorProcessID(SortDirection sortDirection)
		{
			this.InnerList.Sort(new ObjectPropertyComparer("SuccessorProcessID"));
			if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();
         
			return (ProcessToProcessAssignmentCollection)this;
		}
		/// <summary>Sorts the collection by the property <code>IsActive</code>.</summary>
		public ProcessToProcessAssignmentCollection SortByIsActive(SortDirection sortDirection)
		{
			// In ascending order, false sorts before true, provided ObjectPropertyComparer uses
			// SqlBoolean's own ordering.
			this.InnerList.Sort(new ObjectPropertyComparer("IsActive"));
			if (sortDirection == SortDirection.Descending) this.InnerList.Reverse();
         
			return (ProcessToProcessAssignmentCollection)this;
		}
	
	} // Ende class
} // Ende namespace
