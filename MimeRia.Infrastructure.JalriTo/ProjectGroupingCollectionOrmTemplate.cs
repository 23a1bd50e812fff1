/*
 * Provides a typed in-memory collection of ProjectGrouping objects, with a read-only indexer, an
 * Add method, and find, filter and sort methods for each property. Find methods walk the items in
 * their current list order and return the first one that Match accepts for the given CompareType,
 * or null. Filter methods run the same walk but gather every match into a new
 * ProjectGroupingCollection; the per-property ones also copy Parent onto it. Sort methods reorder
 * InnerList in place and return this same instance cast to ProjectGroupingCollection, so calls can
 * be chained. String overloads parse their argument into the property's type and pass it on, and
 * overloads without a comparer pass CompareType.Equal.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	using System;
	using System.Data.SqlTypes;
	using OrmLib;
	
	
	/// <summary>
	/// The class is abstract, so it is always used through a subclass instance. The casts to
	/// ProjectGroupingCollection in the sort methods succeed only when that runtime instance is a
	/// ProjectGroupingCollection; any other subclass would get an InvalidCastException there.
	/// </summary>
	[TypedCollection(typeof(ProjectGrouping))]
	public abstract class ProjectGroupingCollectionOrmTemplate : CollectionTemplate
	{
		public ProjectGroupingCollectionOrmTemplate() : 
				base(typeof(ProjectGrouping))
		{
		}
		
		/// <summary>
		/// Gives typed read access by position by casting the stored item back to ProjectGrouping,
		/// so an item of another type in List would make the getter throw InvalidCastException.
		/// </summary>
		public ProjectGrouping this[int index]
		{
			get
			{
				return ((ProjectGrouping)(List[index]));
			}
			set
			{
				// Replacing an item by index is refused outright. Items can only enter through
				// Add, and none can be overwritten in place through this indexer.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		
		#region Public Methods
		
		/// <summary>
		/// Same as the three-argument FilterBy with an equality comparison.
		/// </summary>
		public ProjectGroupingCollection FilterBy(string property, object searchValue)
		{
			return this.FilterBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Reads the named property through each item's string indexer, so property must be a name
		/// that indexer accepts. Matches are appended to a new collection in their current order,
		/// and this collection is left as it was. Unlike the per-property FilterBy methods below,
		/// this one does not set Parent on the result. An empty collection yields an empty result.
		/// </summary>
		public ProjectGroupingCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			ProjectGroupingCollection resultCollection = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				// Match takes the comparer first, then the item's value, then the search value.
				// Every find and filter method in this class passes its arguments in that order.
				if (Match(comparer, currObject[property], searchValue))
				{
					resultCollection.Add(currObject);
				}
			}
			return resultCollection;
		}
		
		/// <summary>
		/// Ascending is the default direction when none is given.
		/// </summary>
		public ProjectGroupingCollection SortBy(string property)
		{
			return this.SortBy(property, SortDirection.Ascending);
		}
		
		/// <summary>
		/// Sorts this collection itself rather than a copy. The ObjectPropertyComparer orders items
		/// by the named property, and descending order is made by reversing that ascending result.
		/// For example, values 3, 1, 2 become 1, 2, 3, or 3, 2, 1 with Descending. The returned
		/// reference is this same instance, so every holder of it sees the new order.
		/// </summary>
		public ProjectGroupingCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			if ((sortDirection == SortDirection.Descending))
			{
				// Reversing also flips the relative order of items whose values compare equal, so
				// ties do not keep their ascending arrangement under Descending.
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Same as the three-argument FindBy with an equality comparison.
		/// </summary>
		public ProjectGrouping FindBy(string property, object searchValue)
		{
			return this.FindBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Returns the first item in current list order that passes Match. When several items
		/// match, an earlier sort can change which one is returned. Null means nothing matched,
		/// which is also the result on an empty collection.
		/// </summary>
		public ProjectGrouping FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject[property], searchValue))
				{
					return currObject;
				}
			}
			// A null result is indistinguishable from a stored null item, since no item is checked
			// for null before its property is read.
			return null;
		}
		
		/// <summary>
		/// Returns the index reported by List.Add. Because the indexer setter throws, this is the
		/// only way shown here to put items into the collection.
		/// </summary>
		public int Add(ProjectGrouping newProjectGrouping)
		{
			return List.Add(newProjectGrouping);
		}
		
		#endregion
		
		#region Find and Filter Methods
		
		/// <summary>
		/// Uid is compared as a plain int, while every other property here uses a SqlTypes value or
		/// a string.
		/// </summary>
		public ProjectGrouping FindByUid(int searchValue)
		{
			return this.FindByUid(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Reads Uid through the typed property rather than the string indexer used by FindBy, so
		/// no property-name lookup happens in this method.
		/// </summary>
		public ProjectGrouping FindByUid(int searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Uid, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByUid(string searchValue)
		{
			// int.Parse runs before any item is examined. It throws FormatException for text like
			// "abc", OverflowException for "3000000000" (beyond the Int32 range), and
			// ArgumentNullException for null.
			return this.FindByUid(int.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByUid(string searchValue, CompareType comparer) 
		{
			// Parses exactly as the overload above, then passes the caller's comparer through
			// unchanged.
			return this.FindByUid(int.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Equality comparison against a SqlBoolean, which may also be SqlBoolean.Null; how a null
		/// value compares is decided inside Match.
		/// </summary>
		public ProjectGrouping FindByIsDelete(SqlBoolean searchValue)
		{
			return this.FindByIsDelete(searchValue, CompareType.Equal);
		}
		
		public ProjectGrouping FindByIsDelete(SqlBoolean searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsDelete, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByIsDelete(string searchValue)
		{
			// SqlBoolean.Parse converts text such as "true" and throws on text it cannot convert,
			// before the scan starts.
			return this.FindByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByIsDelete(string searchValue, CompareType comparer) 
		{
			// Same parsing as the overload above, with the caller's comparer.
			return this.FindByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByCreationDateTime(SqlDateTime searchValue)
		{
			return this.FindByCreationDateTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Compares each item's CreationDateTime against the SqlDateTime search value in list order
		/// and stops at the first match.
		/// </summary>
		public ProjectGrouping FindByCreationDateTime(SqlDateTime searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.CreationDateTime, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByCreationDateTime(string searchValue)
		{
			// SqlDateTime.Parse throws when the text is not a date, and also when it is a valid
			// date outside the range SqlDateTime can hold, so a string DateTime accepts can still
			// fail here.
			return this.FindByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByCreationDateTime(string searchValue, CompareType comparer) 
		{
			return this.FindByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByOwnerID(SqlInt32 searchValue)
		{
			return this.FindByOwnerID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// OwnerID is a SqlInt32, so the search value keeps SqlInt32 semantics rather than being
		/// converted to int first.
		/// </summary>
		public ProjectGrouping FindByOwnerID(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.OwnerID, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByOwnerID(string searchValue)
		{
			// SqlInt32.Parse throws on non-numeric text and on values outside the Int32 range,
			// before the scan.
			return this.FindByOwnerID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByOwnerID(string searchValue, CompareType comparer) 
		{
			return this.FindByOwnerID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByLastModifiedTime(SqlDateTime searchValue)
		{
			return this.FindByLastModifiedTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// First item in list order whose LastModifiedTime passes Match, or null when none does.
		/// </summary>
		public ProjectGrouping FindByLastModifiedTime(SqlDateTime searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.LastModifiedTime, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByLastModifiedTime(string searchValue)
		{
			// Uses the same SqlDateTime parsing, and the same range limits, as the
			// CreationDateTime string overloads.
			return this.FindByLastModifiedTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByLastModifiedTime(string searchValue, CompareType comparer) 
		{
			return this.FindByLastModifiedTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByIsMoveable(SqlBoolean searchValue)
		{
			return this.FindByIsMoveable(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Boolean search on IsMoveable, stopping at the first match in list order.
		/// </summary>
		public ProjectGrouping FindByIsMoveable(SqlBoolean searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsMoveable, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByIsMoveable(string searchValue)
		{
			// Parsing failures throw before any item is read, so a bad string never yields a null
			// "not found" result.
			return this.FindByIsMoveable(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByIsMoveable(string searchValue, CompareType comparer) 
		{
			return this.FindByIsMoveable(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByIsRoot(SqlBoolean searchValue)
		{
			return this.FindByIsRoot(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Boolean search on IsRoot; when several roots exist, only the first in current order is
		/// returned.
		/// </summary>
		public ProjectGrouping FindByIsRoot(SqlBoolean searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsRoot, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByIsRoot(string searchValue)
		{
			return this.FindByIsRoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByIsRoot(string searchValue, CompareType comparer) 
		{
			return this.FindByIsRoot(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByImageIndex(SqlInt32 searchValue)
		{
			return this.FindByImageIndex(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Integer search on ImageIndex using SqlInt32 values.
		/// </summary>
		public ProjectGrouping FindByImageIndex(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ImageIndex, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByImageIndex(string searchValue)
		{
			return this.FindByImageIndex(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByImageIndex(string searchValue, CompareType comparer) 
		{
			return this.FindByImageIndex(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindBySelectedImageIndex(SqlInt32 searchValue)
		{
			return this.FindBySelectedImageIndex(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Integer search on SelectedImageIndex, shaped exactly like the ImageIndex search.
		/// </summary>
		public ProjectGrouping FindBySelectedImageIndex(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.SelectedImageIndex, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindBySelectedImageIndex(string searchValue)
		{
			return this.FindBySelectedImageIndex(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindBySelectedImageIndex(string searchValue, CompareType comparer) 
		{
			return this.FindBySelectedImageIndex(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByParentID(SqlInt32 searchValue)
		{
			return this.FindByParentID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Returns only the first item whose ParentID matches. To get every child of one parent,
		/// use FilterByParentID.
		/// </summary>
		public ProjectGrouping FindByParentID(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ParentID, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByParentID(string searchValue)
		{
			return this.FindByParentID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByParentID(string searchValue, CompareType comparer) 
		{
			return this.FindByParentID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindByChildID(SqlInt32 searchValue)
		{
			return this.FindByChildID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// First item whose ChildID passes Match, in current list order.
		/// </summary>
		public ProjectGrouping FindByChildID(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ChildID, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByChildID(string searchValue)
		{
			return this.FindByChildID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByChildID(string searchValue, CompareType comparer) 
		{
			return this.FindByChildID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGrouping FindBySort(SqlInt32 searchValue)
		{
			return this.FindBySort(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Searches on the Sort property's value; it does not sort anything or depend on any
		/// earlier sort.
		/// </summary>
		public ProjectGrouping FindBySort(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Sort, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindBySort(string searchValue)
		{
			return this.FindBySort(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindBySort(string searchValue, CompareType comparer) 
		{
			return this.FindBySort(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Has no parsing overload because SName is already a string, so the argument goes straight
		/// to Match.
		/// </summary>
		public ProjectGrouping FindBySName(string searchValue)
		{
			return this.FindBySName(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// String comparison on SName; how Match compares strings under each CompareType is decided
		/// inside Match.
		/// </summary>
		public ProjectGrouping FindBySName(string searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.SName, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByFullName(string searchValue)
		{
			return this.FindByFullName(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// String search on FullName, like SName, returning the first match or null.
		/// </summary>
		public ProjectGrouping FindByFullName(string searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.FullName, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByVersion(SqlInt32 searchValue)
		{
			return this.FindByVersion(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Integer search on Version using SqlInt32 values.
		/// </summary>
		public ProjectGrouping FindByVersion(SqlInt32 searchValue, CompareType comparer) 
		{
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Version, searchValue))
				{
					return currObject;
				}
			}
			return null;
		}
		
		public ProjectGrouping FindByVersion(string searchValue)
		{
			return this.FindByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGrouping FindByVersion(string searchValue, CompareType comparer) 
		{
			return this.FindByVersion(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Same as the two-argument FilterByUid with an equality comparison.
		/// </summary>
		public ProjectGroupingCollection FilterByUid(int searchValue)
		{
			return this.FilterByUid(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Runs the same walk as FindByUid but collects every match instead of stopping at the
		/// first. The result is a new collection in this collection's order, and this collection is
		/// neither reordered nor changed.
		/// </summary>
		public ProjectGroupingCollection FilterByUid(int searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Uid, searchValue))
				{
					results.Add(currObject);
				}
			}
			// Copies this collection's Parent onto the result so the subset carries the same
			// Parent value. The generic FilterBy does not do this.
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByUid(string searchValue)
		{
			// Parse errors from int.Parse surface here, so an invalid string throws rather than
			// returning an empty collection.
			return this.FilterByUid(int.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByUid(string searchValue, CompareType comparer) 
		{
			return this.FilterByUid(int.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByIsDelete(SqlBoolean searchValue)
		{
			return this.FilterByIsDelete(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects every item whose IsDelete passes Match, for example all items whose IsDelete
		/// matches SqlBoolean.False under Equal.
		/// </summary>
		public ProjectGroupingCollection FilterByIsDelete(SqlBoolean searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsDelete, searchValue))
				{
					results.Add(currObject);
				}
			}
			// Parent is set after the loop, so the result has Parent even when it is empty.
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByIsDelete(string searchValue)
		{
			return this.FilterByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByIsDelete(string searchValue, CompareType comparer) 
		{
			return this.FilterByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByCreationDateTime(SqlDateTime searchValue)
		{
			return this.FilterByCreationDateTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by CreationDateTime. With a comparer other than Equal, this is how a
		/// range of items is selected in one pass.
		/// </summary>
		public ProjectGroupingCollection FilterByCreationDateTime(SqlDateTime searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.CreationDateTime, searchValue))
				{
					results.Add(currObject);
				}
			}
			// Parent is copied onto the result, as in every per-property filter here.
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByCreationDateTime(string searchValue)
		{
			// A date string outside the SqlDateTime range throws here instead of producing an
			// empty result.
			return this.FilterByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByCreationDateTime(string searchValue, CompareType comparer) 
		{
			return this.FilterByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByOwnerID(SqlInt32 searchValue)
		{
			return this.FilterByOwnerID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects every item whose OwnerID passes Match, keeping the original relative order.
		/// </summary>
		public ProjectGroupingCollection FilterByOwnerID(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.OwnerID, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByOwnerID(string searchValue)
		{
			// For example, "12" parses to SqlInt32 12, and the result holds every item whose
			// OwnerID equals 12 under Equal.
			return this.FilterByOwnerID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByOwnerID(string searchValue, CompareType comparer) 
		{
			return this.FilterByOwnerID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByLastModifiedTime(SqlDateTime searchValue)
		{
			return this.FilterByLastModifiedTime(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by LastModifiedTime in list order.
		/// </summary>
		public ProjectGroupingCollection FilterByLastModifiedTime(SqlDateTime searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.LastModifiedTime, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByLastModifiedTime(string searchValue)
		{
			return this.FilterByLastModifiedTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByLastModifiedTime(string searchValue, CompareType comparer) 
		{
			return this.FilterByLastModifiedTime(SqlDateTime.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByIsMoveable(SqlBoolean searchValue)
		{
			return this.FilterByIsMoveable(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by IsMoveable. Every item is visited once, so the cost grows linearly
		/// with the collection size.
		/// </summary>
		public ProjectGroupingCollection FilterByIsMoveable(SqlBoolean searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsMoveable, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByIsMoveable(string searchValue)
		{
			return this.FilterByIsMoveable(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByIsMoveable(string searchValue, CompareType comparer) 
		{
			return this.FilterByIsMoveable(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByIsRoot(SqlBoolean searchValue)
		{
			return this.FilterByIsRoot(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by IsRoot. The result is a separate collection, so sorting it does not
		/// reorder this one.
		/// </summary>
		public ProjectGroupingCollection FilterByIsRoot(SqlBoolean searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.IsRoot, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByIsRoot(string searchValue)
		{
			return this.FilterByIsRoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByIsRoot(string searchValue, CompareType comparer) 
		{
			return this.FilterByIsRoot(SqlBoolean.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByImageIndex(SqlInt32 searchValue)
		{
			return this.FilterByImageIndex(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by ImageIndex using SqlInt32 comparison.
		/// </summary>
		public ProjectGroupingCollection FilterByImageIndex(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ImageIndex, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByImageIndex(string searchValue)
		{
			return this.FilterByImageIndex(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByImageIndex(string searchValue, CompareType comparer) 
		{
			return this.FilterByImageIndex(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterBySelectedImageIndex(SqlInt32 searchValue)
		{
			return this.FilterBySelectedImageIndex(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by SelectedImageIndex using SqlInt32 comparison.
		/// </summary>
		public ProjectGroupingCollection FilterBySelectedImageIndex(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.SelectedImageIndex, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterBySelectedImageIndex(string searchValue)
		{
			return this.FilterBySelectedImageIndex(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterBySelectedImageIndex(string searchValue, CompareType comparer) 
		{
			return this.FilterBySelectedImageIndex(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByParentID(SqlInt32 searchValue)
		{
			return this.FilterByParentID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects every item whose ParentID passes Match. With Equal, this gives all items
		/// sharing one ParentID, in their current order.
		/// </summary>
		public ProjectGroupingCollection FilterByParentID(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ParentID, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByParentID(string searchValue)
		{
			// For example, "7" parses to SqlInt32 7, and items with ParentID 7 are returned; text
			// like "x7" throws before the scan.
			return this.FilterByParentID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByParentID(string searchValue, CompareType comparer) 
		{
			return this.FilterByParentID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterByChildID(SqlInt32 searchValue)
		{
			return this.FilterByChildID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by ChildID using SqlInt32 comparison.
		/// </summary>
		public ProjectGroupingCollection FilterByChildID(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.ChildID, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByChildID(string searchValue)
		{
			return this.FilterByChildID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByChildID(string searchValue, CompareType comparer) 
		{
			return this.FilterByChildID(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterBySort(SqlInt32 searchValue)
		{
			return this.FilterBySort(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by the Sort property's value; the order of the result is this
		/// collection's order, not an order by Sort.
		/// </summary>
		public ProjectGroupingCollection FilterBySort(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Sort, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterBySort(string searchValue)
		{
			return this.FilterBySort(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterBySort(string searchValue, CompareType comparer) 
		{
			return this.FilterBySort(SqlInt32.Parse(searchValue), comparer);
		}
		
		public ProjectGroupingCollection FilterBySName(string searchValue)
		{
			return this.FilterBySName(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by SName; only a string argument is offered, so no parsing step exists.
		/// </summary>
		public ProjectGroupingCollection FilterBySName(string searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.SName, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByFullName(string searchValue)
		{
			return this.FilterByFullName(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by FullName, mirroring the SName filter.
		/// </summary>
		public ProjectGroupingCollection FilterByFullName(string searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.FullName, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		public ProjectGroupingCollection FilterByVersion(SqlInt32 searchValue)
		{
			return this.FilterByVersion(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// Collects items by Version using SqlInt32 comparison.
		/// </summary>
		public ProjectGroupingCollection FilterByVersion(SqlInt32 searchValue, CompareType comparer) 
		{
			ProjectGroupingCollection results = new ProjectGroupingCollection();
			foreach (ProjectGrouping currObject in List)
			{
				if (Match(comparer, currObject.Version, searchValue))
				{
					results.Add(currObject);
				}
			}
			results.Parent = Parent;
			return results;
		}
		
		/// <summary>
		/// Last of the parsing overloads; it follows the same pattern of parsing first and then
		/// running the typed filter.
		/// </summary>
		public ProjectGroupingCollection FilterByVersion(string searchValue)
		{
			return this.FilterByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		public ProjectGroupingCollection FilterByVersion(string searchValue, CompareType comparer) 
		{
			return this.FilterByVersion(SqlInt32.Parse(searchValue), comparer);
		}
		
		/// <summary>
		/// Same in-place sort as SortBy("Uid", sortDirection) with the property name fixed. The
		/// name is a string literal, so renaming the Uid property would not update it at compile
		/// time. Unlike SortBy, there is no overload without a direction.
		/// </summary>
		public ProjectGroupingCollection SortByUid(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("Uid"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts in place by IsDelete and reverses for Descending, so the caller's reference sees
		/// the new order.
		/// </summary>
		public ProjectGroupingCollection SortByIsDelete(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("IsDelete"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by CreationDateTime. For example, three items created on days 3, 1 and 2 end up
		/// ordered 1, 2, 3 ascending, or 3, 2, 1 descending.
		/// </summary>
		public ProjectGroupingCollection SortByCreationDateTime(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("CreationDateTime"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts in place by OwnerID; items with equal OwnerID values have their relative order
		/// flipped by the Descending reversal.
		/// </summary>
		public ProjectGroupingCollection SortByOwnerID(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("OwnerID"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by LastModifiedTime in place and returns the same instance.
		/// </summary>
		public ProjectGroupingCollection SortByLastModifiedTime(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("LastModifiedTime"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by IsMoveable, using the "IsMoveable" property name literal, which must match the
		/// real property name.
		/// </summary>
		public ProjectGroupingCollection SortByIsMoveable(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("IsMoveable"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by IsRoot in place; a later find returns the first match in this new order.
		/// </summary>
		public ProjectGroupingCollection SortByIsRoot(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("IsRoot"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by ImageIndex in place.
		/// </summary>
		public ProjectGroupingCollection SortByImageIndex(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("ImageIndex"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by SelectedImageIndex in place.
		/// </summary>
		public ProjectGroupingCollection SortBySelectedImageIndex(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("SelectedImageIndex"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by ParentID in place, so a following FindByParentID or FindByChildID returns the
		/// first match in this new order.
		/// </summary>
		public ProjectGroupingCollection SortByParentID(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("ParentID"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by ChildID in place and returns this same collection.
		/// </summary>
		public ProjectGroupingCollection SortByChildID(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("ChildID"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Orders items by the value of their Sort property. For example, Sort values 3, 1, 2
		/// become 1, 2, 3, or 3, 2, 1 with Descending.
		/// </summary>
		public ProjectGroupingCollection SortBySort(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("Sort"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by SName in place; the string ordering used is whatever ObjectPropertyComparer
		/// applies.
		/// </summary>
		public ProjectGroupingCollection SortBySName(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("SName"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by FullName in place, like SName.
		/// </summary>
		public ProjectGroupingCollection SortByFullName(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("FullName"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		
		/// <summary>
		/// Sorts by Version in place. As with every sort here, the cast in the return statement
		/// requires this instance to be a ProjectGroupingCollection.
		/// </summary>
		public ProjectGroupingCollection SortByVersion(SortDirection sortDirection) 
		{
			InnerList.Sort(new ObjectPropertyComparer("Version"));
			if ((sortDirection == SortDirection.Descending))
			{
				InnerList.Reverse();
			}
			return ((ProjectGroupingCollection)(this));
		}
		#endregion
	}
}
