namespace MimeRia.Infrastructure.JalriTo
{
	#region Using Directives

	using System;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;

	using OrmLib;

	#endregion

	
	/// <summary>
	/// Typed view over CollectionTemplate for Site records. Items can only be added through Add;
	/// the indexer cannot replace them.
	/// </summary>
	[TypedCollectionAttribute(typeof(Site))]
	public abstract class SiteCollectionOrmTemplate : CollectionTemplate
	{

		#region Constructor

		/// <summary>
		/// Passes the item type to the base so that it knows which record type this collection
		/// holds.
		/// </summary>
		public SiteCollectionOrmTemplate() : base(typeof(Site)) { }


		#endregion

		#region Indexer property

		/// <summary>
		/// The getter casts the stored object to Site, so the collection must hold only Site
		/// objects. An out-of-range index throws from the underlying list.
		/// </summary>
		public Site this[int index]
		{
			get
			{
				return (Site)List[index];
			}
			set
			{
				// Assigning by index always throws. Add appends at the end, so positions change
				// only through Add or sorting.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}

		#endregion

		
		#region Querying Methods

		/// <summary>
		/// Returns a new collection containing only objects matching the given parameters.
		/// </summary>
		/// <param name="property"></param>
		/// <param name="searchValue"></param>
		/// <returns></returns>
		public SiteCollection FilterBy(string property, object searchValue)
		{
			// The default comparison is EqualToIfNotNull, and every shorthand overload in this
			// class uses the same default.
			return FilterBy(property, searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// The property name is resolved through the item's string indexer, so a misspelled name
		/// fails inside that lookup instead of at compile time. Unlike the typed FilterByX methods,
		/// this overload does not copy Parent to the result.
		/// </summary>
		public SiteCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
			// Scans every item in the current list order, so the result keeps the source order. An
			// empty source or no match gives an empty collection, never null.
			foreach (Site item in List)
			{
				if (Match(comparer, item[property], searchValue))
				{
					// The result holds the same Site objects as this collection, so changes to an
					// item show in both collections.
					filteredCollection.Add(item);
				}
			}
			return filteredCollection;
		}

		/// <summary>
		/// Sorts the InnerList by the specified property name and 
		/// direction.
		/// </summary>
		/// <param name="property"></param>
		/// <returns></returns>
		public SiteCollection SortBy(string property)
		{
			// Ascending is the default direction.
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts this collection in place and returns it, not a copy. Any indexes a caller stored
		/// earlier become stale.
		/// </summary>
		public SiteCollection SortBy(string property, SortDirection sortDirection)
		{
			// ObjectPropertyComparer works by property name, so the name must match a readable
			// member of Site.
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
			{
				// Descending is produced by reversing the ascending result. Items with equal keys
				// therefore come out in the reverse of their ascending order.
				InnerList.Reverse();
			}
			// The cast succeeds only when the runtime type is SiteCollection. A different subclass
			// of this template would throw InvalidCastException here.
			return (SiteCollection)this;
		}

		/// <summary>
		/// Returns the first object of the
		/// collection that matches the given parameters.
		/// </summary>
		/// <param name="property">Name of property to search</param>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindBy(string property, object searchValue)
		{
			// Same default comparison as FilterBy.
			return FindBy(property, searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns the first object of the
		/// collection that matches the given parameters.
		/// </summary>
		/// <param name="property">Name of property to search</param>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindBy(string property, object searchValue, CompareType comparer)
		{
			// Returns the first match in the current list order. A prior SortBy changes which of
			// several matching items is returned.
			foreach (Site item in List)
			{
				if (Match(comparer, item[property], searchValue))
				{
					return item;
				}
			}

			// Returns null when the collection is empty or nothing matches, so callers must check
			// the result before using it.
			return null;

		}

		/// <summary>
		/// Addobject to the end of the collection
		/// </summary>
		/// <param name="newSite">object to add</param>
		/// <returns>The index at which the value has been added</returns>
		public int Add(Site newSite)
		{
			// Returns the zero-based position of the new item. Duplicates are not checked, so the
			// same Site can be added twice.
			return List.Add(newSite);
		}
	

		/// <summary>
		/// Find by SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindBySiteID (int  searchValue)
		{
			return FindBySiteID (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindBySiteID (int  searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// Compares the int SiteID property directly instead of going through the
					// string indexer.
					if (Match(comparer, item.SiteID, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindBySiteID (string searchValue)
		{
			// int.Parse throws on null, on non-numeric text and on values outside the Int32 range.
			// These failures happen before any item is examined.
			return FindBySiteID (int.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindBySiteID (string searchValue, CompareType comparer)
		{
			// Parses first, then applies the caller's comparison.
			return FindBySiteID (int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByProjectID (SqlInt32 searchValue)
		{
			return FindByProjectID (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByProjectID (SqlInt32 searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// ProjectID is a SqlInt32 and can hold SQL NULL. How a null matches is decided
					// by Match and the chosen CompareType.
					if (Match(comparer, item.ProjectID, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByProjectID (string searchValue)
		{
			// SqlInt32.Parse throws on text that is not an Int32. A parsed value is never SQL
			// NULL, so this overload cannot search for NULL.
			return FindByProjectID (SqlInt32.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByProjectID (string searchValue, CompareType comparer)
		{
			return FindByProjectID (SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by SiteName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindBySiteName (string searchValue)
		{
			return FindBySiteName (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by SiteName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindBySiteName (string searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// String comparison behaviour, including case and null handling, comes from
					// Match with the given CompareType.
					if (Match(comparer, item.SiteName, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by Creator
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByCreator (string searchValue)
		{
			return FindByCreator (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by Creator
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByCreator (string searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					if (Match(comparer, item.Creator, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByCreationDateTime (SqlDateTime searchValue)
		{
			return FindByCreationDateTime (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByCreationDateTime (SqlDateTime searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// SqlDateTime matching compares full date and time values, not only the date.
					if (Match(comparer, item.CreationDateTime, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByCreationDateTime (string searchValue)
		{
			// SqlDateTime.Parse throws on unparsable text and on dates outside the SqlDateTime
			// range (years 1753 to 9999). Parsing follows the current culture's date format.
			return FindByCreationDateTime (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByCreationDateTime (string searchValue, CompareType comparer)
		{
			return FindByCreationDateTime (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByCompletionDateTime (SqlDateTime searchValue)
		{
			return FindByCompletionDateTime (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByCompletionDateTime (SqlDateTime searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// CompletionDateTime can be SQL NULL for sites that have no completion value.
					if (Match(comparer, item.CompletionDateTime, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByCompletionDateTime (string searchValue)
		{
			// Same parsing and range rules as the CreationDateTime string overload.
			return FindByCompletionDateTime (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByCompletionDateTime (string searchValue, CompareType comparer)
		{
			return FindByCompletionDateTime (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by LastMaintUser
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByLastMaintUser (string searchValue)
		{
			return FindByLastMaintUser (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by LastMaintUser
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByLastMaintUser (string searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					if (Match(comparer, item.LastMaintUser, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByLastMaintDate (SqlDateTime searchValue)
		{
			return FindByLastMaintDate (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByLastMaintDate (SqlDateTime searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					if (Match(comparer, item.LastMaintDate, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByLastMaintDate (string searchValue)
		{
			// Same parsing and range rules as the other SqlDateTime string overloads.
			return FindByLastMaintDate (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByLastMaintDate (string searchValue, CompareType comparer)
		{
			return FindByLastMaintDate (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by Status
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByStatus (string searchValue)
		{
			return FindByStatus (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by Status
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByStatus (string searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					if (Match(comparer, item.Status, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by Notes
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByNotes (string searchValue)
		{
			return FindByNotes (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by Notes
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByNotes (string searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					if (Match(comparer, item.Notes, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByVersion (SqlInt32 searchValue)
		{
			return FindByVersion (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByVersion (SqlInt32 searchValue, CompareType comparer)
		{
				foreach (Site item in List)
				{
					// Version is a SqlInt32 and follows the same null handling as ProjectID.
					if (Match(comparer, item.Version, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public Site FindByVersion (string searchValue)
		{
			// SqlInt32.Parse throws on text that is not an Int32.
			return FindByVersion (SqlInt32.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public Site FindByVersion (string searchValue, CompareType comparer)
		{
			return FindByVersion (SqlInt32.Parse(searchValue), comparer);
		}


	#endregion
	#region FilterBy Methods



		/// <summary>
		/// Returns a new collection based on SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteID (int  searchValue)
		{
			return FilterBySiteID (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteID (int  searchValue, CompareType comparer)
		{
			// A new collection is built, so this collection's contents and order stay unchanged.
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.SiteID, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			// The result inherits this collection's Parent, so it stays attached to the same owner
			// as its source.
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteID (string searchValue)
		{
			// int.Parse throws on null, on non-numeric text or on overflow, so no collection is
			// created.
			return FilterBySiteID (int.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on SiteID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteID (string searchValue, CompareType comparer)
		{
			return FilterBySiteID (int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByProjectID (SqlInt32 searchValue)
		{
			return FilterByProjectID (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByProjectID (SqlInt32 searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.ProjectID, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			// Parent is copied, as in every typed FilterByX method.
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByProjectID (string searchValue)
		{
			// SqlInt32.Parse cannot produce SQL NULL, so this overload cannot filter for a null
			// ProjectID.
			return FilterByProjectID (SqlInt32.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on ProjectID
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByProjectID (string searchValue, CompareType comparer)
		{
			return FilterByProjectID (SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on SiteName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteName (string searchValue)
		{
			return FilterBySiteName (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on SiteName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterBySiteName (string searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.SiteName, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on Creator
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreator (string searchValue)
		{
			return FilterByCreator (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on Creator
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreator (string searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.Creator, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreationDateTime (SqlDateTime searchValue)
		{
			return FilterByCreationDateTime (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreationDateTime (SqlDateTime searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.CreationDateTime, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreationDateTime (string searchValue)
		{
			// SqlDateTime.Parse throws outside years 1753 to 9999 and follows the current
			// culture's date format.
			return FilterByCreationDateTime (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on CreationDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCreationDateTime (string searchValue, CompareType comparer)
		{
			return FilterByCreationDateTime (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCompletionDateTime (SqlDateTime searchValue)
		{
			return FilterByCompletionDateTime (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCompletionDateTime (SqlDateTime searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.CompletionDateTime, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCompletionDateTime (string searchValue)
		{
			return FilterByCompletionDateTime (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on CompletionDateTime
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByCompletionDateTime (string searchValue, CompareType comparer)
		{
			return FilterByCompletionDateTime (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on LastMaintUser
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintUser (string searchValue)
		{
			return FilterByLastMaintUser (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on LastMaintUser
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintUser (string searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.LastMaintUser, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintDate (SqlDateTime searchValue)
		{
			return FilterByLastMaintDate (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintDate (SqlDateTime searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.LastMaintDate, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintDate (string searchValue)
		{
			return FilterByLastMaintDate (SqlDateTime.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on LastMaintDate
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByLastMaintDate (string searchValue, CompareType comparer)
		{
			return FilterByLastMaintDate (SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on Status
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByStatus (string searchValue)
		{
			return FilterByStatus (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on Status
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByStatus (string searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.Status, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on Notes
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByNotes (string searchValue)
		{
			return FilterByNotes (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on Notes
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByNotes (string searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.Notes, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByVersion (SqlInt32 searchValue)
		{
			return FilterByVersion (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByVersion (SqlInt32 searchValue, CompareType comparer)
		{
			SiteCollection filteredCollection = new SiteCollection();
				
			foreach (Site item in List)
			{
				if (Match(comparer, item.Version, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByVersion (string searchValue)
		{
			// Parsing throws on text that is not an Int32.
			return FilterByVersion (SqlInt32.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on Version
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection FilterByVersion (string searchValue, CompareType comparer)
		{
			return FilterByVersion (SqlInt32.Parse(searchValue), comparer);
		}
		#endregion

		#region SortBy Methods

		/// <summary>
		/// Sort this collection by SiteID
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortBySiteID (SortDirection sortDirection)
		{
			// The property name is written as a literal, so it must be renamed if the Site member
			// is renamed. The sort is done in place.
			InnerList.Sort(new ObjectPropertyComparer("SiteID"));
			if(sortDirection == SortDirection.Descending)
			{
				// Descending reverses the ascending sort, so ties also come out reversed.
				InnerList.Reverse();
			}
			// The cast requires the runtime type to be SiteCollection.
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by ProjectID
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByProjectID (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProjectID"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by SiteName
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortBySiteName (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("SiteName"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by Creator
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByCreator (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Creator"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by CreationDateTime
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByCreationDateTime (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("CreationDateTime"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by CompletionDateTime
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByCompletionDateTime (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("CompletionDateTime"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by LastMaintUser
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByLastMaintUser (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by LastMaintDate
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByLastMaintDate (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by Status
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByStatus (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Status"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by Notes
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByNotes (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Notes"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}

		/// <summary>
		/// Sort this collection by Version
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteCollection</returns>
		public SiteCollection SortByVersion (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Version"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteCollection)this;
		}
		#endregion
	}
}
