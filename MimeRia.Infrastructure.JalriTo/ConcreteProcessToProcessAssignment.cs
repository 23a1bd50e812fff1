using System;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	[TypedCollectionAttribute(typeof(ConcreteProcessToProcessAssignment))]
	public abstract class ConcreteProcessToProcessAssignmentCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Binds the collection to the element type so the base class knows what it holds.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollectionOrmTemplate() : base(typeof(ConcreteProcessToProcessAssignment))
		{}
		public new ConcreteProcessToProcessAssignment this[int index]
		{
			get { return (ConcreteProcessToProcessAssignment)List[index]; }
			// The collection holds items only through Add; replacing by index always throws, so
			// positions are never overwritten.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		/// <summary>
		/// Shorthand for an equality filter on a property found by name.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection FilterBy( string property, object searchValue )
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns a new collection holding the same item references in list order; an empty result
		/// is an empty collection, never null. Parent is not set on this result, unlike the typed
		/// FilterByX methods.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection FilterBy( string property, object searchValue, CompareType comparer )
		{
			ConcreteProcessToProcessAssignmentCollection resultCollection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				// Use reflection to get the property value
				if (Match(comparer, item[property], searchValue))
					resultCollection.Add( item );
			}

			return resultCollection;
		}

		/// <summary>
		/// Shorthand for an ascending sort on a property found by name.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection SortBy( string property )
		{
			return SortBy(property, SortDirection.ASC);
		}

		/// <summary>
		/// Sorts this collection in place and returns it, so any other reference to it sees the new
		/// order. Descending is an ascending sort followed by a reverse, so items with equal keys
		/// also come out reversed.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection SortBy( string property, SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			// This cast succeeds only when the runtime type is
			// ConcreteProcessToProcessAssignmentCollection or derives from it.
			return (ConcreteProcessToProcessAssignmentCollection)this;
		}

		/// <summary>
		/// Shorthand for an equality search on a property found by name.
		/// </summary>
		public ConcreteProcessToProcessAssignment FindBy( string property, object searchValue )
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first match in current list order, so sorting first changes which duplicate
		/// is found. Returns null when nothing matches.
		/// </summary>
		public ConcreteProcessToProcessAssignment FindBy( string property, object searchValue, CompareType comparer )
		{
			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				// Use reflection to get the property value
				if (Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}

		/// <summary>
		/// Returns the index at which the item was stored.
		/// </summary>
		public int Add( ConcreteProcessToProcessAssignment newConcreteProcessToProcessAssignment )
		{ 
			return List.Add( newConcreteProcessToProcessAssignment ); 
		}

		public ConcreteProcessToProcessAssignment FindByConcreteProcessToProcessAssignmentID( int searchValue )
		{
			return FindByConcreteProcessToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// A linear scan; the first item that matches under the comparer wins.
		/// </summary>
		public ConcreteProcessToProcessAssignment FindByConcreteProcessToProcessAssignmentID( int searchValue, CompareType comparer )
		{
			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.ConcreteProcessToProcessAssignmentID, searchValue))
					return item;
			}

			return null;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindByConcreteProcessToProcessAssignmentID( string searchValue )
		{
			// int.Parse throws on null, non-numeric or out-of-range text instead of returning
			// null.
			return FindByConcreteProcessToProcessAssignmentID(int.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindByConcreteProcessToProcessAssignmentID( string searchValue, CompareType comparer )
		{
			return FindByConcreteProcessToProcessAssignmentID(int.Parse(searchValue), comparer);
		}

		public ConcreteProcessToProcessAssignment FindByPredecessorProcessID( SqlInt32 searchValue )
		{
			return FindByPredecessorProcessID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Only the first link with this predecessor is returned; use FilterByPredecessorProcessID
		/// when a process may precede several others.
		/// </summary>
		public ConcreteProcessToProcessAssignment FindByPredecessorProcessID( SqlInt32 searchValue, CompareType comparer )
		{
			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.PredecessorProcessID, searchValue))
					return item;
			}

			return null;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindByPredecessorProcessID( string searchValue )
		{
			// SqlInt32.Parse throws on text that is not a valid integer.
			return FindByPredecessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindByPredecessorProcessID( string searchValue, CompareType comparer )
		{
			return FindByPredecessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}

		public ConcreteProcessToProcessAssignment FindBySuccessorProcessID( SqlInt32 searchValue )
		{
			return FindBySuccessorProcessID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Only the first link with this successor is returned; use FilterBySuccessorProcessID to
		/// get all of them.
		/// </summary>
		public ConcreteProcessToProcessAssignment FindBySuccessorProcessID( SqlInt32 searchValue, CompareType comparer )
		{
			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.SuccessorProcessID, searchValue))
					return item;
			}

			return null;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindBySuccessorProcessID( string searchValue )
		{
			return FindBySuccessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignment FindBySuccessorProcessID( string searchValue, CompareType comparer )
		{
			return FindBySuccessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}

		public ConcreteProcessToProcessAssignmentCollection FilterByConcreteProcessToProcessAssignmentID( int searchValue )
		{
			return FilterByConcreteProcessToProcessAssignmentID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Copies the source's Parent to the result, so the filtered subset keeps the same owner.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection FilterByConcreteProcessToProcessAssignmentID( int searchValue, CompareType comparer )
		{
			ConcreteProcessToProcessAssignmentCollection resultCollection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.ConcreteProcessToProcessAssignmentID, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterByConcreteProcessToProcessAssignmentID( string searchValue )
		{
			return FilterByConcreteProcessToProcessAssignmentID(int.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterByConcreteProcessToProcessAssignmentID( string searchValue, CompareType comparer )
		{
			return FilterByConcreteProcessToProcessAssignmentID(int.Parse(searchValue), comparer);
		}

		public ConcreteProcessToProcessAssignmentCollection FilterByPredecessorProcessID( SqlInt32 searchValue )
		{
			return FilterByPredecessorProcessID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Gathers every link with a matching predecessor, in list order.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection FilterByPredecessorProcessID( SqlInt32 searchValue, CompareType comparer )
		{
			ConcreteProcessToProcessAssignmentCollection resultCollection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.PredecessorProcessID, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterByPredecessorProcessID( string searchValue )
		{
			return FilterByPredecessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterByPredecessorProcessID( string searchValue, CompareType comparer )
		{
			return FilterByPredecessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}

		public ConcreteProcessToProcessAssignmentCollection FilterBySuccessorProcessID( SqlInt32 searchValue )
		{
			return FilterBySuccessorProcessID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Gathers every link with a matching successor, in list order.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection FilterBySuccessorProcessID( SqlInt32 searchValue, CompareType comparer )
		{
			ConcreteProcessToProcessAssignmentCollection resultCollection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (ConcreteProcessToProcessAssignment item in List)
			{
				if (Match(comparer, item.SuccessorProcessID, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterBySuccessorProcessID( string searchValue )
		{
			return FilterBySuccessorProcessID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConcreteProcessToProcessAssignmentCollection FilterBySuccessorProcessID( string searchValue, CompareType comparer )
		{
			return FilterBySuccessorProcessID(SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Sorts in place by the named property; the name string must match the property exactly,
		/// because it is looked up by name.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection SortByConcreteProcessToProcessAssignmentID( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "ConcreteProcessToProcessAssignmentID"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConcreteProcessToProcessAssignmentCollection)this;
		}

		public ConcreteProcessToProcessAssignmentCollection SortByPredecessorProcessID( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "PredecessorProcessID"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConcreteProcessToProcessAssignmentCollection)this;
		}

		public ConcreteProcessToProcessAssignmentCollection SortBySuccessorProcessID( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "SuccessorProcessID"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConcreteProcessToProcessAssignmentCollection)this;
		}
	}

	public class ConcreteProcessToProcessAssignmentCollection : ConcreteProcessToProcessAssignmentCollectionOrmTemplate
	{
		public ConcreteProcessToProcessAssignmentCollection()
		{}
	}
}
