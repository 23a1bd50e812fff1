namespace MimeRia.Infrastructure.JalriTo
{
	#region Using Directives

	using System;
	using System.Data.SqlClient;
	using System.Data.SqlTypes;

	using OrmLib;

	#endregion

	
	/// <summary>
	/// Typed view over CollectionTemplate for SiteSeq records. It follows the same rules as the
	/// Site collection: items are appended only through Add.
	/// </summary>
	[TypedCollectionAttribute(typeof(SiteSeq))]
	public abstract class SiteSeqCollectionOrmTemplate : CollectionTemplate
	{

		#region Constructor

		/// <summary>
		/// Passes the item type to the base so that it knows which record type this collection
		/// holds.
		/// </summary>
		public SiteSeqCollectionOrmTemplate() : base(typeof(SiteSeq)) { }


		#endregion

		#region Indexer property

		public SiteSeq this[int index]
		{
			get
			{
				// The cast requires every stored item to be a SiteSeq.
				return (SiteSeq)List[index];
			}
			set
			{
				// Assigning by index always throws. Use Add instead.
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
		public SiteSeqCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// The property is looked up by name through the item indexer. Unlike FilterBysequence and
		/// FilterByDummyName, this overload does not copy Parent to the result.
		/// </summary>
		public SiteSeqCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			SiteSeqCollection filteredCollection = new SiteSeqCollection();
			// The result keeps the source order. No match gives an empty collection, not null.
			foreach (SiteSeq item in List)
			{
				if (Match(comparer, item[property], searchValue))
				{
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
		public SiteSeqCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		public SiteSeqCollection SortBy(string property, SortDirection sortDirection)
		{
			// Sorts in place and returns this collection. Stored indexes become stale after
			// sorting.
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.Descending)
			{
				// Descending is the reversed ascending order, and ties are reversed as well.
				InnerList.Reverse();
			}
			// The cast succeeds only when the runtime type is SiteSeqCollection.
			return (SiteSeqCollection)this;
		}

		/// <summary>
		/// Returns the first object of the
		/// collection that matches the given parameters.
		/// </summary>
		/// <param name="property">Name of property to search</param>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public SiteSeq FindBy(string property, object searchValue)
		{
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
		public SiteSeq FindBy(string property, object searchValue, CompareType comparer)
		{
			// Returns the first match in the current order, which depends on any prior sort.
			foreach (SiteSeq item in List)
			{
				if (Match(comparer, item[property], searchValue))
				{
					return item;
				}
			}

			// Returns null for an empty collection or when nothing matches.
			return null;

		}

		/// <summary>
		/// Add objectSiteSeq to the end of the collection
		/// </summary>
		/// <param name="newSiteSeq">objectSiteSeq to add</param>
		/// <returns>The index at which the value has been added</returns>
		public int Add(SiteSeq newSiteSeq)
		{
			// Returns the index of the new item. Duplicates are not rejected.
			return List.Add(newSiteSeq);
		}
		/// <summary>
		/// Find by sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public SiteSeq FindBysequence (int  searchValue)
		{
			return FindBysequence (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public SiteSeq FindBysequence (int  searchValue, CompareType comparer)
		{
				foreach (SiteSeq item in List)
				{
					if (Match(comparer, item.sequence, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}

		/// <summary>
		/// Find by sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public SiteSeq FindBysequence (string searchValue)
		{
			// int.Parse throws on null, on non-numeric text or on overflow.
			return FindBysequence (int.Parse(searchValue), CompareType.EqualToIfNotNull);
			
		}

		/// <summary>
		/// Find by sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public SiteSeq FindBysequence (string searchValue, CompareType comparer)
		{
			return FindBysequence (int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Find by DummyName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns></returns>
		public SiteSeq FindByDummyName (string searchValue)
		{
			return FindByDummyName (searchValue, CompareType.EqualToIfNotNull);			
		}

		/// <summary>
		/// Find by DummyName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns></returns>
		public SiteSeq FindByDummyName (string searchValue, CompareType comparer)
		{
				foreach (SiteSeq item in List)
				{
					if (Match(comparer, item.DummyName, searchValue))
					{
						return item;
					}
				}

				return null;
			
		}


	#endregion
	#region FilterBy Methods



		/// <summary>
		/// Returns a new collection based on sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterBysequence (int  searchValue)
		{
			return FilterBysequence (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterBysequence (int  searchValue, CompareType comparer)
		{
			// Builds a new collection that shares the same SiteSeq objects with this one.
			SiteSeqCollection filteredCollection = new SiteSeqCollection();
				
			foreach (SiteSeq item in List)
			{
				if (Match(comparer, item.sequence, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			// The result inherits this collection's Parent.
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}

		/// <summary>
		/// Returns a new collection based on sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterBysequence (string searchValue)
		{
			return FilterBysequence (int.Parse(searchValue), CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on sequence
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterBysequence (string searchValue, CompareType comparer)
		{
			return FilterBysequence (int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Returns a new collection based on DummyName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterByDummyName (string searchValue)
		{
			return FilterByDummyName (searchValue, CompareType.EqualToIfNotNull);
		}

		/// <summary>
		/// Returns a new collection based on DummyName
		/// </summary>
		/// <param name="searchValue">Value to search for</param>
		/// <param name="comparer"></param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection FilterByDummyName (string searchValue, CompareType comparer)
		{
			SiteSeqCollection filteredCollection = new SiteSeqCollection();
				
			foreach (SiteSeq item in List)
			{
				if (Match(comparer, item.DummyName, searchValue))
				{
					filteredCollection.Add(item);
				}
			}
			filteredCollection.Parent = Parent;
			return filteredCollection;
		}
		#endregion

		#region SortBy Methods

		/// <summary>
		/// Sort this collection by sequence
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection SortBysequence (SortDirection sortDirection)
		{
			// The literal "sequence" must match the member name exactly, including its lower-case
			// first letter.
			InnerList.Sort(new ObjectPropertyComparer("sequence"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteSeqCollection)this;
		}

		/// <summary>
		/// Sort this collection by DummyName
		/// </summary>
		/// <param name="sortDirection"></param>
		/// <returns>SiteSeqCollection</returns>
		public SiteSeqCollection SortByDummyName (SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("DummyName"));
			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}
			return (SiteSeqCollection)this;
		}
		#endregion
	}
}
