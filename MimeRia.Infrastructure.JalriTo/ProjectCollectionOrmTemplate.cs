/*
 * Holds Project items in memory and lets callers look them up, filter them and sort them. Every
 * search walks the inherited List in order and passes each test to the inherited Match, using a
 * CompareType that defaults to Equals. Find methods stop at the first hit and return null when
 * nothing matches. Filter methods copy the hits into a new ProjectCollection. Sort methods reorder
 * this collection's own InnerList in place and return the same instance, so sorting the source
 * changes it for every holder. String overloads parse their argument before searching, so
 * unreadable input throws instead of matching nothing.
 */
namespace MimeRia.Infrastructure.JalriTo
{
    using System;
    using OrmLib;

    /// <summary>
    /// The class is abstract, so it is used through a subclass. The sort methods cast this to
    /// ProjectCollection, so any runtime type other than ProjectCollection makes them throw
    /// InvalidCastException.
    /// </summary>
    [TypedCollection(typeof(Project))]
    public abstract class ProjectCollectionOrmTemplate : CollectionTemplate
    {
        #region Constructor

        /// <summary>
        /// Hands typeof(Project) to the base constructor and adds no state of its own, so all
        /// storage lives in the inherited List and InnerList.
        /// </summary>
        public ProjectCollectionOrmTemplate() : base(typeof(Project))
        {
        }
        #endregion
        #region Item
        /// <summary>
        /// A read casts the stored item to Project, so a non-Project item would throw
        /// InvalidCastException. An index outside the list throws from the underlying list rather
        /// than returning null.
        /// </summary>
        public Project this[int index]
        {
            get { return (Project)base.List[index]; }
            // Assignment by index is always refused. Items enter only through Add, which appends,
            // so an existing position cannot be replaced in place.
            set { throw new NotSupportedException("Please use the Add() method."); }
        }
        #endregion
        #region FilterBy
        /// <summary>
        /// Shorthand for the three-argument FilterBy with CompareType.Equals.
        /// </summary>
        public ProjectCollection FilterBy(string property, object searchValue)
        {
            return FilterBy(property, searchValue, CompareType.Equals);
        }

        /// <summary>
        /// Tests each item against searchValue and keeps all matches, in list order, in a new
        /// collection; the source is not changed. An empty source or no match yields an empty
        /// collection, not null. Unlike the per-property filters further down, this one does not
        /// copy Parent onto the result.
        /// </summary>
        public ProjectCollection FilterBy(string property, object searchValue, CompareType comparer)
        {
            ProjectCollection filteredCollection = new ProjectCollection();

            foreach (Project o in List)
            {
                // The property is read through Project's string indexer, so Project decides which
                // names are valid and what an unknown name does.
                if (Match(comparer, o[property], searchValue))
                {
                    filteredCollection.Add(o);
                }
            }
            return filteredCollection;
        }
        #endregion
        #region SortBy
        /// <summary>
        /// Shorthand for ascending order. Like every sort here, it mutates this collection rather
        /// than a copy.
        /// </summary>
        public ProjectCollection SortBy(string property)
        {
            return SortBy(property, SortDirection.Ascending);
        } 
        /// <summary>
        /// Sorts in place: InnerList is ordered with an ObjectPropertyComparer built for the named
        /// property, then reversed when Descending is asked for. For keys 3, 1, 2, the sort gives
        /// 1, 2, 3, and Descending reverses that to 3, 2, 1.
        /// </summary>
        public ProjectCollection SortBy(string property, SortDirection sortDirection)
        {
            this.InnerList.Sort(new ObjectPropertyComparer(property));

            if (sortDirection == SortDirection.Descending)
            {
                this.InnerList.Reverse();
            }

            // Returns the same instance, not a copy, so callers can chain calls. The cast throws
            // InvalidCastException if the runtime object is not a ProjectCollection.
            return (ProjectCollection)this;
        }
        #endregion
        #region FindBy

        /// <summary>
        /// Shorthand for FindBy with CompareType.Equals.
        /// </summary>
        public Project FindBy(string property, object searchValue)
        {
            return FindBy(property, searchValue, CompareType.Equals);
        }

