/*
 * Holds JobLocation records as a strongly typed collection over OrmLib's CollectionTemplate,
 * looked up, filtered or sorted by JobLocationID, by JobLocationName or by any property named at
 * run time. Find methods return the first item the base Match accepts, or null. Filter methods
 * gather every accepted item into a new JobLocationCollection, and the per-column ones also copy
 * Parent. Sort methods reorder InnerList ascending, reverse it for Descending, and return this
 * instance cast to JobLocationCollection.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
  ///  <summary>
  ///  This class is a generic OrmLib template.
  ///  It gets inherited into the concrete <c>JobLocationCollection</c> class.
  ///  If your business class needs custom business methods, put them in the concrete class.
  ///  However, you should not need to modify this class,
  ///  since it gets regenerated periodically, and your modifications will get overwritten.
  ///  
  /// Strongly Typed Collection of JobLocation
  /// </summary>
  [TypedCollection(typeof(JobLocation))]
        
  public abstract class JobLocationCollectionOrmTemplate : CollectionTemplate
  {


    

    public JobLocationCollectionOrmTemplate() : base(typeof(JobLocation))
    {}

        /// <summary>
        /// Reads cast to JobLocation, so an element of any other type in List throws
        /// InvalidCastException.
        /// </summary>
        public JobLocation this[int index]
        {
            get { return (JobLocation) List[index]; }
            // Writes by position are refused for every index; Add is the only way in.
            set { throw new System.NotSupportedException("Please use the Add() method."); }
        }


        public JobLocationCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Reads the property named at run time from each item and keeps every accepted one. The
        /// new collection shares the item objects and is empty, not null, when nothing matches.
        /// </summary>
        public JobLocationCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            JobLocationCollection ret = new JobLocationCollection();

            foreach (JobLocation item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    ret.Add(item);
                }
            }

            // Parent is not copied here, unlike FilterByJobLocationID and FilterByJobLocationName.
            return ret;
        }



        public JobLocationCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        }


        /// <summary>
        /// Sorts this collection in place, ascending, then reverses for Descending. Example: 3, 1,
        /// 2 becomes 1, 2, 3, or 3, 2, 1.
        /// </summary>
        public JobLocationCollection SortBy(string property, SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer(property));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            // The cast throws InvalidCastException unless the runtime object is a
            // JobLocationCollection.
            return (MimeRia.Infrastructure.JalriTo.JobLocationCollection)this;
            }


        public JobLocation FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Returns the earliest accepted item in list order, or null on an empty list or when
        /// nothing is accepted.
        /// </summary>
        public JobLocation FindBy(string property, object searchValue, CompareType comparer)
        {
            foreach (JobLocation item in List)
            {
                if (Match(comparer, item[property], searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public int Add(JobLocation newJobLocation)
        {
            // Appends and returns the index the item was given.
            return List.Add(newJobLocation);
        }


        public JobLocation FindByJobLocationID(int searchValue)
        {
            return FindByJobLocationID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Reads JobLocationID directly, so a renamed property is caught at compile time.
        /// </summary>
        public JobLocation FindByJobLocationID(int searchValue, CompareType comparer)
        {
            foreach(JobLocation item in List)
            {
                if (Match(comparer, item.JobLocationID, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public JobLocation FindByJobLocationID(string searchValue)
        {
            // int.Parse throws on non-numeric, null or out-of-range text before any search runs.
            return FindByJobLocationID(int.Parse(searchValue), CompareType.Equals);
        }


        public JobLocation FindByJobLocationID(string searchValue, CompareType comparer)
        {
            return FindByJobLocationID(int.Parse(searchValue), comparer);
        }


        public JobLocation FindByJobLocationName(string searchValue)
        {
            return FindByJobLocationName(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// JobLocationName is compared as a string with no parsing.
        /// </summary>
        public JobLocation FindByJobLocationName(string searchValue, CompareType comparer)
        {
            foreach(JobLocation item in List)
            {
                if (Match(comparer, item.JobLocationName, searchValue))
                {
                    return item;
                }
            }

            return null;
        }


        public JobLocationCollection FilterByJobLocationID(int searchValue)
        {
            return FilterByJobLocationID(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Keeps every accepted item instead of stopping at the first, as FindByJobLocationID does.
        /// </summary>
        public JobLocationCollection FilterByJobLocationID(int searchValue, CompareType comparer)
        {
            JobLocationCollection ret = new JobLocationCollection();
            
            foreach(JobLocation item in List)
            {
                if (Match(comparer, item.JobLocationID, searchValue))
                {
                    ret.Add(item);
                }
            }

            // The subset takes over this collection's Parent.
            ret.Parent = Parent;
            return ret;
        }


        public JobLocationCollection FilterByJobLocationID(string searchValue)
        {
            return FilterByJobLocationID(int.Parse(searchValue), CompareType.Equals);
        }


        public JobLocationCollection FilterByJobLocationID(string searchValue, CompareType comparer)
        {
            // Parses with int.Parse, then delegates with the given comparer.
            return FilterByJobLocationID(int.Parse(searchValue), comparer);
        }


        public JobLocationCollection FilterByJobLocationName(string searchValue)
        {
            return FilterByJobLocationName(searchValue, CompareType.Equals);
        }


        /// <summary>
        /// Collects all items whose JobLocationName is accepted, then copies Parent.
        /// </summary>
        public JobLocationCollection FilterByJobLocationName(string searchValue, CompareType comparer)
        {
            JobLocationCollection ret = new JobLocationCollection();
            
            foreach(JobLocation item in List)
            {
                if (Match(comparer, item.JobLocationName, searchValue))
                {
                    ret.Add(item);
                }
            }

            ret.Parent = Parent;
            return ret;
        }


        /// <summary>
        /// The property is named by a string literal, so a rename is not checked by the compiler;
        /// there is no overload that defaults the direction.
        /// </summary>
        public JobLocationCollection SortByJobLocationID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("JobLocationID"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.JobLocationCollection)this;
            }


        public JobLocationCollection SortByJobLocationName(SortDirection sortDirection)
        {
            // Sorts in place by JobLocationName and reverses for Descending.
            InnerList.Sort(new ObjectPropertyComparer("JobLocationName"));
            if (sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (MimeRia.Infrastructure.JalriTo.JobLocationCollection)this;
            }



  }


}
