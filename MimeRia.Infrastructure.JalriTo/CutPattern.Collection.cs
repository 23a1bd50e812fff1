/*
 * Defines a typed collection of CutPattern items with lookup, filtering and sorting on top of
 * OrmLib's CollectionTemplate. Items enter only through Add; the indexer setter throws. Each
 * FindBy method returns the first item in the current list order whose value passes base.Match, or
 * null. Each FilterBy method copies the matching references into a new CutPatternCollection and
 * leaves this one unchanged. Each SortBy method reorders this collection's inner list and returns
 * the same instance, so sorting first changes which item a later FindBy returns.
 */
using System;
using System.Data.SqlTypes;
using System.Collections;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The attribute and the constructor's base call both name CutPattern as the element type, so
	/// the two must be changed together.
	/// </summary>
	[TypedCollection(typeof(CutPattern))]
	public abstract class CutPatternCollectionOrmTemplate : CollectionTemplate
	{
		#region Constructors...
		/// <summary>
		/// The base class is given the element type here; this class adds no fields of its own, and
		/// every member below works on the state the base holds.
		/// </summary>
		public CutPatternCollectionOrmTemplate() : base( typeof(CutPattern) ) {}

		#endregion Constructors...
		
		#region Properties...

		/// <summary>
		/// Read-only in practice: reading casts the stored item back to CutPattern, and assigning
		/// through the indexer always throws.
		/// </summary>
		public CutPattern this[ int index ]
		{
			get
			{
				// Add in this class accepts only CutPattern, so items added through it cast back
				// without error here.
				return (CutPattern)base.List[ index ];
			}
			// Because this throws NotSupportedException, code that swaps an item by index has to
			// remove it and call Add instead; the new item then goes to the end, not into the old
			// slot.
			set
			{
				// I don't want users to set anything using an indexer... 
				// Please use the concrete add method.
				throw new NotSupportedException( "Please use the Add() method." );
			}
		}
		
		#endregion Properties...
		
		#region LINQ-ish methods
		/// <summary>
		/// Shorthand that fixes the comparison to CompareType.Equal.
		/// </summary>
		public CutPatternCollection FilterBy( string property, object searchValue )
		{
			return FilterBy( property, searchValue, CompareType.Equal );
		}

		/// <summary>
		/// The property is chosen by name at run time, so a misspelled name is not caught at
		/// compile time; it is read through CutPattern's string indexer for each item. For three
		/// items with ComboLength 10, 20 and 10, filtering on "ComboLength" with 10 and Equal gives
		/// a new collection with the first and third items, and this collection still holds all
		/// three.
		/// </summary>
		public CutPatternCollection FilterBy( string property, object searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
			foreach ( CutPattern myCutPattern in base.List )
			{ 
				// The item's value goes first and the search value second, the same order used by
				// every Find and Filter method in this class.
				if ( base.Match( comparer, myCutPattern[ property ], searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			// Unlike the typed FilterBy<Property> methods below, this path does not copy Parent
			// onto the result, so the returned collection keeps whatever Parent a new
			// CutPatternCollection starts with.
			return objectCollection;
		}

		/// <summary>
		/// Shorthand for an ascending sort on the named property.
		/// </summary>
		public CutPatternCollection SortBy( string property )
		{
			return SortBy( property, SortDirection.Ascending );
		}

		/// <summary>
		/// Sorts this collection itself rather than a copy, so every holder of this instance sees
		/// the new order. The returned value is the same object, which lets calls be chained, for
		/// example SortBy("Score").FindBy(...).
		/// </summary>
		public CutPatternCollection SortBy( string property, SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( property ) );
			// Descending order comes from sorting ascending and then reversing the whole list.
			// Items the comparer treats as equal therefore also swap their relative order: if the
			// sort leaves A before B with equal values, the descending result has B before A.
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			// The cast succeeds only when the runtime object is a CutPatternCollection; on any
			// other subclass it throws InvalidCastException after the sort has already been
			// applied.
			return (CutPatternCollection)this;
		}

		/// <summary>
		/// Returns the first item whose named property equals searchValue, in the current list
		/// order.
		/// </summary>
		public CutPattern FindBy( string property, object searchValue )
		{
			return FindBy( property, searchValue, CompareType.Equal );
		}

		/// <summary>
		/// Stops at the first match, so when several items match, the one returned depends on the
		/// current order, which any earlier SortBy call has changed. An empty collection, or one
		/// with no match, returns null, so callers must check the result before using it.
		/// </summary>
		public CutPattern FindBy( string property, object searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List )
			{ 
				if ( base.Match(comparer, myCutPattern[ property ], searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		#endregion LINQ-ish methods
		
		#region IList/Add/AddRange methods...
		/// <summary>
		/// Use this method to add a CutPattern 
		/// to the underlying collection.
		/// </summary>
		/// <param name="newCutPattern">The new CutPattern.</param>
		public int Add( CutPattern newCutPattern )
		{
			// Passes the item to the base IList and returns the index it reports; a new item goes
			// to the end, so the first Add on an empty collection reports 0.
			return base.List.Add (newCutPattern);
		}
		#endregion IList/Add/AddRange methods...


		#region FindBy<Property> methods

		/// <summary>
		/// The only typed search that takes a plain int; all the other properties are searched with
		/// SqlTypes values.
		/// </summary>
		public CutPattern FindByCutPatternID( int searchValue )
		{
			return FindByCutPatternID( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Scans the items in order and returns the first CutPatternID that passes the comparer, or
		/// null when none does.
		/// </summary>
		public CutPattern FindByCutPatternID( int searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.CutPatternID, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByCutPatternID( string searchValue )
		{
		    // Int32.Parse throws on null, on text that is not an integer, and on values outside
		    // the Int32 range such as "3000000000", so a bad string fails before any item is
		    // examined. For "42", the search becomes FindByCutPatternID(42, Equal).
		    return FindByCutPatternID( Int32.Parse( searchValue ), CompareType.Equal );
		}
		
		/// <summary>
		/// Same parsing as the overload above, but the caller chooses the comparison.
		/// </summary>
		public CutPattern FindByCutPatternID( string searchValue, CompareType comparer )
		{
		    return FindByCutPatternID( Int32.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Takes SqlBoolean, so a plain C# bool converts implicitly at the call site.
		/// </summary>
		public CutPattern FindByIsOptimized( SqlBoolean searchValue )
		{
			return FindByIsOptimized( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Returns the first item whose IsOptimized passes the comparer against the search value,
		/// or null.
		/// </summary>
		public CutPattern FindByIsOptimized( SqlBoolean searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.IsOptimized, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByIsOptimized( string searchValue )
		{
		    // SqlBoolean.Parse runs before the search starts, so text it rejects throws and no
		    // item is examined.
		    return FindByIsOptimized( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByIsOptimized( string searchValue, CompareType comparer )
		{
		    return FindByIsOptimized( SqlBoolean.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same pattern as IsOptimized, applied to HasElrotix.
		/// </summary>
		public CutPattern FindByHasElrotix( SqlBoolean searchValue )
		{
			return FindByHasElrotix( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// The first HasElrotix match in the current list order wins; the result is null when none
		/// matches.
		/// </summary>
		public CutPattern FindByHasElrotix( SqlBoolean searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.HasElrotix, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByHasElrotix( string searchValue )
		{
		    return FindByHasElrotix( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByHasElrotix( string searchValue, CompareType comparer )
		{
		    return FindByHasElrotix( SqlBoolean.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same pattern again, for IsDecorated.
		/// </summary>
		public CutPattern FindByIsDecorated( SqlBoolean searchValue )
		{
			return FindByIsDecorated( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByIsDecorated( SqlBoolean searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.IsDecorated, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByIsDecorated( string searchValue )
		{
		    return FindByIsDecorated( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByIsDecorated( string searchValue, CompareType comparer )
		{
		    return FindByIsDecorated( SqlBoolean.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same pattern, for CanAddCutPiece.
		/// </summary>
		public CutPattern FindByCanAddCutPiece( SqlBoolean searchValue )
		{
			return FindByCanAddCutPiece( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByCanAddCutPiece( SqlBoolean searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.CanAddCutPiece, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByCanAddCutPiece( string searchValue )
		{
		    return FindByCanAddCutPiece( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByCanAddCutPiece( string searchValue, CompareType comparer )
		{
		    return FindByCanAddCutPiece( SqlBoolean.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// The decimal-valued searches take SqlDecimal, so a C# decimal converts implicitly; how
		/// values of different scale compare is left to base.Match.
		/// </summary>
		public CutPattern FindByComboLength( SqlDecimal searchValue )
		{
			return FindByComboLength( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Returns the first item whose ComboLength passes the comparer, or null.
		/// </summary>
		public CutPattern FindByComboLength( SqlDecimal searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.ComboLength, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByComboLength( string searchValue )
		{
		    // SqlDecimal.Parse runs first, so malformed text throws before the scan begins; "12.5"
		    // searches for ComboLength equal to 12.5.
		    return FindByComboLength( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByComboLength( string searchValue, CompareType comparer )
		{
		    return FindByComboLength( SqlDecimal.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same decimal pattern, applied to WasteLength.
		/// </summary>
		public CutPattern FindByWasteLength( SqlDecimal searchValue )
		{
			return FindByWasteLength( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByWasteLength( SqlDecimal searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.WasteLength, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByWasteLength( string searchValue )
		{
		    return FindByWasteLength( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByWasteLength( string searchValue, CompareType comparer )
		{
		    return FindByWasteLength( SqlDecimal.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same decimal pattern, applied to TotalKerf.
		/// </summary>
		public CutPattern FindByTotalKerf( SqlDecimal searchValue )
		{
			return FindByTotalKerf( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByTotalKerf( SqlDecimal searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.TotalKerf, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByTotalKerf( string searchValue )
		{
		    return FindByTotalKerf( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByTotalKerf( string searchValue, CompareType comparer )
		{
		    return FindByTotalKerf( SqlDecimal.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same decimal pattern, applied to InitialOffCut.
		/// </summary>
		public CutPattern FindByInitialOffCut( SqlDecimal searchValue )
		{
			return FindByInitialOffCut( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByInitialOffCut( SqlDecimal searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.InitialOffCut, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByInitialOffCut( string searchValue )
		{
		    return FindByInitialOffCut( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByInitialOffCut( string searchValue, CompareType comparer )
		{
		    return FindByInitialOffCut( SqlDecimal.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// The integer-valued properties other than CutPatternID take SqlInt32, so a plain int
		/// converts implicitly at the call site.
		/// </summary>
		public CutPattern FindByProductItemID( SqlInt32 searchValue )
		{
			return FindByProductItemID( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Returns the first item whose ProductItemID passes the comparer, or null.
		/// </summary>
		public CutPattern FindByProductItemID( SqlInt32 searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.ProductItemID, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByProductItemID( string searchValue )
		{
		    // SqlInt32.Parse throws on text that is not an integer, so the search never runs for
		    // such input.
		    return FindByProductItemID( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByProductItemID( string searchValue, CompareType comparer )
		{
		    return FindByProductItemID( SqlInt32.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Decimal search on Score; combining SortByScore with FindByScore and a non-equal comparer
		/// returns the first passing item in the sorted order.
		/// </summary>
		public CutPattern FindByScore( SqlDecimal searchValue )
		{
			return FindByScore( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByScore( SqlDecimal searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.Score, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByScore( string searchValue )
		{
		    return FindByScore( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByScore( string searchValue, CompareType comparer )
		{
		    return FindByScore( SqlDecimal.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same SqlInt32 pattern, applied to BlockingPanelNumber.
		/// </summary>
		public CutPattern FindByBlockingPanelNumber( SqlInt32 searchValue )
		{
			return FindByBlockingPanelNumber( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByBlockingPanelNumber( SqlInt32 searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.BlockingPanelNumber, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByBlockingPanelNumber( string searchValue )
		{
		    return FindByBlockingPanelNumber( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByBlockingPanelNumber( string searchValue, CompareType comparer )
		{
		    return FindByBlockingPanelNumber( SqlInt32.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same SqlInt32 pattern, applied to StackCount.
		/// </summary>
		public CutPattern FindByStackCount( SqlInt32 searchValue )
		{
			return FindByStackCount( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByStackCount( SqlInt32 searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.StackCount, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByStackCount( string searchValue )
		{
		    return FindByStackCount( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByStackCount( string searchValue, CompareType comparer )
		{
		    return FindByStackCount( SqlInt32.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same SqlInt32 pattern, applied to StackID.
		/// </summary>
		public CutPattern FindByStackID( SqlInt32 searchValue )
		{
			return FindByStackID( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByStackID( SqlInt32 searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.StackID, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByStackID( string searchValue )
		{
		    return FindByStackID( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByStackID( string searchValue, CompareType comparer )
		{
		    return FindByStackID( SqlInt32.Parse(searchValue ), comparer );
		}
		
		/// <summary>
		/// Same SqlInt32 pattern, applied to InfeedSequence.
		/// </summary>
		public CutPattern FindByInfeedSequence( SqlInt32 searchValue )
		{
			return FindByInfeedSequence( searchValue, CompareType.Equal );
		}
		
		public CutPattern FindByInfeedSequence( SqlInt32 searchValue, CompareType comparer )
		{
			foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.InfeedSequence, searchValue ) ) 
				{ 
					return myCutPattern;
				}
			}
			return null;
		}
		
		public CutPattern FindByInfeedSequence( string searchValue )
		{
		    return FindByInfeedSequence( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPattern FindByInfeedSequence( string searchValue, CompareType comparer )
		{
		    return FindByInfeedSequence( SqlInt32.Parse(searchValue ), comparer );
		}
		
		#endregion FindBy<Property> methods

		
		#region FilterBy<Property> methods
		
		/// <summary>
		/// Filtering with the default Equal comparison; the result may be empty but is never null.
		/// </summary>
		public CutPatternCollection FilterByCutPatternID( int searchValue )
		{
			return FilterByCutPatternID( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Builds a new collection holding the same CutPattern objects, not copies, so changing an
		/// item through the result also changes it here. Removing an item from the result leaves
		/// this collection's membership unchanged.
		/// </summary>
		public CutPatternCollection FilterByCutPatternID( int searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.CutPatternID, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			// Gives the filtered collection this collection's Parent, so it stays linked to the
			// same owner; the generic FilterBy does not do this.
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByCutPatternID( string searchValue )
		{
		    // Parsing happens before filtering, so "abc" throws FormatException and no collection
		    // is created.
		    return FilterByCutPatternID( Int32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByCutPatternID( string searchValue, CompareType comparer )
		{
		    return FilterByCutPatternID( Int32.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Boolean filter; a plain bool argument converts implicitly to SqlBoolean.
		/// </summary>
		public CutPatternCollection FilterByIsOptimized( SqlBoolean searchValue )
		{
			return FilterByIsOptimized( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Collects every item whose IsOptimized passes the comparer, keeping them in this
		/// collection's current order, and copies Parent onto the result.
		/// </summary>
		public CutPatternCollection FilterByIsOptimized( SqlBoolean searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.IsOptimized, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByIsOptimized( string searchValue )
		{
		    return FilterByIsOptimized( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByIsOptimized( string searchValue, CompareType comparer )
		{
		    return FilterByIsOptimized( SqlBoolean.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same boolean filter pattern, applied to HasElrotix.
		/// </summary>
		public CutPatternCollection FilterByHasElrotix( SqlBoolean searchValue )
		{
			return FilterByHasElrotix( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByHasElrotix( SqlBoolean searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.HasElrotix, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByHasElrotix( string searchValue )
		{
		    return FilterByHasElrotix( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByHasElrotix( string searchValue, CompareType comparer )
		{
		    return FilterByHasElrotix( SqlBoolean.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same boolean filter pattern, applied to IsDecorated.
		/// </summary>
		public CutPatternCollection FilterByIsDecorated( SqlBoolean searchValue )
		{
			return FilterByIsDecorated( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByIsDecorated( SqlBoolean searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.IsDecorated, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByIsDecorated( string searchValue )
		{
		    return FilterByIsDecorated( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByIsDecorated( string searchValue, CompareType comparer )
		{
		    return FilterByIsDecorated( SqlBoolean.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same boolean filter pattern, applied to CanAddCutPiece.
		/// </summary>
		public CutPatternCollection FilterByCanAddCutPiece( SqlBoolean searchValue )
		{
			return FilterByCanAddCutPiece( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByCanAddCutPiece( SqlBoolean searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.CanAddCutPiece, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByCanAddCutPiece( string searchValue )
		{
		    return FilterByCanAddCutPiece( SqlBoolean.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByCanAddCutPiece( string searchValue, CompareType comparer )
		{
		    return FilterByCanAddCutPiece( SqlBoolean.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Decimal filter on ComboLength; the matches keep their relative order from this
		/// collection.
		/// </summary>
		public CutPatternCollection FilterByComboLength( SqlDecimal searchValue )
		{
			return FilterByComboLength( searchValue, CompareType.Equal );
		}
		
		/// <summary>
		/// Every item in the list is checked, not just the first match, so the cost grows with the
		/// size of the collection.
		/// </summary>
		public CutPatternCollection FilterByComboLength( SqlDecimal searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.ComboLength, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByComboLength( string searchValue )
		{
		    return FilterByComboLength( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByComboLength( string searchValue, CompareType comparer )
		{
		    return FilterByComboLength( SqlDecimal.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same decimal filter pattern, applied to WasteLength.
		/// </summary>
		public CutPatternCollection FilterByWasteLength( SqlDecimal searchValue )
		{
			return FilterByWasteLength( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByWasteLength( SqlDecimal searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.WasteLength, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByWasteLength( string searchValue )
		{
		    return FilterByWasteLength( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByWasteLength( string searchValue, CompareType comparer )
		{
		    return FilterByWasteLength( SqlDecimal.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same decimal filter pattern, applied to TotalKerf.
		/// </summary>
		public CutPatternCollection FilterByTotalKerf( SqlDecimal searchValue )
		{
			return FilterByTotalKerf( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByTotalKerf( SqlDecimal searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.TotalKerf, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByTotalKerf( string searchValue )
		{
		    return FilterByTotalKerf( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByTotalKerf( string searchValue, CompareType comparer )
		{
		    return FilterByTotalKerf( SqlDecimal.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Same decimal filter pattern, applied to InitialOffCut.
		/// </summary>
		public CutPatternCollection FilterByInitialOffCut( SqlDecimal searchValue )
		{
			return FilterByInitialOffCut( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByInitialOffCut( SqlDecimal searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.InitialOffCut, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByInitialOffCut( string searchValue )
		{
		    return FilterByInitialOffCut( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByInitialOffCut( string searchValue, CompareType comparer )
		{
		    return FilterByInitialOffCut( SqlDecimal.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// SqlInt32 filter on ProductItemID, with Parent copied onto the result as in the other
		/// typed filters.
		/// </summary>
		public CutPatternCollection FilterByProductItemID( SqlInt32 searchValue )
		{
			return FilterByProductItemID( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByProductItemID( SqlInt32 searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.ProductItemID, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByProductItemID( string searchValue )
		{
		    return FilterByProductItemID( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByProductItemID( string searchValue, CompareType comparer )
		{
		    return FilterByProductItemID( SqlInt32.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// Decimal filter on Score.
		/// </summary>
		public CutPatternCollection FilterByScore( SqlDecimal searchValue )
		{
			return FilterByScore( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByScore( SqlDecimal searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.Score, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByScore( string searchValue )
		{
		    return FilterByScore( SqlDecimal.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByScore( string searchValue, CompareType comparer )
		{
		    return FilterByScore( SqlDecimal.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// SqlInt32 filter on BlockingPanelNumber.
		/// </summary>
		public CutPatternCollection FilterByBlockingPanelNumber( SqlInt32 searchValue )
		{
			return FilterByBlockingPanelNumber( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByBlockingPanelNumber( SqlInt32 searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.BlockingPanelNumber, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByBlockingPanelNumber( string searchValue )
		{
		    return FilterByBlockingPanelNumber( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByBlockingPanelNumber( string searchValue, CompareType comparer )
		{
		    return FilterByBlockingPanelNumber( SqlInt32.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// SqlInt32 filter on StackCount.
		/// </summary>
		public CutPatternCollection FilterByStackCount( SqlInt32 searchValue )
		{
			return FilterByStackCount( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByStackCount( SqlInt32 searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.StackCount, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByStackCount( string searchValue )
		{
		    return FilterByStackCount( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByStackCount( string searchValue, CompareType comparer )
		{
		    return FilterByStackCount( SqlInt32.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// SqlInt32 filter on StackID.
		/// </summary>
		public CutPatternCollection FilterByStackID( SqlInt32 searchValue )
		{
			return FilterByStackID( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByStackID( SqlInt32 searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.StackID, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByStackID( string searchValue )
		{
		    return FilterByStackID( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByStackID( string searchValue, CompareType comparer )
		{
		    return FilterByStackID( SqlInt32.Parse(searchValue), comparer );
		}
		
		/// <summary>
		/// SqlInt32 filter on InfeedSequence.
		/// </summary>
		public CutPatternCollection FilterByInfeedSequence( SqlInt32 searchValue )
		{
			return FilterByInfeedSequence( searchValue, CompareType.Equal );
		}
		
		public CutPatternCollection FilterByInfeedSequence( SqlInt32 searchValue, CompareType comparer )
		{
			CutPatternCollection objectCollection = new CutPatternCollection();
		    foreach ( CutPattern myCutPattern in base.List)
			{ 
				if ( base.Match(comparer, myCutPattern.InfeedSequence, searchValue ) ) 
				{ 
					objectCollection.Add( myCutPattern ); 
				}
			}
			objectCollection.Parent = base.Parent;
			return objectCollection;
		}
		
		public CutPatternCollection FilterByInfeedSequence( string searchValue )
		{
		    return FilterByInfeedSequence( SqlInt32.Parse( searchValue ), CompareType.Equal );
		}
		
		public CutPatternCollection FilterByInfeedSequence( string searchValue, CompareType comparer )
		{
		    // String input is parsed with SqlInt32.Parse first, so a parse error is thrown before
		    // a result collection is built.
		    return FilterByInfeedSequence( SqlInt32.Parse(searchValue), comparer );
		}
		
		#endregion FilterBy<Property> methods
		
		#region SortBy<Property> methods

		/// <summary>
		/// These typed sorts have no overload without a direction, so callers always pass
		/// SortDirection; like SortBy, they reorder this instance and return it.
		/// </summary>
		public CutPatternCollection SortByCutPatternID( SortDirection sortDirection )
		{
			// The property name is a string literal handed to ObjectPropertyComparer, so renaming
			// the CutPattern property without updating this text is not caught at compile time.
			base.InnerList.Sort( new ObjectPropertyComparer( "CutPatternID" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		/// <summary>
		/// Same sort-then-reverse pattern, applied to IsOptimized.
		/// </summary>
		public CutPatternCollection SortByIsOptimized( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "IsOptimized" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByHasElrotix( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "HasElrotix" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByIsDecorated( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "IsDecorated" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByCanAddCutPiece( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "CanAddCutPiece" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		/// <summary>
		/// Same pattern for ComboLength. If the comparer puts the values 3, 1, 2 in the order 1, 2,
		/// 3, then Descending reverses that to 3, 2, 1.
		/// </summary>
		public CutPatternCollection SortByComboLength( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "ComboLength" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByWasteLength( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "WasteLength" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByTotalKerf( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "TotalKerf" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByInitialOffCut( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "InitialOffCut" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByProductItemID( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "ProductItemID" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		/// <summary>
		/// Same pattern for Score; a later FindByScore scans in this new order.
		/// </summary>
		public CutPatternCollection SortByScore( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "Score" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByBlockingPanelNumber( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "BlockingPanelNumber" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByStackCount( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "StackCount" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		public CutPatternCollection SortByStackID( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "StackID" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			return (CutPatternCollection)this; 
		}

		/// <summary>
		/// Same pattern for InfeedSequence.
		/// </summary>
		public CutPatternCollection SortByInfeedSequence( SortDirection sortDirection )
		{
			base.InnerList.Sort( new ObjectPropertyComparer( "InfeedSequence" ));
			if ( sortDirection == SortDirection.Descending )
			{ 
				base.InnerList.Reverse();
			}
			// The same cast rule as in SortBy applies here: the instance must be a
			// CutPatternCollection, or the cast throws after the list has already been reordered.
			return (CutPatternCollection)this; 
		}

		#endregion SortBy<Property> methods
	}
}
