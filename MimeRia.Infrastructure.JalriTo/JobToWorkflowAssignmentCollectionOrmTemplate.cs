/*
 * Gives a typed, in-memory list of JobToWorkflowAssignment entities on top of the OrmLib
 * collection base, with lookup, filtering and sorting by property. Find methods scan List in order
 * and return the first member that Match accepts, or null. Filter methods copy every accepted
 * member into a new JobToWorkflowAssignmentCollection, leaving the source untouched. Sort methods
 * reorder InnerList in place and return this same instance. Each by-column method has overloads
 * that default the comparison to Equals or that parse a string into the column's type before
 * delegating, and the indexer setter throws, so items go in through Add.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
    using System.Data.SqlTypes;
    using OrmLib;
    using System.Xml.Serialization;

	/// <summary>
	/// Abstract base that holds all the behaviour; the concrete JobToWorkflowAssignmentCollection
	/// adds only a constructor, and the methods here both create and cast to that subclass, so the
	/// template and subclass have to stay paired.
	/// </summary>
	[Serializable]
	[TypedCollection(typeof(JobToWorkflowAssignment))]
	public abstract class JobToWorkflowAssignmentCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Hands JobToWorkflowAssignment to the base constructor as the element type, matching the
		/// type named in the TypedCollection attribute above.
		/// </summary>
		public JobToWorkflowAssignmentCollectionOrmTemplate() : base(typeof(JobToWorkflowAssignment))
		{
		}
	
		/// <summary>
		/// Reading casts the stored object back to JobToWorkflowAssignment; assigning is refused
		/// outright, so a position can never be overwritten through this indexer.
		/// </summary>
		public JobToWorkflowAssignment this[int index]
		{
			get { return (JobToWorkflowAssignment) List[index]; }
			// Throws on every assignment, including assigning the same item back; new items are
			// appended with Add instead.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		
		/// <summary>
		/// Equality shortcut for the three-argument FilterBy.
		/// </summary>
		public JobToWorkflowAssignmentCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equals);
		}

		/// <summary>
		/// Reads the named property from each member through the entity's string indexer and passes
		/// that value first and searchValue second to Match. Accepted members go into a fresh
		/// collection in their original order. Unlike the FilterBy&lt;Column&gt; methods below,
		/// this one does not copy Parent onto the result. An empty source or no match yields an
		/// empty collection, not null.
		/// </summary>
		public JobToWorkflowAssignmentCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			JobToWorkflowAssignmentCollection result = new JobToWorkflowAssignmentCollection();
			foreach (JobToWorkflowAssignment member in List)
			{
				if(Match(comparer, member[property], searchValue))
				{
					result.Add(member);
				}
			}

			return result;
		}

		/// <summary>
		/// Ascending is the default direction.
		/// </summary>
		public JobToWorkflowAssignmentCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}
		
		/// <summary>
		/// Sorts this collection itself, not a copy, using ObjectPropertyComparer on the named
		/// property. Descending order comes from sorting ascending and then reversing, e.g. values
		/// 3, 1, 2 become 1, 2, 3 and then 3, 2, 1. Because a filter returns a new collection,
		/// FilterBy(...).SortBy(...) reorders only the filtered result and leaves the source order
		/// alone.
		/// </summary>
		public JobToWorkflowAssignmentCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));

			if(sortDirection == SortDirection.Descending)
			{
				InnerList.Reverse();
			}

			// The cast succeeds because the concrete instance is a
			// JobToWorkflowAssignmentCollection; an instance of any other subclass of this
			// template would raise InvalidCastException here.
			return (JobToWorkflowAssignmentCollection) this;
		}

		public JobToWorkflowAssignment FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equals);
		}
		
		/// <summary>
		/// Linear scan in list order. It returns the first accepted member, so later duplicates are
		/// never reached. It returns null for an empty list or when nothing matches, which callers
		/// must check before use.
		/// </summary>
		public JobToWorkflowAssignment FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (JobToWorkflowAssignment member in List)
			{
				if(Match(comparer, member[property], searchValue))
				{
					return member;
				}
			}

			return null;
		}

		/// <summary>
		/// Typed entry point for adding; returns the position that List.Add reports for the new
		/// item.
		/// </summary>
		public int Add(JobToWorkflowAssignment newJobToWorkflowAssignment)
		{
			return List.Add(newJobToWorkflowAssignment);
		}

        /// <summary>
        /// Key lookup with Equals; the key column is a plain int, while the other columns below are
        /// SqlInt32.
        /// </summary>
        public JobToWorkflowAssignment FindByJobToWorkflowAssignmentID(int searchValue)
           
        {
            return FindByJobToWorkflowAssignmentID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Same first-match scan as FindBy, but it reads JobToWorkflowAssignmentID directly instead
        /// of by name. The compiler therefore checks the property, and no string property lookup
        /// happens per member.
        /// </summary>
        public JobToWorkflowAssignment FindByJobToWorkflowAssignmentID(int searchValue, CompareType comparer)
        {
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.JobToWorkflowAssignmentID, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        /// <summary>
        /// Int32.Parse throws ArgumentNullException for null, FormatException for text such as
        /// "abc" and OverflowException beyond the int range, so bad input raises an exception
        /// rather than returning null.
        /// </summary>
        public JobToWorkflowAssignment FindByJobToWorkflowAssignmentID(string searchValue)
        {
            return FindByJobToWorkflowAssignmentID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByJobToWorkflowAssignmentID(string searchValue, CompareType comparer)
        {
            return FindByJobToWorkflowAssignmentID(Int32.Parse(searchValue), comparer);
        }
        
        /// <summary>
        /// JobID is a SqlInt32, which can also hold a database null; whether a Null member value or
        /// search value matches is decided by Match.
        /// </summary>
        public JobToWorkflowAssignment FindByJobID(SqlInt32 searchValue)
        {
            return FindByJobID(searchValue, CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByJobID(SqlInt32 searchValue, CompareType comparer)
        {
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.JobID, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        /// <summary>
        /// SqlInt32.Parse converts the text first; non-numeric text throws before any member is
        /// inspected.
        /// </summary>
        public JobToWorkflowAssignment FindByJobID(string searchValue)
        {
            return FindByJobID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByJobID(string searchValue, CompareType comparer)
        {
            return FindByJobID(SqlInt32.Parse(searchValue), comparer);
        }
        
        /// <summary>
        /// First-match lookup on the WorkflowJobGroupToWorkflowJobTypeAssignmentID column, with the
        /// same null-on-miss result as the other Find methods.
        /// </summary>
        public JobToWorkflowAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32 searchValue)
        {
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(searchValue, CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32 searchValue, CompareType comparer)
        {
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.WorkflowJobGroupToWorkflowJobTypeAssignmentID, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue)
        {
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue, CompareType comparer)
        {
            return FindByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32.Parse(searchValue), comparer);
        }
        
        /// <summary>
        /// First-match lookup on the WorkflowJobGroupToJobLocationAssignmentID column; string
        /// overloads parse through SqlInt32.Parse and throw on non-numeric text.
        /// </summary>
        public JobToWorkflowAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32 searchValue)
        {
            return FindByWorkflowJobGroupToJobLocationAssignmentID(searchValue, CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32 searchValue, CompareType comparer)
        {
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.WorkflowJobGroupToJobLocationAssignmentID, searchValue))
                {
                    return member;
                }
            }

            return null;
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(string searchValue)
        {
            return FindByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignment FindByWorkflowJobGroupToJobLocationAssignmentID(string searchValue, CompareType comparer)
        {
            return FindByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32.Parse(searchValue), comparer);
        }
        public JobToWorkflowAssignmentCollection FilterByJobToWorkflowAssignmentID(int searchValue)
        {
            return FilterByJobToWorkflowAssignmentID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Builds a new collection of every member whose JobToWorkflowAssignmentID Match accepts,
        /// keeping list order. It then copies this collection's Parent reference onto the result,
        /// so the subset carries the same Parent as the source.
        /// </summary>
        public JobToWorkflowAssignmentCollection FilterByJobToWorkflowAssignmentID(int searchValue, CompareType comparer)
        {
            JobToWorkflowAssignmentCollection result = new JobToWorkflowAssignmentCollection();
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.JobToWorkflowAssignmentID, searchValue))
                {
                    result.Add(member);
                }
            }

            // Parent is set after the members are added; the generic FilterBy skips this step, so
            // only these column-specific filters carry Parent across.
            result.Parent = Parent;
            return result;
        }

         public JobToWorkflowAssignmentCollection FilterByJobToWorkflowAssignmentID(string searchValue)
        {
            return FilterByJobToWorkflowAssignmentID(Int32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignmentCollection FilterByJobToWorkflowAssignmentID(string searchValue, CompareType comparer)
        {
            return FilterByJobToWorkflowAssignmentID(Int32.Parse(searchValue), comparer);
        }
        
        public JobToWorkflowAssignmentCollection FilterByJobID(SqlInt32 searchValue)
        {
            return FilterByJobID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Filters on the nullable JobID column; a non-Equals comparer is passed through to Match
        /// unchanged, with the member value as the first operand.
        /// </summary>
        public JobToWorkflowAssignmentCollection FilterByJobID(SqlInt32 searchValue, CompareType comparer)
        {
            JobToWorkflowAssignmentCollection result = new JobToWorkflowAssignmentCollection();
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.JobID, searchValue))
                {
                    result.Add(member);
                }
            }

            result.Parent = Parent;
            return result;
        }

         public JobToWorkflowAssignmentCollection FilterByJobID(string searchValue)
        {
            return FilterByJobID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignmentCollection FilterByJobID(string searchValue, CompareType comparer)
        {
            return FilterByJobID(SqlInt32.Parse(searchValue), comparer);
        }
        
        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32 searchValue)
        {
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Same filter-and-copy-Parent pattern keyed on
        /// WorkflowJobGroupToWorkflowJobTypeAssignmentID; an empty source gives an empty result
        /// that still has Parent set.
        /// </summary>
        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32 searchValue, CompareType comparer)
        {
            JobToWorkflowAssignmentCollection result = new JobToWorkflowAssignmentCollection();
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.WorkflowJobGroupToWorkflowJobTypeAssignmentID, searchValue))
                {
                    result.Add(member);
                }
            }

            result.Parent = Parent;
            return result;
        }

         public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue)
        {
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(string searchValue, CompareType comparer)
        {
            return FilterByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SqlInt32.Parse(searchValue), comparer);
        }
        
        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32 searchValue)
        {
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Same filter-and-copy-Parent pattern keyed on WorkflowJobGroupToJobLocationAssignmentID.
        /// </summary>
        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32 searchValue, CompareType comparer)
        {
            JobToWorkflowAssignmentCollection result = new JobToWorkflowAssignmentCollection();
            foreach (JobToWorkflowAssignment member in List)
            {
                if (Match(comparer, member.WorkflowJobGroupToJobLocationAssignmentID, searchValue))
                {
                    result.Add(member);
                }
            }

            result.Parent = Parent;
            return result;
        }

         public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(string searchValue)
        {
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32.Parse(searchValue), CompareType.Equals);
        }

        public JobToWorkflowAssignmentCollection FilterByWorkflowJobGroupToJobLocationAssignmentID(string searchValue, CompareType comparer)
        {
            return FilterByWorkflowJobGroupToJobLocationAssignmentID(SqlInt32.Parse(searchValue), comparer);
        }
        /// <summary>
        /// Sorts by a fixed property-name string. Renaming the JobToWorkflowAssignmentID property
        /// would need this literal changed too, since the compiler does not check it. No overload
        /// defaults the direction here, so callers always pass one.
        /// </summary>
        public JobToWorkflowAssignmentCollection SortByJobToWorkflowAssignmentID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("JobToWorkflowAssignmentID"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (JobToWorkflowAssignmentCollection) this;
        }
        
        /// <summary>
        /// In-place sort on JobID; Descending again reverses the ascending result, so ties end up
        /// in the reverse of their ascending order.
        /// </summary>
        public JobToWorkflowAssignmentCollection SortByJobID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("JobID"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (JobToWorkflowAssignmentCollection) this;
        }
        
        /// <summary>
        /// In-place sort on the literal name WorkflowJobGroupToWorkflowJobTypeAssignmentID,
        /// returning this instance for chaining.
        /// </summary>
        public JobToWorkflowAssignmentCollection SortByWorkflowJobGroupToWorkflowJobTypeAssignmentID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupToWorkflowJobTypeAssignmentID"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (JobToWorkflowAssignmentCollection) this;
        }
        
        /// <summary>
        /// In-place sort on the literal name WorkflowJobGroupToJobLocationAssignmentID, returning
        /// this instance for chaining.
        /// </summary>
        public JobToWorkflowAssignmentCollection SortByWorkflowJobGroupToJobLocationAssignmentID(SortDirection sortDirection)
        {
            InnerList.Sort(new ObjectPropertyComparer("WorkflowJobGroupToJobLocationAssignmentID"));

            if(sortDirection == SortDirection.Descending)
            {
                InnerList.Reverse();
            }

            return (JobToWorkflowAssignmentCollection) this;
        }
    }
}