        /// <summary>
        /// A linear scan in list order that returns the first item whose indexed property matches.
        /// It returns null when nothing matches, including on an empty collection, so callers must
        /// check for null. With duplicate values, only the earliest item is returned.
        /// </summary>
        public Project FindBy(string property, object searchValue, CompareType comparer)
        {
            foreach (Project o in List)
            {
                if (Match(comparer, o[property], searchValue))
                {
                    return o;
                }
            }
            return null;
        }
        #endregion

        /// <summary>
        /// Appends through List and returns the index the new item received; for example, the first
        /// Add on an empty collection returns 0. This is the only insertion path offered here,
        /// since the indexer setter throws.
        /// </summary>
        public int Add(Project newProject)
        {
            return List.Add(newProject);
        }

        #region Custom Find and Filter methods for each property

    #region ProjectID

    /// <summary>
    /// Reads ProjectID directly instead of going through the string indexer, so the compiler checks
    /// the property name.
    /// </summary>
    public Project FindByProjectID(int searchValue)
    {
        return FindByProjectID(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose ProjectID satisfies the comparer, or null if none
    /// does.
    /// </summary>
    public Project FindByProjectID(int searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.ProjectID, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// Parses with Int32.Parse before searching, so "42" looks up 42 with Equals. A non-numeric
    /// string throws FormatException, an out-of-range one throws OverflowException, and null throws
    /// ArgumentNullException, rather than any of them returning null.
    /// </summary>
    public Project FindByProjectID(string searchValue)
    {
        return this.FindByProjectID(Int32.Parse(searchValue), CompareType.Equals);
    }

    /// <summary>
    /// Same parse as the overload above, but keeps the caller's comparer. The parse runs first, so
    /// bad text throws whatever comparer is given.
    /// </summary>
    public Project FindByProjectID(string searchValue, CompareType comparer)
    {
        return this.FindByProjectID(Int32.Parse(searchValue), comparer);
    }

    #endregion
    #region Uid

    /// <summary>
    /// Uid is typed SqlInt32, so the value is passed as a SqlInt32 rather than a plain int.
    /// </summary>
    public Project FindByUid(System.Data.SqlTypes.SqlInt32 searchValue)
    {
        return FindByUid(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose Uid satisfies the comparer, or null.
    /// </summary>
    public Project FindByUid(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.Uid, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// Converts the text with SqlInt32.Parse, which throws on malformed text before any item is
    /// examined.
    /// </summary>
    public Project FindByUid(string searchValue)
    {
        return this.FindByUid(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
    }

    /// <summary>
    /// Parses, then searches with the caller's comparer.
    /// </summary>
    public Project FindByUid(string searchValue, CompareType comparer)
    {
        return this.FindByUid(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
    }

    #endregion
    #region ProjectName

    /// <summary>
    /// ProjectName is a string, so there is no parse overload; the search value is compared as
    /// given.
    /// </summary>
    public Project FindByProjectName(string searchValue)
    {
        return FindByProjectName(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose ProjectName satisfies the comparer, or null.
    /// </summary>
    public Project FindByProjectName(string searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.ProjectName, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    #endregion
    #region Creator

    /// <summary>
    /// Shorthand for FindByCreator with CompareType.Equals; the string is compared as given.
    /// </summary>
    public Project FindByCreator(string searchValue)
    {
        return FindByCreator(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose Creator satisfies the comparer, or null.
    /// </summary>
    public Project FindByCreator(string searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.Creator, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    #endregion
    #region CreationDateTime

    /// <summary>
    /// CreationDateTime is typed SqlDateTime, so the search value must be a SqlDateTime as well.
    /// </summary>
    public Project FindByCreationDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FindByCreationDateTime(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose CreationDateTime satisfies the comparer, or null.
    /// </summary>
    public Project FindByCreationDateTime(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.CreationDateTime, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// SqlDateTime.Parse turns the text into a SqlDateTime first. A string it cannot read throws
    /// rather than finding nothing.
    /// </summary>
    public Project FindByCreationDateTime(string searchValue)
    {
        return this.FindByCreationDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public Project FindByCreationDateTime(string searchValue, CompareType comparer)
    {
        return this.FindByCreationDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region CompletionDateTime

    /// <summary>
    /// Shorthand for FindByCompletionDateTime with CompareType.Equals.
    /// </summary>
    public Project FindByCompletionDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FindByCompletionDateTime(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose CompletionDateTime satisfies the comparer, or
    /// null.
    /// </summary>
    public Project FindByCompletionDateTime(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.CompletionDateTime, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// Parses with SqlDateTime.Parse, then searches with Equals; a parse failure throws before the
    /// scan starts.
    /// </summary>
    public Project FindByCompletionDateTime(string searchValue)
    {
        return this.FindByCompletionDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public Project FindByCompletionDateTime(string searchValue, CompareType comparer)
    {
        return this.FindByCompletionDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region LastMaintUser

    /// <summary>
    /// Shorthand for FindByLastMaintUser with CompareType.Equals; the string is compared as given.
    /// </summary>
    public Project FindByLastMaintUser(string searchValue)
    {
        return FindByLastMaintUser(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose LastMaintUser satisfies the comparer, or null.
    /// </summary>
    public Project FindByLastMaintUser(string searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.LastMaintUser, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    #endregion
    #region LastMaintDate

    /// <summary>
    /// Shorthand for FindByLastMaintDate with CompareType.Equals.
    /// </summary>
    public Project FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FindByLastMaintDate(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose LastMaintDate satisfies the comparer, or null.
    /// </summary>
    public Project FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.LastMaintDate, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// Parses with SqlDateTime.Parse first, so unreadable text throws instead of returning null.
    /// </summary>
    public Project FindByLastMaintDate(string searchValue)
    {
        return this.FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public Project FindByLastMaintDate(string searchValue, CompareType comparer)
    {
        return this.FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region Status

    /// <summary>
    /// Shorthand for FindByStatus with CompareType.Equals.
    /// </summary>
    public Project FindByStatus(string searchValue)
    {
        return FindByStatus(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose Status satisfies the comparer, or null.
    /// </summary>
    public Project FindByStatus(string searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.Status, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    #endregion
    #region Notes

    /// <summary>
    /// Shorthand for FindByNotes with CompareType.Equals.
    /// </summary>
    public Project FindByNotes(string searchValue)
    {
        return FindByNotes(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose Notes satisfies the comparer, or null.
    /// </summary>
    public Project FindByNotes(string searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.Notes, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    #endregion
    #region Version

    /// <summary>
    /// Version is typed SqlInt32, so the search value is passed as a SqlInt32.
    /// </summary>
    public Project FindByVersion(System.Data.SqlTypes.SqlInt32 searchValue)
    {
        return FindByVersion(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Returns the first item in list order whose Version satisfies the comparer, or null.
    /// </summary>
    public Project FindByVersion(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
    {
        foreach (Project o in List)
        {
            if (Match(comparer, o.Version, searchValue))
            {
                return o;
            }
        }

        return null;
    }

    /// <summary>
    /// Parses with SqlInt32.Parse before searching; malformed text throws.
    /// </summary>
    public Project FindByVersion(string searchValue)
    {
        return this.FindByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
    }

    public Project FindByVersion(string searchValue, CompareType comparer)
    {
        return this.FindByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
    }

    #endregion
        #endregion

        #region Custom FilterBy methods for each property

    #region ProjectID

    /// <summary>
    /// Shorthand for FilterByProjectID with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByProjectID(int searchValue)
    {
        return FilterByProjectID(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Builds a new ProjectCollection of every item whose ProjectID satisfies the comparer, in list
    /// order. The source is untouched, and no match gives an empty collection rather than null.
    /// </summary>
    public ProjectCollection FilterByProjectID(int searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.ProjectID, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        // Copies this collection's Parent value onto the result, so the subset carries the same
        // Parent as its source. The general FilterBy near the top does not take this step.
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// Int32.Parse runs before filtering, so "7" filters on 7 with Equals, and non-numeric text
    /// throws.
    /// </summary>
    public ProjectCollection FilterByProjectID(string searchValue)
    {
        return this.FilterByProjectID(Int32.Parse(searchValue), CompareType.Equals);
    }

    /// <summary>
    /// Same parse as the overload above, but keeps the caller's comparer.
    /// </summary>
    public ProjectCollection FilterByProjectID(string searchValue, CompareType comparer)
    {
        return this.FilterByProjectID(Int32.Parse(searchValue), comparer);
    }

    #endregion
    #region Uid

    /// <summary>
    /// Shorthand for FilterByUid with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByUid(System.Data.SqlTypes.SqlInt32 searchValue)
    {
        return FilterByUid(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose Uid satisfies the comparer into a new collection, then copies
    /// Parent onto it.
    /// </summary>
    public ProjectCollection FilterByUid(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.Uid, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// Parses with SqlInt32.Parse first; bad text throws before any filtering.
    /// </summary>
    public ProjectCollection FilterByUid(string searchValue)
    {
        return this.FilterByUid(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
    }

    public ProjectCollection FilterByUid(string searchValue, CompareType comparer)
    {
        return this.FilterByUid(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
    }

    #endregion
    #region ProjectName

    /// <summary>
    /// Shorthand for FilterByProjectName with CompareType.Equals; the string is compared as given.
    /// </summary>
    public ProjectCollection FilterByProjectName(string searchValue)
    {
        return FilterByProjectName(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose ProjectName satisfies the comparer, in list order, and copies
    /// Parent onto the result.
    /// </summary>
    public ProjectCollection FilterByProjectName(string searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.ProjectName, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    #endregion
    #region Creator

    /// <summary>
    /// Shorthand for FilterByCreator with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByCreator(string searchValue)
    {
        return FilterByCreator(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose Creator satisfies the comparer and copies Parent onto the result.
    /// </summary>
    public ProjectCollection FilterByCreator(string searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.Creator, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    #endregion
    #region CreationDateTime

    /// <summary>
    /// Shorthand for FilterByCreationDateTime with CompareType.Equals; the value must already be a
    /// SqlDateTime.
    /// </summary>
    public ProjectCollection FilterByCreationDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FilterByCreationDateTime(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose CreationDateTime satisfies the comparer; with a range comparer,
    /// the result can hold many items.
    /// </summary>
    public ProjectCollection FilterByCreationDateTime(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.CreationDateTime, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// SqlDateTime.Parse runs first, so unreadable date text throws rather than returning an empty
    /// collection.
    /// </summary>
    public ProjectCollection FilterByCreationDateTime(string searchValue)
    {
        return this.FilterByCreationDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public ProjectCollection FilterByCreationDateTime(string searchValue, CompareType comparer)
    {
        return this.FilterByCreationDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region CompletionDateTime

    /// <summary>
    /// Shorthand for FilterByCompletionDateTime with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByCompletionDateTime(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FilterByCompletionDateTime(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose CompletionDateTime satisfies the comparer and copies Parent onto
    /// the result.
    /// </summary>
    public ProjectCollection FilterByCompletionDateTime(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.CompletionDateTime, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// Parses the text as a SqlDateTime before filtering; parse failures throw.
    /// </summary>
    public ProjectCollection FilterByCompletionDateTime(string searchValue)
    {
        return this.FilterByCompletionDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public ProjectCollection FilterByCompletionDateTime(string searchValue, CompareType comparer)
    {
        return this.FilterByCompletionDateTime(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region LastMaintUser

    /// <summary>
    /// Shorthand for FilterByLastMaintUser with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByLastMaintUser(string searchValue)
    {
        return FilterByLastMaintUser(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose LastMaintUser satisfies the comparer and copies Parent onto the
    /// result.
    /// </summary>
    public ProjectCollection FilterByLastMaintUser(string searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.LastMaintUser, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    #endregion
    #region LastMaintDate

    /// <summary>
    /// Shorthand for FilterByLastMaintDate with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue)
    {
        return FilterByLastMaintDate(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose LastMaintDate satisfies the comparer and copies Parent onto the
    /// result.
    /// </summary>
    public ProjectCollection FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.LastMaintDate, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// Parses with SqlDateTime.Parse, then filters with Equals.
    /// </summary>
    public ProjectCollection FilterByLastMaintDate(string searchValue)
    {
        return this.FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), CompareType.Equals);
    }

    public ProjectCollection FilterByLastMaintDate(string searchValue, CompareType comparer)
    {
        return this.FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer);
    }

    #endregion
    #region Status

    /// <summary>
    /// Shorthand for FilterByStatus with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByStatus(string searchValue)
    {
        return FilterByStatus(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose Status satisfies the comparer and copies Parent onto the result.
    /// </summary>
    public ProjectCollection FilterByStatus(string searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.Status, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    #endregion
    #region Notes

    /// <summary>
    /// Shorthand for FilterByNotes with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByNotes(string searchValue)
    {
        return FilterByNotes(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose Notes satisfies the comparer and copies Parent onto the result.
    /// </summary>
    public ProjectCollection FilterByNotes(string searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.Notes, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    #endregion
    #region Version

    /// <summary>
    /// Shorthand for FilterByVersion with CompareType.Equals.
    /// </summary>
    public ProjectCollection FilterByVersion(System.Data.SqlTypes.SqlInt32 searchValue)
    {
        return FilterByVersion(searchValue, CompareType.Equals);
    }

    /// <summary>
    /// Collects every item whose Version satisfies the comparer and copies Parent onto the result.
    /// </summary>
    public ProjectCollection FilterByVersion(System.Data.SqlTypes.SqlInt32 searchValue, CompareType comparer)
    {
        ProjectCollection filteredCollection = new ProjectCollection();

        foreach (Project o in List)
        {
            if (Match(comparer, o.Version, searchValue))
            {
                filteredCollection.Add(o);
            }
        }
        filteredCollection.Parent = this.Parent;
        return filteredCollection;
    }

    /// <summary>
    /// Parses with SqlInt32.Parse first; malformed text throws.
    /// </summary>
    public ProjectCollection FilterByVersion(string searchValue)
    {
        return this.FilterByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), CompareType.Equals);
    }

    public ProjectCollection FilterByVersion(string searchValue, CompareType comparer)
    {
        return this.FilterByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer);
    }

    #endregion
        #endregion

        #region Custom IComparer methods to sort on each property

    #region Sort By ProjectID Property
    /// <summary>
    /// The per-property sorts have no single-argument form, so a direction must always be passed.
    /// Each one is SortBy with a fixed property name, sorting in place.
    /// </summary>
    public ProjectCollection SortByProjectID(SortDirection sortDirection)
    {
        // The property name is a string literal, so the compiler does not check it against
        // Project. Renaming the property would leave this literal naming the old one.
        this.InnerList.Sort(new ObjectPropertyComparer("ProjectID"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        // Returns this same, now reordered, instance; the cast throws if the runtime type is not
        // ProjectCollection.
        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By Uid Property
    /// <summary>
    /// Sorts InnerList in place on Uid, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByUid(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("Uid"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By ProjectName Property
    /// <summary>
    /// Sorts in place on ProjectName; the literal below must match the property name.
    /// </summary>
    public ProjectCollection SortByProjectName(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("ProjectName"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By Creator Property
    /// <summary>
    /// Sorts in place on Creator, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByCreator(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("Creator"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By CreationDateTime Property
    /// <summary>
    /// Sorts in place on CreationDateTime; for Descending, the newest value comes first.
    /// </summary>
    public ProjectCollection SortByCreationDateTime(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("CreationDateTime"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By CompletionDateTime Property
    /// <summary>
    /// Sorts in place on CompletionDateTime, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByCompletionDateTime(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("CompletionDateTime"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By LastMaintUser Property
    /// <summary>
    /// Sorts in place on LastMaintUser, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByLastMaintUser(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By LastMaintDate Property
    /// <summary>
    /// Sorts in place on LastMaintDate, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByLastMaintDate(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By Status Property
    /// <summary>
    /// Sorts in place on Status, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByStatus(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("Status"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By Notes Property
    /// <summary>
    /// Sorts in place on Notes, reversing the order for Descending.
    /// </summary>
    public ProjectCollection SortByNotes(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("Notes"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
    #region Sort By Version Property
    /// <summary>
    /// Sorts in place on Version. As with every sort here, all holders of this collection see the
    /// new order.
    /// </summary>
    public ProjectCollection SortByVersion(SortDirection sortDirection)
    {
        this.InnerList.Sort(new ObjectPropertyComparer("Version"));

        if (sortDirection == SortDirection.Descending)
        {
            this.InnerList.Reverse();
        }

        return (ProjectCollection) this;
    }
    #endregion
        #endregion
    }
}
