/*
 * Gives a typed, in-memory list of Location entities over the OrmLib collection base. Find methods
 * return the first member Match accepts, or null. Filters build a new LocationCollection. Sorts
 * reorder this list in place and return it. Column-specific methods cover LocationID, an int that
 * string overloads parse first, and PropertyLocation, a string compared as given.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
    using System.Data.SqlTypes;
    using OrmLib;
    using System.Xml.Serialization;

	[Serializable]
	[TypedCollection(typeof(Location))]
	public abstract class LocationCollectionOrmTemplate : CollectionTemplate
	{
		public LocationCollectionOrmTemplate() : base(typeof(Location))
		{
		}
	
		/// <summary>
		/// Reading casts the stored object to Location; any assignment throws
		/// NotSupportedException, so items go in through Add.
		/// </summary>
		public Location this[int index]
		{
			get { return (Location) List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		
		public LocationCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equals);
		}

		/// <summary>
		/// Returns members in original order whose named property Match accepts; it does not copy
		/// Parent onto the result, unlike FilterByLocationID and FilterByPropertyLocation, and an
		/// empty source yields an empty collection.
		/// </summary>
		public LocationCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			LocationCollection result = new LocationCollection();
			foreach (Location member in List)
			{
				if(Match(comparer, member[property], searchValue))
				{
					result.Add(member);
				}
			}

			return result;
		}

		public LocationCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}
		
		/// <summary>
		/// Reorders this collection in place; Descending reverses the ascending order, so
		/// LocationID values 5, 2, 9 become 2, 5, 9 and then 9, 5, 2.
		/// </summary>
		public LocationCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));

			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}

			// Valid because the concrete instance is a LocationCollection; any other subclass of
			// this template would throw InvalidCastException here.
			return (LocationCollection) this;
		}

		public Location FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Stops at the first accepted member in list order; returns null for an empty list or no
		/// match.
		/// </summary>
		public Location FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (Location member in List)
			{
				if(Match(comparer, member[property], searchValue))
				{
					return member;
				}
			}

			return null;
		}

		public int Add(Location newLocation)
		{
			return List.Add(newLocation);
		}

        public Location FindByLocationID(int searchValue)
           
        {
            return FindByLocationID(searchValue, CompareType.Equals);
        }

        public Location FindByLocationID(int searchValue, CompareType comparer)
        {
            foreach (Location member in List)
            {
                if (Match(comparer, member.LocationID, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        /// <summary>
        /// Int32.Parse throws on null, non-numeric or out-of-range text before the scan starts.
        /// </summary>
        public Location FindByLocationID(string searchValue)
        {
            return FindByLocationID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public Location FindByLocationID(string searchValue, CompareType comparer)
        {
            return FindByLocationID(Int32.Parse(searchValue), comparer);
        }
                public Location FindByPropertyLocation(string searchValue)
        {
            return FindByPropertyLocation(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// PropertyLocation is already a string, so it has no parsing overload; searchValue goes to
        /// Match as given, and how null or case differences compare is left to Match.
        /// </summary>
        public Location FindByPropertyLocation(string searchValue, CompareType comparer)
        {
            foreach (Location member in List)
            {
                if (Match(comparer, member.PropertyLocation, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        public LocationCollection FilterByLocationID(int searchValue)
        {
            return FilterByLocationID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Collects every member whose LocationID Match accepts into a new collection, then copies
        /// this collection's Parent onto it.
        /// </summary>
        public LocationCollection FilterByLocationID(int searchValue, CompareType comparer)
        {
            LocationCollection result = new LocationCollection();
            foreach (Location member in List)
            {
                if (Match(comparer, member.LocationID, searchValue))
                {
                    result.Add(member);
                }
            }

            result.Parent = Parent;
            return result;
        }

         public LocationCollection FilterByLocationID(string searchValue)
        {
            return FilterByLocationID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public LocationCollection FilterByLocationID(string searchValue, CompareType comparer)
        {
            return FilterByLocationID(Int32.Parse(searchValue), comparer);
        }
                public LocationCollection FilterByPropertyLocation(string searchValue)
        {
            return FilterByPropertyLocation(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Same filter-and-copy-Parent pattern on PropertyLocation; the result keeps the source's
        /// member order.
        /// </summary>
        public LocationCollection FilterByPropertyLocation(string searchValue, CompareType comparer)
        {
            LocationCollection result = new LocationCollection();
            foreach (Location member in List)
            {
                if (Match(comparer, member.PropertyLocation, searchValue))
                {
                    result.Add(member);
                }
            }

            result.Parent = Parent;
            return result;
        }

        public LocationCollection SortByLocationID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("LocationID"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (LocationCollection) this;
        }
        
        /// <summary>
        /// Sorts on the literal name "PropertyLocation", which has to track the property's actual
        /// name, since the compiler does not check it.
        /// </summary>
        public LocationCollection SortByPropertyLocation(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("PropertyLocation"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (LocationCollection) this;
        }
    }
}
