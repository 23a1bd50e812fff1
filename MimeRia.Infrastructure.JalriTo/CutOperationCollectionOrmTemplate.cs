/*
 * Gives a list of CutOperation objects typed lookup, filtering and sorting on top of the OrmLib
 * collection base. Each Find method walks List in its current order and returns the first item
 * whose field passes the inherited Match test under the chosen CompareType, or null. Each Filter
 * method runs the same walk but gathers every match into a new CutOperationCollection. Each Sort
 * method reorders InnerList in place and returns this same instance. String overloads parse their
 * text into the field's type before delegating, and overloads without a comparer use
 * CompareType.Equals.
 */
namespace MimeRia.Infrastructure.JalriTo
{
   /// <summary>
   /// The attribute and the base constructor call both give OrmLib the element type CutOperation,
   /// so a change of element type has to be made in both places.
   /// </summary>
   [OrmLib.TypedCollectionAttribute(typeof(CutOperation))]
   public abstract class CutOperationCollectionOrmTemplate: OrmLib.CollectionTemplate {
      public CutOperationCollectionOrmTemplate() : base(typeof(CutOperation)) {
      }
      /// <summary>
      /// Read-only typed access by position. The getter casts the untyped List entry back to
      /// CutOperation, and an index outside 0 to Count-1 throws from List.
      /// </summary>
      public CutOperation this[int index] {
         get {
            return (CutOperation)List[index];
         }
         set {
            // Replacing an entry by position is refused, so items enter only through Add, which
            // appends. To change an entry, edit the CutOperation object the getter returns: it is
            // a reference type, since the Find methods can return null.
            throw new System.NotSupportedException("Please use the Add() method.");
         }
      }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterBy(string property,object searchValue) { return FilterBy(property, searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Reads the field by name through the CutOperation string indexer, so property must be a
      /// name that indexer accepts, and a misspelt name only shows up at run time. Unlike the typed
      /// Filter methods further down, this overload does not assign Parent on the result.
      /// </summary>
      public CutOperationCollection FilterBy(string property,object searchValue, OrmLib.CompareType comparer) {
         // A fresh collection is built on every call and holds the same CutOperation references as
         // this one. Edits to an item show up in both collections, but adding to or removing from
         // the result leaves this collection's membership unchanged.
         CutOperationCollection colReturn = new CutOperationCollection();
         // The walk follows the current list order, so matches keep their relative order. An empty
         // source or no matches gives an empty collection, never null.
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation[property], searchValue)) colReturn.Add(cutOperation);
         return colReturn;
      }

