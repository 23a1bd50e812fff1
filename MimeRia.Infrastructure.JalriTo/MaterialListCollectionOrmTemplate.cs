/*
 * Typed search, filter and sort operations over the MaterialList items held by the
 * CollectionTemplate base. Each Find method walks the list in its current order and returns the
 * first item that the base Match accepts against the search value, or null. Each Filter method
 * gathers every accepted item into a new MaterialListCollection and leaves the source as it was.
 * Overloads without a CompareType use CompareType.Equal, and string overloads parse the text into
 * the property's type before searching, so bad text throws before any item is looked at. Sort
 * methods reorder this same collection in place and return it, so the order they leave behind is
 * what later Find, Filter and indexer calls see.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Abstract, and every sort returns this cast to MaterialListCollection. A runtime object that
	/// is not a MaterialListCollection (or derived from it) would therefore make each sort throw
	/// InvalidCastException after it has already reordered the list.
	/// </summary>
	[TypedCollection(typeof(MaterialList))]
	public abstract class MaterialListCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Hands typeof(MaterialList) to the base, matching the TypedCollection attribute. Every
		/// read below casts stored items to MaterialList, so anything else placed in List would
		/// make those casts throw.
		/// </summary>
		public MaterialListCollectionOrmTemplate() : base(typeof(MaterialList))
		{
		}

		/// <summary>
		/// Read-only by position: the getter casts the stored item and the setter always throws
		/// NotSupportedException, so items can't be replaced in place. Positions follow the current
		/// order, which any sort changes.
		/// </summary>
		public MaterialList this[int index]
		{
			get { return (MaterialList) List[index]; }
			// Thrown whatever the index or value, so assigning through the indexer never reaches
			// the list; new items must go through Add.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		/// <summary>
		/// Shortcut for the three-argument FilterBy with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Property chosen by name at runtime: item[property] is read on each MaterialList, so a
		/// misspelt name only shows up when this runs. Matches are appended in the source's current
		/// order to a fresh collection. An empty source, or no match, gives an empty collection,
		/// never null.
		/// </summary>
		public MaterialListCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				// The comparison is left entirely to the base Match. The item's value goes first
				// and the caller's value second, so with an ordering CompareType the item is the
				// left-hand side.
				if (Match(comparer, item[property], searchValue))
				{
					collection.Add(item);
				}
			}

			return collection;
		}

		/// <summary>
		/// Ascending shortcut for the two-argument SortBy.
		/// </summary>
		public MaterialListCollection SortBy(string property)
		{
			return SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts in place rather than building a sorted copy, using ObjectPropertyComparer on the
		/// named property. Descending is produced by sorting ascending and then reversing: keys 3,
		/// 1, 2 sort to 1, 2, 3 and reverse to 3, 2, 1.
		/// </summary>
		public MaterialListCollection SortBy(string property, SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer(property));
			// Because descending comes from reversal, items whose keys compare equal also come out
			// in the reverse of the relative order the ascending sort gave them.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			// The same instance comes back, so calls can be chained, e.g.
			// SortBy("State").FindBy(...), and the caller's own reference sees the new order too.
			return (MaterialListCollection) this;
		}

		/// <summary>
		/// Equal-comparison shortcut for the three-argument FindBy.
		/// </summary>
		public MaterialList FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Stops at the first accepted item in the current list order, so with duplicate values the
		/// result depends on any earlier sort. Null means nothing matched or the list was empty. As
		/// in FilterBy, the property is read by name on each item.
		/// </summary>
		public MaterialList FindBy(string property, object searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item[property], searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Returns whatever List.Add returns, which for an IList is the position the item was
		/// stored at. This is the only way in here, since the indexer setter throws.
		/// </summary>
		public int Add(MaterialList newMaterialList)
		{
			return List.Add(newMaterialList);
		}

		/// <summary>
		/// Equality lookup on the int key; the work is done by the two-argument overload.
		/// </summary>
		public MaterialList FindByMaterialListID(int searchValue)
		{
			return FindByMaterialListID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// MaterialListID is a plain int, while most other fields here are SqlTypes values or
		/// strings. The first accepted item wins and null means none.
		/// </summary>
		public MaterialList FindByMaterialListID(int searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.MaterialListID, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// The text goes through int.Parse first, e.g. "42" searches for 42. Non-numeric text
		/// throws FormatException and values outside the Int32 range throw OverflowException, so no
		/// search runs.
		/// </summary>
		public MaterialList FindByMaterialListID(string searchValue)
		{
			return FindByMaterialListID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Same parsing as the one-argument string overload, then the caller's comparison.
		/// </summary>
		public MaterialList FindByMaterialListID(string searchValue, CompareType comparer)
		{
			return FindByMaterialListID(int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// SiteID is compared as a SqlInt32; this Equal shortcut forwards to the overload below.
		/// </summary>
		public MaterialList FindBySiteID(SqlInt32 searchValue)
		{
			return FindBySiteID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// The SqlInt32 search value reaches Match unchanged alongside the item's SiteID, so how a
		/// SQL null on either side compares is decided by Match.
		/// </summary>
		public MaterialList FindBySiteID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.SiteID, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// SqlInt32.Parse turns the text into the SqlInt32 the typed overload expects. Text it
		/// can't read throws before the list is walked.
		/// </summary>
		public MaterialList FindBySiteID(string searchValue)
		{
			return FindBySiteID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Parses as above, then searches with the given comparison.
		/// </summary>
		public MaterialList FindBySiteID(string searchValue, CompareType comparer)
		{
			return FindBySiteID(SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// IDDKey is compared as a string, so there is no parsing overload; the text goes straight
		/// to Match.
		/// </summary>
		public MaterialList FindByIDDKey(string searchValue)
		{
			return FindByIDDKey(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// First item whose IDDKey Match accepts, or null.
		/// </summary>
		public MaterialList FindByIDDKey(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.IDDKey, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Same first-match lookup as FindByIDDKey, applied to AltJobNo.
		/// </summary>
		public MaterialList FindByAltJobNo(string searchValue)
		{
			return FindByAltJobNo(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns at the first accepted AltJobNo; later items with the same value are never
		/// reached.
		/// </summary>
		public MaterialList FindByAltJobNo(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.AltJobNo, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on MaterialListName with CompareType.Equal.
		/// </summary>
		public MaterialList FindByMaterialListName(string searchValue)
		{
			return FindByMaterialListName(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// With a non-Equal comparer, the first item in list order that Match accepts is returned,
		/// not the closest value.
		/// </summary>
		public MaterialList FindByMaterialListName(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.MaterialListName, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on PlanLevel with CompareType.Equal.
		/// </summary>
		public MaterialList FindByPlanLevel(string searchValue)
		{
			return FindByPlanLevel(searchValue, CompareType.Equal);
		}

		public MaterialList FindByPlanLevel(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.PlanLevel, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on DesignPath, text passed as given.
		/// </summary>
		public MaterialList FindByDesignPath(string searchValue)
		{
			return FindByDesignPath(searchValue, CompareType.Equal);
		}

		public MaterialList FindByDesignPath(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.DesignPath, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on Creator with CompareType.Equal.
		/// </summary>
		public MaterialList FindByCreator(string searchValue)
		{
			return FindByCreator(searchValue, CompareType.Equal);
		}

		public MaterialList FindByCreator(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Creator, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// CreationDateTime is a SqlDateTime; this Equal shortcut forwards to the typed overload.
		/// </summary>
		public MaterialList FindByCreationDateTime(SqlDateTime searchValue)
		{
			return FindByCreationDateTime(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Both the item's CreationDateTime and the search value reach Match as SqlDateTime values.
		/// </summary>
		public MaterialList FindByCreationDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.CreationDateTime, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// SqlDateTime.Parse reads the text as a date and time. Text that doesn't parse, or a
		/// moment outside the range SqlDateTime can hold, throws instead of searching.
		/// </summary>
		public MaterialList FindByCreationDateTime(string searchValue)
		{
			return FindByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByCreationDateTime(string searchValue, CompareType comparer)
		{
			return FindByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// ProductionDateTime is looked up the same way as CreationDateTime.
		/// </summary>
		public MaterialList FindByProductionDateTime(SqlDateTime searchValue)
		{
			return FindByProductionDateTime(searchValue, CompareType.Equal);
		}

		public MaterialList FindByProductionDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.ProductionDateTime, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Parses the text to SqlDateTime; unreadable or out-of-range text throws before the loop.
		/// </summary>
		public MaterialList FindByProductionDateTime(string searchValue)
		{
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByProductionDateTime(string searchValue, CompareType comparer)
		{
			return FindByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// DeliveryDateTime lookup with CompareType.Equal.
		/// </summary>
		public MaterialList FindByDeliveryDateTime(SqlDateTime searchValue)
		{
			return FindByDeliveryDateTime(searchValue, CompareType.Equal);
		}

		public MaterialList FindByDeliveryDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.DeliveryDateTime, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Parses with SqlDateTime.Parse, then searches with Equal.
		/// </summary>
		public MaterialList FindByDeliveryDateTime(string searchValue)
		{
			return FindByDeliveryDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByDeliveryDateTime(string searchValue, CompareType comparer)
		{
			return FindByDeliveryDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// String lookup on State with CompareType.Equal.
		/// </summary>
		public MaterialList FindByState(string searchValue)
		{
			return FindByState(searchValue, CompareType.Equal);
		}

		public MaterialList FindByState(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.State, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on Style with CompareType.Equal.
		/// </summary>
		public MaterialList FindByStyle(string searchValue)
		{
			return FindByStyle(searchValue, CompareType.Equal);
		}

		public MaterialList FindByStyle(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Style, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// AmountInches is a SqlDecimal; e.g. the string overload turns "12.5" into the SqlDecimal
		/// 12.5 before arriving here.
		/// </summary>
		public MaterialList FindByAmountInches(SqlDecimal searchValue)
		{
			return FindByAmountInches(searchValue, CompareType.Equal);
		}

		public MaterialList FindByAmountInches(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.AmountInches, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// SqlDecimal.Parse throws on text that isn't a decimal number, so no item is examined.
		/// </summary>
		public MaterialList FindByAmountInches(string searchValue)
		{
			return FindByAmountInches(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByAmountInches(string searchValue, CompareType comparer)
		{
			return FindByAmountInches(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// NSBPstockLengthFeet is compared as a SqlDecimal, like AmountInches.
		/// </summary>
		public MaterialList FindByNSBPstockLengthFeet(SqlDecimal searchValue)
		{
			return FindByNSBPstockLengthFeet(searchValue, CompareType.Equal);
		}

		public MaterialList FindByNSBPstockLengthFeet(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.NSBPstockLengthFeet, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Parses the text to SqlDecimal first; unreadable text throws.
		/// </summary>
		public MaterialList FindByNSBPstockLengthFeet(string searchValue)
		{
			return FindByNSBPstockLengthFeet(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByNSBPstockLengthFeet(string searchValue, CompareType comparer)
		{
			return FindByNSBPstockLengthFeet(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// The flag is a SqlBoolean, so besides true and false it can hold SQL null; how a null
		/// flag compares is left to Match.
		/// </summary>
		public MaterialList FindByRoundBeamsUpToNearestFoot(SqlBoolean searchValue)
		{
			return FindByRoundBeamsUpToNearestFoot(searchValue, CompareType.Equal);
		}

		public MaterialList FindByRoundBeamsUpToNearestFoot(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RoundBeamsUpToNearestFoot, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// The text is read by SqlBoolean.Parse, e.g. "true" or "false". Text it can't read throws
		/// before the search.
		/// </summary>
		public MaterialList FindByRoundBeamsUpToNearestFoot(string searchValue)
		{
			return FindByRoundBeamsUpToNearestFoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByRoundBeamsUpToNearestFoot(string searchValue, CompareType comparer)
		{
			return FindByRoundBeamsUpToNearestFoot(SqlBoolean.Parse(searchValue), comparer);
		}

		/// <summary>
		/// RimStockLengthFeet is compared as a SqlDecimal.
		/// </summary>
		public MaterialList FindByRimStockLengthFeet(SqlDecimal searchValue)
		{
			return FindByRimStockLengthFeet(searchValue, CompareType.Equal);
		}

		public MaterialList FindByRimStockLengthFeet(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RimStockLengthFeet, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Parses the text with SqlDecimal.Parse, then searches with Equal.
		/// </summary>
		public MaterialList FindByRimStockLengthFeet(string searchValue)
		{
			return FindByRimStockLengthFeet(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByRimStockLengthFeet(string searchValue, CompareType comparer)
		{
			return FindByRimStockLengthFeet(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Second SqlBoolean flag, searched like RoundBeamsUpToNearestFoot.
		/// </summary>
		public MaterialList FindByRoundRimUpToNearestFoot(SqlBoolean searchValue)
		{
			return FindByRoundRimUpToNearestFoot(searchValue, CompareType.Equal);
		}

		public MaterialList FindByRoundRimUpToNearestFoot(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RoundRimUpToNearestFoot, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Parses with SqlBoolean.Parse before the Equal search.
		/// </summary>
		public MaterialList FindByRoundRimUpToNearestFoot(string searchValue)
		{
			return FindByRoundRimUpToNearestFoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByRoundRimUpToNearestFoot(string searchValue, CompareType comparer)
		{
			return FindByRoundRimUpToNearestFoot(SqlBoolean.Parse(searchValue), comparer);
		}

		/// <summary>
		/// LastMaintUser is a string, so only string overloads exist.
		/// </summary>
		public MaterialList FindByLastMaintUser(string searchValue)
		{
			return FindByLastMaintUser(searchValue, CompareType.Equal);
		}

		public MaterialList FindByLastMaintUser(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.LastMaintUser, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// LastMaintDate is a SqlDateTime and has the same parsing overloads as the other date
		/// fields.
		/// </summary>
		public MaterialList FindByLastMaintDate(SqlDateTime searchValue)
		{
			return FindByLastMaintDate(searchValue, CompareType.Equal);
		}

		public MaterialList FindByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.LastMaintDate, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Unreadable or out-of-range date text throws from SqlDateTime.Parse.
		/// </summary>
		public MaterialList FindByLastMaintDate(string searchValue)
		{
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// String lookup on Status with CompareType.Equal.
		/// </summary>
		public MaterialList FindByStatus(string searchValue)
		{
			return FindByStatus(searchValue, CompareType.Equal);
		}

		public MaterialList FindByStatus(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Status, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on Notes; the whole value is handed to Match as it stands.
		/// </summary>
		public MaterialList FindByNotes(string searchValue)
		{
			return FindByNotes(searchValue, CompareType.Equal);
		}

		public MaterialList FindByNotes(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Notes, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// String lookup on PlanName with CompareType.Equal.
		/// </summary>
		public MaterialList FindByPlanName(string searchValue)
		{
			return FindByPlanName(searchValue, CompareType.Equal);
		}

		public MaterialList FindByPlanName(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.PlanName, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// OutfeedOptimization is compared as a string.
		/// </summary>
		public MaterialList FindByOutfeedOptimization(string searchValue)
		{
			return FindByOutfeedOptimization(searchValue, CompareType.Equal);
		}

		public MaterialList FindByOutfeedOptimization(string searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.OutfeedOptimization, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// Version is a SqlInt32, searched like SiteID.
		/// </summary>
		public MaterialList FindByVersion(SqlInt32 searchValue)
		{
			return FindByVersion(searchValue, CompareType.Equal);
		}

		public MaterialList FindByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Version, searchValue))
				{
					return (MaterialList) item;
				}
			}

			return null;
		}

		/// <summary>
		/// SqlInt32.Parse converts the text first; non-integer text throws.
		/// </summary>
		public MaterialList FindByVersion(string searchValue)
		{
			return FindByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		public MaterialList FindByVersion(string searchValue, CompareType comparer)
		{
			return FindByVersion(SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// From here on, the filter counterparts of the Find methods: the same comparisons, but
		/// every accepted item is kept instead of only the first.
		/// </summary>
		public MaterialListCollection FilterByMaterialListID(int searchValue)
		{
			return FilterByMaterialListID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Collects every item whose MaterialListID Match accepts, in the source's current order.
		/// The source keeps all of its items, and no match gives an empty collection.
		/// </summary>
		public MaterialListCollection FilterByMaterialListID(int searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.MaterialListID, searchValue))
				{
					collection.Add(item);
				}
			}
			// Copies this collection's Parent onto the result, so a filtered subset reports the
			// same parent as its source; an empty result gets it too.
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// int.Parse runs first, so "abc" throws FormatException and nothing is filtered.
		/// </summary>
		public MaterialListCollection FilterByMaterialListID(string searchValue)
		{
			return FilterByMaterialListID(int.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByMaterialListID(string searchValue, CompareType comparer)
		{
			return FilterByMaterialListID(int.Parse(searchValue), comparer);
		}

		/// <summary>
		/// SiteID filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterBySiteID(SqlInt32 searchValue)
		{
			return FilterBySiteID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Each item's SiteID and the SqlInt32 search value go to Match. Accepted items are
		/// appended in order, and the result's Parent is copied afterwards.
		/// </summary>
		public MaterialListCollection FilterBySiteID(SqlInt32 searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.SiteID, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses the text with SqlInt32.Parse before filtering.
		/// </summary>
		public MaterialListCollection FilterBySiteID(string searchValue)
		{
			return FilterBySiteID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterBySiteID(string searchValue, CompareType comparer)
		{
			return FilterBySiteID(SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// IDDKey filter; strings need no parsing.
		/// </summary>
		public MaterialListCollection FilterByIDDKey(string searchValue)
		{
			return FilterByIDDKey(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Every item whose IDDKey Match accepts is kept, so duplicates of one key all appear in
		/// the result.
		/// </summary>
		public MaterialListCollection FilterByIDDKey(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.IDDKey, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// AltJobNo filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByAltJobNo(string searchValue)
		{
			return FilterByAltJobNo(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByAltJobNo(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.AltJobNo, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// MaterialListName filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByMaterialListName(string searchValue)
		{
			return FilterByMaterialListName(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByMaterialListName(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.MaterialListName, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// PlanLevel filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByPlanLevel(string searchValue)
		{
			return FilterByPlanLevel(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByPlanLevel(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.PlanLevel, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// DesignPath filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByDesignPath(string searchValue)
		{
			return FilterByDesignPath(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByDesignPath(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.DesignPath, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Creator filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByCreator(string searchValue)
		{
			return FilterByCreator(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByCreator(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Creator, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// CreationDateTime filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByCreationDateTime(SqlDateTime searchValue)
		{
			return FilterByCreationDateTime(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Keeps every item whose SqlDateTime Match accepts. With an ordering CompareType the
		/// item's date is the left operand, as in the Find methods.
		/// </summary>
		public MaterialListCollection FilterByCreationDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.CreationDateTime, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// SqlDateTime.Parse runs first; unreadable or out-of-range text throws and no collection
		/// is built.
		/// </summary>
		public MaterialListCollection FilterByCreationDateTime(string searchValue)
		{
			return FilterByCreationDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByCreationDateTime(string searchValue, CompareType comparer)
		{
			return FilterByCreationDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// ProductionDateTime filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByProductionDateTime(SqlDateTime searchValue)
		{
			return FilterByProductionDateTime(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByProductionDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.ProductionDateTime, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlDateTime before filtering.
		/// </summary>
		public MaterialListCollection FilterByProductionDateTime(string searchValue)
		{
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByProductionDateTime(string searchValue, CompareType comparer)
		{
			return FilterByProductionDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// DeliveryDateTime filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByDeliveryDateTime(SqlDateTime searchValue)
		{
			return FilterByDeliveryDateTime(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByDeliveryDateTime(SqlDateTime searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.DeliveryDateTime, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlDateTime before filtering.
		/// </summary>
		public MaterialListCollection FilterByDeliveryDateTime(string searchValue)
		{
			return FilterByDeliveryDateTime(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByDeliveryDateTime(string searchValue, CompareType comparer)
		{
			return FilterByDeliveryDateTime(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// State filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByState(string searchValue)
		{
			return FilterByState(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByState(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.State, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Style filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByStyle(string searchValue)
		{
			return FilterByStyle(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByStyle(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Style, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// AmountInches filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByAmountInches(SqlDecimal searchValue)
		{
			return FilterByAmountInches(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Example: items holding 10, 12.5 and 12.5 inches searched with 12.5. If Match accepts the
		/// two 12.5 items, both land in the result in their current order, whereas
		/// FindByAmountInches would return only the first.
		/// </summary>
		public MaterialListCollection FilterByAmountInches(SqlDecimal searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.AmountInches, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// SqlDecimal.Parse converts the text first; unreadable text throws.
		/// </summary>
		public MaterialListCollection FilterByAmountInches(string searchValue)
		{
			return FilterByAmountInches(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByAmountInches(string searchValue, CompareType comparer)
		{
			return FilterByAmountInches(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// NSBPstockLengthFeet filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByNSBPstockLengthFeet(SqlDecimal searchValue)
		{
			return FilterByNSBPstockLengthFeet(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByNSBPstockLengthFeet(SqlDecimal searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.NSBPstockLengthFeet, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlDecimal before filtering.
		/// </summary>
		public MaterialListCollection FilterByNSBPstockLengthFeet(string searchValue)
		{
			return FilterByNSBPstockLengthFeet(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByNSBPstockLengthFeet(string searchValue, CompareType comparer)
		{
			return FilterByNSBPstockLengthFeet(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// RoundBeamsUpToNearestFoot filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByRoundBeamsUpToNearestFoot(SqlBoolean searchValue)
		{
			return FilterByRoundBeamsUpToNearestFoot(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Keeps items whose SqlBoolean flag Match accepts; how null flags compare is left to
		/// Match.
		/// </summary>
		public MaterialListCollection FilterByRoundBeamsUpToNearestFoot(SqlBoolean searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RoundBeamsUpToNearestFoot, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// SqlBoolean.Parse reads the text first; text it can't read throws.
		/// </summary>
		public MaterialListCollection FilterByRoundBeamsUpToNearestFoot(string searchValue)
		{
			return FilterByRoundBeamsUpToNearestFoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByRoundBeamsUpToNearestFoot(string searchValue, CompareType comparer)
		{
			return FilterByRoundBeamsUpToNearestFoot(SqlBoolean.Parse(searchValue), comparer);
		}

		/// <summary>
		/// RimStockLengthFeet filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByRimStockLengthFeet(SqlDecimal searchValue)
		{
			return FilterByRimStockLengthFeet(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByRimStockLengthFeet(SqlDecimal searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RimStockLengthFeet, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlDecimal before filtering.
		/// </summary>
		public MaterialListCollection FilterByRimStockLengthFeet(string searchValue)
		{
			return FilterByRimStockLengthFeet(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByRimStockLengthFeet(string searchValue, CompareType comparer)
		{
			return FilterByRimStockLengthFeet(SqlDecimal.Parse(searchValue), comparer);
		}

		/// <summary>
		/// RoundRimUpToNearestFoot filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByRoundRimUpToNearestFoot(SqlBoolean searchValue)
		{
			return FilterByRoundRimUpToNearestFoot(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByRoundRimUpToNearestFoot(SqlBoolean searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.RoundRimUpToNearestFoot, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlBoolean before filtering.
		/// </summary>
		public MaterialListCollection FilterByRoundRimUpToNearestFoot(string searchValue)
		{
			return FilterByRoundRimUpToNearestFoot(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByRoundRimUpToNearestFoot(string searchValue, CompareType comparer)
		{
			return FilterByRoundRimUpToNearestFoot(SqlBoolean.Parse(searchValue), comparer);
		}

		/// <summary>
		/// LastMaintUser filter; string only, so no parsing overloads.
		/// </summary>
		public MaterialListCollection FilterByLastMaintUser(string searchValue)
		{
			return FilterByLastMaintUser(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByLastMaintUser(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.LastMaintUser, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// LastMaintDate filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByLastMaintDate(SqlDateTime searchValue)
		{
			return FilterByLastMaintDate(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.LastMaintDate, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Parses to SqlDateTime before filtering.
		/// </summary>
		public MaterialListCollection FilterByLastMaintDate(string searchValue)
		{
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Status filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByStatus(string searchValue)
		{
			return FilterByStatus(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByStatus(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Status, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Notes filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByNotes(string searchValue)
		{
			return FilterByNotes(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByNotes(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Notes, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// PlanName filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByPlanName(string searchValue)
		{
			return FilterByPlanName(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByPlanName(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.PlanName, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// OutfeedOptimization filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByOutfeedOptimization(string searchValue)
		{
			return FilterByOutfeedOptimization(searchValue, CompareType.Equal);
		}

		public MaterialListCollection FilterByOutfeedOptimization(string searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.OutfeedOptimization, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// Version filter with CompareType.Equal.
		/// </summary>
		public MaterialListCollection FilterByVersion(SqlInt32 searchValue)
		{
			return FilterByVersion(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Same gather-then-copy-Parent steps as the other filters, comparing SqlInt32 versions.
		/// </summary>
		public MaterialListCollection FilterByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			MaterialListCollection collection = new MaterialListCollection();
			foreach (MaterialList item in List)
			{
				if (Match(comparer, item.Version, searchValue))
				{
					collection.Add(item);
				}
			}
			collection.Parent = Parent;
			return collection;
		}

		/// <summary>
		/// SqlInt32.Parse converts the text first; non-integer text throws.
		/// </summary>
		public MaterialListCollection FilterByVersion(string searchValue)
		{
			return FilterByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		public MaterialListCollection FilterByVersion(string searchValue, CompareType comparer)
		{
			return FilterByVersion(SqlInt32.Parse(searchValue), comparer);
		}

		/// <summary>
		/// Fixed-name form of SortBy. The property name is a string literal passed to
		/// ObjectPropertyComparer, so the compiler doesn't tie it to MaterialListID, and renaming
		/// the property means updating this text. There is no ascending shortcut, so a direction is
		/// always required.
		/// </summary>
		public MaterialListCollection SortByMaterialListID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("MaterialListID"));
			// Descending is the ascending result reversed, e.g. IDs 7, 2, 5 sort to 2, 5, 7 and
			// then become 7, 5, 2.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			// Returns this same reordered collection, not a copy.
			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on SiteID; indexes taken before the call point at different items
		/// afterwards.
		/// </summary>
		public MaterialListCollection SortBySiteID(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("SiteID"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on IDDKey, compared by ObjectPropertyComparer.
		/// </summary>
		public MaterialListCollection SortByIDDKey(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("IDDKey"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on AltJobNo; a following FindByAltJobNo returns the first match in this
		/// new order.
		/// </summary>
		public MaterialListCollection SortByAltJobNo(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("AltJobNo"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on MaterialListName.
		/// </summary>
		public MaterialListCollection SortByMaterialListName(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("MaterialListName"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on PlanLevel.
		/// </summary>
		public MaterialListCollection SortByPlanLevel(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("PlanLevel"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on DesignPath.
		/// </summary>
		public MaterialListCollection SortByDesignPath(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("DesignPath"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on Creator; a filter run afterwards keeps this order in its result, since
		/// filters walk the list as it stands.
		/// </summary>
		public MaterialListCollection SortByCreator(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Creator"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on CreationDateTime.
		/// </summary>
		public MaterialListCollection SortByCreationDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("CreationDateTime"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on ProductionDateTime.
		/// </summary>
		public MaterialListCollection SortByProductionDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("ProductionDateTime"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on DeliveryDateTime.
		/// </summary>
		public MaterialListCollection SortByDeliveryDateTime(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("DeliveryDateTime"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on State.
		/// </summary>
		public MaterialListCollection SortByState(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("State"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on Style.
		/// </summary>
		public MaterialListCollection SortByStyle(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Style"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on AmountInches.
		/// </summary>
		public MaterialListCollection SortByAmountInches(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("AmountInches"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on NSBPstockLengthFeet.
		/// </summary>
		public MaterialListCollection SortByNSBPstockLengthFeet(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("NSBPstockLengthFeet"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on the RoundBeamsUpToNearestFoot flag.
		/// </summary>
		public MaterialListCollection SortByRoundBeamsUpToNearestFoot(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("RoundBeamsUpToNearestFoot"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on RimStockLengthFeet.
		/// </summary>
		public MaterialListCollection SortByRimStockLengthFeet(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("RimStockLengthFeet"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on the RoundRimUpToNearestFoot flag.
		/// </summary>
		public MaterialListCollection SortByRoundRimUpToNearestFoot(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("RoundRimUpToNearestFoot"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on LastMaintUser.
		/// </summary>
		public MaterialListCollection SortByLastMaintUser(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintUser"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on LastMaintDate.
		/// </summary>
		public MaterialListCollection SortByLastMaintDate(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on Status.
		/// </summary>
		public MaterialListCollection SortByStatus(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Status"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on Notes.
		/// </summary>
		public MaterialListCollection SortByNotes(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Notes"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on PlanName.
		/// </summary>
		public MaterialListCollection SortByPlanName(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("PlanName"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on OutfeedOptimization.
		/// </summary>
		public MaterialListCollection SortByOutfeedOptimization(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("OutfeedOptimization"));
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}

		/// <summary>
		/// In-place sort on Version. As with every sort here, the literal must match the property
		/// name exactly.
		/// </summary>
		public MaterialListCollection SortByVersion(SortDirection sortDirection)
		{
			InnerList.Sort(new ObjectPropertyComparer("Version"));
			// Reversing after the ascending sort gives highest-first order, and items with equal
			// versions also swap their relative order.
			if (sortDirection == SortDirection.Descending)
				InnerList.Reverse();

			return (MaterialListCollection) this;
		}
	}
}
