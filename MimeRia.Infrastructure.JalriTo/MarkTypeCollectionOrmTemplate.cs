/*
 * Adds typed lookups, filters and in-place sorts for MarkType items to CollectionTemplate, using
 * one pattern for MarkTypeID, PropertyMarkType and SortOrder. Each search walks List in its
 * current order and passes the item's value, the search value and a CompareType to Match. Find
 * returns the first hit or null, and Filter gathers every hit into a new MarkTypeCollection.
 * Overloads without a comparer use CompareType.Equal, and string overloads parse their text before
 * delegating, with SortOrder handled as SqlInt32 rather than int.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;
namespace MimeRia.Infrastructure.JalriTo
{
	[TypedCollectionAttribute(typeof(MarkType))]
	public abstract class MarkTypeCollectionOrmTemplate : CollectionTemplate
	{
		#region constructor
		/// <summary>
		/// Passes MarkType to CollectionTemplate as the element type; the methods below build and
		/// cast to the concrete MarkTypeCollection.
		/// </summary>
		public MarkTypeCollectionOrmTemplate():
			base(typeof(MarkType))
		{
			}
		#endregion constructor
		#region default member
		public MarkType this[int index]
		{
				get { return (MarkType)List[index]; }
				// Assigning through the indexer always throws NotSupportedException; items are
				// appended with Add.
				set { throw new NotSupportedException("Please use the Add() method."); }
			}		
		#endregion default member
		#region Find and Filter Methods
			public MarkTypeCollection FilterBy(string property, object searchValue)
			{
				return FilterBy(property,searchValue,CompareType.Equal);
			}

			/// <summary>
			/// Resolves the property per item through the item's string indexer, so an unknown name
			/// fails only at run time. The result keeps its default Parent, unlike the
			/// property-specific filters, which copy it.
			/// </summary>
			public MarkTypeCollection FilterBy(string property, object searchValue, CompareType comparer)
			{
				MarkTypeCollection collection = new MarkTypeCollection();
			
			foreach(MarkType item in List)
			{
				if(Match(comparer,item[property],searchValue))
				{
					collection.Add(item);
				}
			}
			return collection;
			}
			public MarkTypeCollection SortBy(string property)
			{ 
				return SortBy(property, SortDirection.Ascending);
			}		

			/// <summary>
			/// Sorts ascending and reverses for Descending, so items with equal keys come out in
			/// the reverse of their ascending order. The cast throws InvalidCastException unless
			/// this instance is a MarkTypeCollection.
			/// </summary>
			public MarkTypeCollection SortBy(string property, SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer(property));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkTypeCollection)this;
			}

			public MarkType FindBy(string property, object searchValue)
			{
				return FindBy(property,searchValue,CompareType.Equal);
			}

			/// <summary>
			/// The loop returns the first item in current order that matches, so a prior sort
			/// decides which duplicate is found; an empty list gives null.
			/// </summary>
			public MarkType FindBy(string property, object searchValue, CompareType comparer)
			{			
				foreach(MarkType item in List)
				{
					if(Match(comparer,item[property],searchValue))
					{
						return  item;
					}
				}
				return null;
			}


		#endregion

		#region public Add member	
			public int Add(MarkType newMarkType)
			{
				return List.Add(newMarkType);
			}
		#endregion	

		#region  Find and Filter Property Methods	
			
			public MarkType FindByMarkTypeID(int searchValue)
			{
				return FindByMarkTypeID(searchValue,CompareType.Equal);
			}

			public MarkType FindByMarkTypeID(int searchValue, CompareType comparer)
			{			
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.MarkTypeID,searchValue))
					{
						return  item;
					}
				}
				return null;
			}
			/// <summary>
			/// int.Parse turns "7" into 7, but throws on null, non-numeric text or values outside
			/// Int32.
			/// </summary>
			public MarkType FindByMarkTypeID(string searchValue)
			{
				return FindByMarkTypeID(int.Parse(searchValue),CompareType.Equal);
			}

			public MarkType FindByMarkTypeID(string searchValue, CompareType comparer)
			{	
				return FindByMarkTypeID(int.Parse(searchValue),comparer);
			}
			
			public MarkType FindByPropertyMarkType(string searchValue)
			{
				return FindByPropertyMarkType(searchValue,CompareType.Equal);
			}

			public MarkType FindByPropertyMarkType(string searchValue, CompareType comparer)
			{			
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.PropertyMarkType,searchValue))
					{
						return  item;
					}
				}
				return null;
			}
			/// <summary>
			/// SortOrder is a SqlInt32, so the search value reaches Match as a SqlInt32 and not as
			/// an int.
			/// </summary>
			public MarkType FindBySortOrder(SqlInt32 searchValue)
			{
				return FindBySortOrder(searchValue,CompareType.Equal);
			}

			public MarkType FindBySortOrder(SqlInt32 searchValue, CompareType comparer)
			{			
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.SortOrder,searchValue))
					{
						return  item;
					}
				}
				return null;
			}
			public MarkType FindBySortOrder(string searchValue)
			{
				// SqlInt32.Parse turns text such as "3" into a SqlInt32 and throws on text it
				// cannot read or on values outside the Int32 range.
				return FindBySortOrder(SqlInt32.Parse(searchValue),CompareType.Equal);
			}

			public MarkType FindBySortOrder(string searchValue, CompareType comparer)
			{	
				return FindBySortOrder(SqlInt32.Parse(searchValue),comparer);
			}
			
			public MarkTypeCollection FilterByMarkTypeID(int searchValue)
			{
				return FilterByMarkTypeID(searchValue,CompareType.Equal);
			}

			public MarkTypeCollection FilterByMarkTypeID(int searchValue, CompareType comparer)
			{
				MarkTypeCollection collection = new MarkTypeCollection();
							
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.MarkTypeID,searchValue))
					{
						collection.Add(item);
					}
				}
				// Copies this collection's Parent onto the filtered subset.
				collection.Parent=Parent;
				return collection;
			}
			public MarkTypeCollection FilterByMarkTypeID(string searchValue)
			{
				return FilterByMarkTypeID(int.Parse(searchValue),CompareType.Equal);
			}

			public MarkTypeCollection FilterByMarkTypeID(string searchValue, CompareType comparer)
			{			
				return FilterByMarkTypeID(int.Parse(searchValue),comparer);
			}
			
			public MarkTypeCollection FilterByPropertyMarkType(string searchValue)
			{
				return FilterByPropertyMarkType(searchValue,CompareType.Equal);
			}

			public MarkTypeCollection FilterByPropertyMarkType(string searchValue, CompareType comparer)
			{
				MarkTypeCollection collection = new MarkTypeCollection();
							
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.PropertyMarkType,searchValue))
					{
						collection.Add(item);
					}
				}
				collection.Parent=Parent;
				return collection;
			}
			public MarkTypeCollection FilterBySortOrder(SqlInt32 searchValue)
			{
				return FilterBySortOrder(searchValue,CompareType.Equal);
			}

			public MarkTypeCollection FilterBySortOrder(SqlInt32 searchValue, CompareType comparer)
			{
				MarkTypeCollection collection = new MarkTypeCollection();
							
				foreach(MarkType item in List)
				{
					if(Match(comparer,item.SortOrder,searchValue))
					{
						collection.Add(item);
					}
				}
				collection.Parent=Parent;
				return collection;
			}
			public MarkTypeCollection FilterBySortOrder(string searchValue)
			{
				return FilterBySortOrder(SqlInt32.Parse(searchValue),CompareType.Equal);
			}

			public MarkTypeCollection FilterBySortOrder(string searchValue, CompareType comparer)
			{			
				return FilterBySortOrder(SqlInt32.Parse(searchValue),comparer);
			}
			
			/// <summary>
			/// Mutates and returns this same instance rather than a copy, so every other reference
			/// to the collection sees the new order.
			/// </summary>
			public MarkTypeCollection SortByMarkTypeID(SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer("MarkTypeID"));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkTypeCollection)this;
			}
			public MarkTypeCollection SortByPropertyMarkType(SortDirection sortDirection)
			{
				InnerList.Sort(new ObjectPropertyComparer("PropertyMarkType"));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkTypeCollection)this;
			}
			public MarkTypeCollection SortBySortOrder(SortDirection sortDirection)
			{
				// The comparer receives only the property name as a string, so renaming SortOrder
				// would not be caught at compile time.
				InnerList.Sort(new ObjectPropertyComparer("SortOrder"));
				if(sortDirection==SortDirection.Descending)InnerList.Reverse();
				return (MarkTypeCollection)this;
			}
		#endregion				
	}
}