      /// <summary>
      /// Shorthand that sorts ascending.
      /// </summary>
      public CutOperationCollection SortBy(string property) { return SortBy(property, OrmLib.SortDirection.Asc); }
      public CutOperationCollection SortBy(string property, OrmLib.SortDirection sortDirection) {
         // Sorts InnerList itself, not a copy. The caller's collection is reordered, and the same
         // instance comes back, which allows chaining such as SortBy(...).FindBy(...).
         InnerList.Sort(new OrmLib.ObjectPropertyComparer(property));
         // Descending order comes from reversing the ascending result. Values 3, 1, 2 sort to 1,
         // 2, 3 and reverse to 3, 2, 1. Items that compare equal also have their post-sort
         // relative order flipped by the reversal.
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperation FindBy(string property,object searchValue) { return FindBy(property, searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Same name-based field access as FilterBy, but the walk stops at the first hit. Null means
      /// both "no match" and "collection empty", so callers must check for it before using the
      /// result.
      /// </summary>
      public CutOperation FindBy(string property,object searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation[property], searchValue)) return cutOperation;
         return null;
      }
      /// <summary>
      /// Appends to the end and returns the number List.Add gives back for the new entry. Find and
      /// Filter walks see items in this insertion order until a Sort call reorders them.
      /// </summary>
      public int Add(CutOperation newCutOperation) {
         return List.Add(newCutOperation);
      }
      /// <summary>
      /// CutOperationID is a plain int, while the other fields use SqlTypes, so this family takes
      /// int and its string overloads use int.Parse.
      /// </summary>
      public CutOperation FindByCutOperationID(int searchValue) { return FindByCutOperationID(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Returns the first match in list order. For IDs 5, 7 and 5 in that order, an Equals search
      /// for 5 returns the item at position 0, and the later duplicate is never reached.
      /// </summary>
      public CutOperation FindByCutOperationID(int searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutOperationID,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// int.Parse runs before the walk, so null, non-numeric text or a value beyond int's range
      /// such as "2147483648" throws even when the collection is empty.
      /// </summary>
      public CutOperation FindByCutOperationID(string searchValue) { return FindByCutOperationID(int.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByCutOperationID(string searchValue, OrmLib.CompareType comparer) { return FindByCutOperationID(int.Parse(searchValue), comparer); }
      /// <summary>
      /// The field and search value are SqlInt32, which can hold SqlInt32.Null. Whether a Null
      /// search value matches anything is decided entirely by the inherited Match.
      /// </summary>
      public CutOperation FindByCutOperationRootID(System.Data.SqlTypes.SqlInt32 searchValue) { return FindByCutOperationRootID(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByCutOperationRootID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutOperationRootID,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// SqlInt32.Parse converts the text first and throws on text it cannot read, before any item
      /// is examined.
      /// </summary>
      public CutOperation FindByCutOperationRootID(string searchValue) { return FindByCutOperationRootID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByCutOperationRootID(string searchValue, OrmLib.CompareType comparer) { return FindByCutOperationRootID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// CutType is already a string, so the search text goes straight to Match with no parsing,
      /// and this field has no separate parse overload.
      /// </summary>
      public CutOperation FindByCutType(string searchValue) { return FindByCutType(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByCutType(string searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutType,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// X is a SqlDecimal. With a comparer other than Equals, the result is the first qualifying
      /// item in list order, not the one with the smallest or largest X.
      /// </summary>
      public CutOperation FindByX(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByX(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByX(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.X,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// SqlDecimal.Parse turns text such as "12.50" into the search value. Text it cannot read
      /// throws before the walk.
      /// </summary>
      public CutOperation FindByX(string searchValue) { return FindByX(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByX(string searchValue, OrmLib.CompareType comparer) { return FindByX(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      public CutOperation FindByY(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByY(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByY(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Y,searchValue)) return cutOperation;
         return null;
      }

      public CutOperation FindByY(string searchValue) { return FindByY(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByY(string searchValue, OrmLib.CompareType comparer) { return FindByY(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Same first-match walk over Angle. Sorting first, for example with SortByAngle, changes
      /// which item a non-Equals search returns, because the walk follows the current order.
      /// </summary>
      public CutOperation FindByAngle(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByAngle(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByAngle(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Angle,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlDecimal and delegates with CompareType.Equals.
      /// </summary>
      public CutOperation FindByAngle(string searchValue) { return FindByAngle(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByAngle(string searchValue, OrmLib.CompareType comparer) { return FindByAngle(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over Bevel, a SqlDecimal field, returning null when nothing passes Match.
      /// </summary>
      public CutOperation FindByBevel(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByBevel(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByBevel(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Bevel,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlDecimal before delegating. A parse failure surfaces as an exception,
      /// never as a null result.
      /// </summary>
      public CutOperation FindByBevel(string searchValue) { return FindByBevel(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByBevel(string searchValue, OrmLib.CompareType comparer) { return FindByBevel(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over Diameter. The typed overload avoids the name lookup that FindBy
      /// needs, so a renamed property is caught by the compiler here.
      /// </summary>
      public CutOperation FindByDiameter(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByDiameter(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByDiameter(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Diameter,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlDecimal and delegates with CompareType.Equals.
      /// </summary>
      public CutOperation FindByDiameter(string searchValue) { return FindByDiameter(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByDiameter(string searchValue, OrmLib.CompareType comparer) { return FindByDiameter(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over Length, a SqlDecimal.
      /// </summary>
      public CutOperation FindByLength(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByLength(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByLength(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Length,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// String form for Length. Parsing happens once, not once per item.
      /// </summary>
      public CutOperation FindByLength(string searchValue) { return FindByLength(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByLength(string searchValue, OrmLib.CompareType comparer) { return FindByLength(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over Width, a SqlDecimal.
      /// </summary>
      public CutOperation FindByWidth(System.Data.SqlTypes.SqlDecimal searchValue) { return FindByWidth(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByWidth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Width,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlDecimal and delegates with CompareType.Equals.
      /// </summary>
      public CutOperation FindByWidth(string searchValue) { return FindByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByWidth(string searchValue, OrmLib.CompareType comparer) { return FindByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over MaterialListDetailID, a SqlInt32. When several items share the same
      /// value, only the earliest in current order is returned; use FilterByMaterialListDetailID to
      /// get them all.
      /// </summary>
      public CutOperation FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue) { return FindByMaterialListDetailID(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.MaterialListDetailID,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlInt32 before delegating.
      /// </summary>
      public CutOperation FindByMaterialListDetailID(string searchValue) { return FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByMaterialListDetailID(string searchValue, OrmLib.CompareType comparer) { return FindByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// State is a string field, so, as with CutType, there is no parse overload.
      /// </summary>
      public CutOperation FindByState(string searchValue) { return FindByState(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Returns the first item whose State passes Match against the given text, or null.
      /// </summary>
      public CutOperation FindByState(string searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.State,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// LastMaintDate is a SqlDateTime. How Match compares such values under each CompareType is
      /// left to the inherited Match.
      /// </summary>
      public CutOperation FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue) { return FindByLastMaintDate(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.LastMaintDate,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// SqlDateTime.Parse reads the text first. Unreadable text, or a value outside SqlDateTime's
      /// supported range, throws before the walk.
      /// </summary>
      public CutOperation FindByLastMaintDate(string searchValue) { return FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByLastMaintDate(string searchValue, OrmLib.CompareType comparer) { return FindByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer); }
      /// <summary>
      /// IsDelete is a SqlBoolean, which has True, False and Null states. The search value is
      /// passed to Match as given.
      /// </summary>
      public CutOperation FindByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue) { return FindByIsDelete(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.IsDelete,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// SqlBoolean.Parse converts the text before delegating, and text it rejects throws.
      /// </summary>
      public CutOperation FindByIsDelete(string searchValue) { return FindByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByIsDelete(string searchValue, OrmLib.CompareType comparer) { return FindByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer); }
      /// <summary>
      /// First-match walk over Version, a SqlInt32.
      /// </summary>
      public CutOperation FindByVersion(System.Data.SqlTypes.SqlInt32 searchValue) { return FindByVersion(searchValue, OrmLib.CompareType.Equals); }
      public CutOperation FindByVersion(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Version,searchValue)) return cutOperation;
         return null;
      }

      /// <summary>
      /// Parses the text as SqlInt32 and delegates with CompareType.Equals.
      /// </summary>
      public CutOperation FindByVersion(string searchValue) { return FindByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperation FindByVersion(string searchValue, OrmLib.CompareType comparer) { return FindByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByCutOperationID(int searchValue) { return FilterByCutOperationID(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Same walk as FindByCutOperationID but keeps every match. For IDs 5, 7 and 5, an Equals
      /// filter for 5 yields a two-item collection in that order.
      /// </summary>
      public CutOperationCollection FilterByCutOperationID(int searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutOperationID,searchValue)) colReturn.Add(cutOperation);
         // Copies this collection's Parent onto the result, so the subset carries the same Parent
         // value as its source. The generic FilterBy near the top does not do this.
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      /// <summary>
      /// int.Parse runs once before filtering. Bad text throws, and an empty source does not
      /// prevent the throw.
      /// </summary>
      public CutOperationCollection FilterByCutOperationID(string searchValue) { return FilterByCutOperationID(int.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByCutOperationID(string searchValue, OrmLib.CompareType comparer) { return FilterByCutOperationID(int.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByCutOperationRootID(System.Data.SqlTypes.SqlInt32 searchValue) { return FilterByCutOperationRootID(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Gathers every item whose CutOperationRootID passes Match. This gives a way to collect all
      /// items that share one root value.
      /// </summary>
      public CutOperationCollection FilterByCutOperationRootID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutOperationRootID,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      /// <summary>
      /// Parses the text as SqlInt32 before filtering.
      /// </summary>
      public CutOperationCollection FilterByCutOperationRootID(string searchValue) { return FilterByCutOperationRootID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByCutOperationRootID(string searchValue, OrmLib.CompareType comparer) { return FilterByCutOperationRootID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// CutType filter takes the string directly, with no parse step.
      /// </summary>
      public CutOperationCollection FilterByCutType(string searchValue) { return FilterByCutType(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Returns all items whose CutType passes Match. An empty result is an empty collection with
      /// Parent still copied across.
      /// </summary>
      public CutOperationCollection FilterByCutType(string searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.CutType,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByX(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByX(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose X passes Match. Results can be narrowed further by calling another
      /// Filter method on the returned collection, for example FilterByX(...).FilterByY(...).
      /// </summary>
      public CutOperationCollection FilterByX(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.X,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      /// <summary>
      /// Parses the text as SqlDecimal and delegates with CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByX(string searchValue) { return FilterByX(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByX(string searchValue, OrmLib.CompareType comparer) { return FilterByX(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByY(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByY(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Y passes Match, in current list order.
      /// </summary>
      public CutOperationCollection FilterByY(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Y,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByY(string searchValue) { return FilterByY(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByY(string searchValue, OrmLib.CompareType comparer) { return FilterByY(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByAngle(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByAngle(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Angle passes Match. The result shares item references with this
      /// collection.
      /// </summary>
      public CutOperationCollection FilterByAngle(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Angle,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByAngle(string searchValue) { return FilterByAngle(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByAngle(string searchValue, OrmLib.CompareType comparer) { return FilterByAngle(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByBevel(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByBevel(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Bevel passes Match.
      /// </summary>
      public CutOperationCollection FilterByBevel(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Bevel,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByBevel(string searchValue) { return FilterByBevel(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByBevel(string searchValue, OrmLib.CompareType comparer) { return FilterByBevel(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByDiameter(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByDiameter(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Diameter passes Match.
      /// </summary>
      public CutOperationCollection FilterByDiameter(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Diameter,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByDiameter(string searchValue) { return FilterByDiameter(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByDiameter(string searchValue, OrmLib.CompareType comparer) { return FilterByDiameter(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByLength(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByLength(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Length passes Match. Sorting the result afterwards reorders only the
      /// result, because it has its own list.
      /// </summary>
      public CutOperationCollection FilterByLength(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Length,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByLength(string searchValue) { return FilterByLength(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByLength(string searchValue, OrmLib.CompareType comparer) { return FilterByLength(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByWidth(System.Data.SqlTypes.SqlDecimal searchValue) { return FilterByWidth(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Width passes Match.
      /// </summary>
      public CutOperationCollection FilterByWidth(System.Data.SqlTypes.SqlDecimal searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Width,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByWidth(string searchValue) { return FilterByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByWidth(string searchValue, OrmLib.CompareType comparer) { return FilterByWidth(System.Data.SqlTypes.SqlDecimal.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue) { return FilterByMaterialListDetailID(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose MaterialListDetailID passes Match, which gathers every item sharing
      /// one such value.
      /// </summary>
      public CutOperationCollection FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.MaterialListDetailID,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByMaterialListDetailID(string searchValue) { return FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByMaterialListDetailID(string searchValue, OrmLib.CompareType comparer) { return FilterByMaterialListDetailID(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// State filter takes the string directly, with no parse step.
      /// </summary>
      public CutOperationCollection FilterByState(string searchValue) { return FilterByState(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose State passes Match against the given text.
      /// </summary>
      public CutOperationCollection FilterByState(string searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.State,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue) { return FilterByLastMaintDate(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose LastMaintDate passes Match. With a non-Equals comparer, this selects
      /// every item on one side of the given value, in list order rather than date order.
      /// </summary>
      public CutOperationCollection FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.LastMaintDate,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByLastMaintDate(string searchValue) { return FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByLastMaintDate(string searchValue, OrmLib.CompareType comparer) { return FilterByLastMaintDate(System.Data.SqlTypes.SqlDateTime.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue) { return FilterByIsDelete(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose IsDelete passes Match. If Match treats Equals as value equality,
      /// flags True, False, True filtered with SqlBoolean.True give a two-item collection.
      /// </summary>
      public CutOperationCollection FilterByIsDelete(System.Data.SqlTypes.SqlBoolean searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.IsDelete,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByIsDelete(string searchValue) { return FilterByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByIsDelete(string searchValue, OrmLib.CompareType comparer) { return FilterByIsDelete(System.Data.SqlTypes.SqlBoolean.Parse(searchValue), comparer); }
      /// <summary>
      /// Shorthand for the comparer overload below, using CompareType.Equals.
      /// </summary>
      public CutOperationCollection FilterByVersion(System.Data.SqlTypes.SqlInt32 searchValue) { return FilterByVersion(searchValue, OrmLib.CompareType.Equals); }
      /// <summary>
      /// Keeps all items whose Version passes Match.
      /// </summary>
      public CutOperationCollection FilterByVersion(System.Data.SqlTypes.SqlInt32 searchValue, OrmLib.CompareType comparer) {
         CutOperationCollection colReturn = new CutOperationCollection();
         foreach(CutOperation cutOperation in List)
            if (Match(comparer, cutOperation.Version,searchValue)) colReturn.Add(cutOperation);
         colReturn.Parent  = this.Parent;
         return colReturn;
      }

      public CutOperationCollection FilterByVersion(string searchValue) { return FilterByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), OrmLib.CompareType.Equals); }
      public CutOperationCollection FilterByVersion(string searchValue, OrmLib.CompareType comparer) { return FilterByVersion(System.Data.SqlTypes.SqlInt32.Parse(searchValue), comparer); }
      /// <summary>
      /// Unlike SortBy, the typed Sort methods have no overload that defaults to ascending, so the
      /// caller always passes a direction.
      /// </summary>
      public CutOperationCollection SortByCutOperationID(OrmLib.SortDirection sortDirection) {
         // The property name is a string literal handed to ObjectPropertyComparer, so the compiler
         // will not catch a mismatch if the CutOperation property is renamed.
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("CutOperationID"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// Sorts this collection in place by CutOperationRootID, reversing for Desc, and returns the
      /// same instance.
      /// </summary>
      public CutOperationCollection SortByCutOperationRootID(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("CutOperationRootID"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// The order of the string field CutType is whatever ObjectPropertyComparer defines for
      /// strings.
      /// </summary>
      public CutOperationCollection SortByCutType(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("CutType"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by X. Any Find call made afterwards returns the earliest match in this new
      /// order.
      /// </summary>
      public CutOperationCollection SortByX(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("X"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Y, reversing the ascending result for Desc.
      /// </summary>
      public CutOperationCollection SortByY(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Y"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Angle, reversing the ascending result for Desc.
      /// </summary>
      public CutOperationCollection SortByAngle(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Angle"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Bevel.
      /// </summary>
      public CutOperationCollection SortByBevel(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Bevel"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Diameter.
      /// </summary>
      public CutOperationCollection SortByDiameter(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Diameter"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Length. For lengths 3, 1, 2 with Desc, the ascending pass gives 1, 2, 3
      /// and the reversal gives 3, 2, 1.
      /// </summary>
      public CutOperationCollection SortByLength(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Length"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Width.
      /// </summary>
      public CutOperationCollection SortByWidth(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Width"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by MaterialListDetailID, which groups items sharing a value next to each
      /// other.
      /// </summary>
      public CutOperationCollection SortByMaterialListDetailID(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("MaterialListDetailID"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by State, ordered as ObjectPropertyComparer orders strings.
      /// </summary>
      public CutOperationCollection SortByState(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("State"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by LastMaintDate. Desc puts the item the comparer ranks latest first.
      /// </summary>
      public CutOperationCollection SortByLastMaintDate(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("LastMaintDate"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by IsDelete, which places the items that share a flag value next to each
      /// other.
      /// </summary>
      public CutOperationCollection SortByIsDelete(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("IsDelete"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

      /// <summary>
      /// In-place sort by Version. As with every Sort method here, the return value is this
      /// collection, not a sorted copy.
      /// </summary>
      public CutOperationCollection SortByVersion(OrmLib.SortDirection sortDirection) {
         InnerList.Sort(new OrmLib.ObjectPropertyComparer("Version"));
         if (sortDirection == OrmLib.SortDirection.Desc) InnerList.Reverse();
         return (CutOperationCollection)this;
      }

   }
}
