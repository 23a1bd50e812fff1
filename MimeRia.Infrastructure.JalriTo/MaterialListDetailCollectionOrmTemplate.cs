using MimeRia.Infrastructure.JalriTo;
using System;
using OrmLib;
using System.Data.SqlTypes;
namespace MimeRia.Infrastructure.JalriTo
{
	///<summary>
	/// Typed collection of MaterialListDetail objects.
	///</summary>
	/// <remarks>
	/// The class contains numerous Find, Filter and Sort methods to allow you to perform 
	/// ad hoc queries of the data in the collection without making round trips to the database.
	/// </remarks>
	[TypedCollection(typeof(MaterialListDetail))]
	public abstract class MaterialListDetailCollectionOrmTemplate : CollectionTemplate
	{
		/// <summary>
		/// Initializes a new instance of the MaterialListDetailCollection class.
		/// </summary>
		public MaterialListDetailCollectionOrmTemplate() : base(typeof(MaterialListDetail)) {}


		 
		//===============================================================
		// Indexer
		//===============================================================
		public MaterialListDetail this[int index]
		{
			// An index outside 0..Count-1 throws from the underlying list rather than returning
			// null.
			get { return (MaterialListDetail)List[index]; }
			// Rows can only be appended through Add. Replacing a row by index always throws, so
			// positions never change except through the SortBy methods.
			set { throw new System.NotSupportedException("Please use the Add() method."); }
		}

		//===============================================================
		//  FilterBy Methods
		//===============================================================
		/// <summary>
		/// Returns all MaterialListDetails with the a given property and value.
		/// </summary>
		public MaterialListDetailCollection FilterBy(string property, object searchValue)
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}
		/// <summary>
		/// Returns all MaterialListDetails with the a given property and value using the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterBy(string property, object searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach(MaterialListDetail materialListDetail in List)
			{
				// The property is read by name through the row's string indexer, so the name must
				// match a property exactly. An empty collection yields an empty result.
				if(this.Match(comparer, materialListDetail[property], searchValue))
				{
					// The result holds the same row objects, not copies, so editing a match also
					// changes the row seen through this collection.
					matches.Add(materialListDetail);
				}
			}
			// Unlike the typed FilterBy methods, this result is returned without copying Parent.
			return matches;
		}
		//===============================================================
		//  SortBy Methods
		//===============================================================
		/// <summary>
		/// Sorts the MaterialListDetailCollection collection by the property name specified in ascending order.
		/// </summary>
		public MaterialListDetailCollection SortBy(string property)
		{
			return this.SortBy(property, SortDirection.Ascending);
		}

		/// <summary>
		/// Sorts the MaterialListDetailCollection collection by the property name specified in the sort direction specified.
		/// </summary>
		public MaterialListDetailCollection SortBy(string property, SortDirection sortDirection)
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer(property));
			// ArrayList.Sort is not a stable sort, so rows with equal keys can come out in any
			// order. Reversing after an ascending sort also reverses those ties, so a descending
			// sort is not a stable mirror of the ascending one.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// The sort is done in place and returns this same instance, not a copy. The cast
			// succeeds only when the runtime object is a MaterialListDetailCollection; any other
			// subclass of this template throws InvalidCastException here.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  FindBy Methods
		//===============================================================
		/// <summary>
		/// Returns the first MaterialListDetail with the given property and value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindBy(string property, object searchValue)
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given property and value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindBy(string property, object searchValue, CompareType comparer)
		{
			// Rows are scanned in their current order, so after a SortBy call the "first" match
			// depends on that sort.
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail[property], searchValue))
				{
					return materialListDetail;
				}
			}	
			// Returns null when nothing matches, and also for an empty collection, so callers must
			// check before using the result.
			return null;
		}
		//===============================================================
		//  List Method Overrides
		//===============================================================
		/// <summary>
		/// Adds a MaterialListDetail to the end of the MaterialListDetailCollection.
		/// </summary>
		/// <param name="newMaterialListDetail">The MaterialListDetail to be added to the end of the MaterialListDetailCollection.</param>
		/// <returns>The index at which the value has been added.</returns>
		public int Add(MaterialListDetail newMaterialListDetail)
		{
			// Appends at the end and returns the new row's zero-based index. For example, adding
			// to a collection of 3 rows returns 3.
			return List.Add(newMaterialListDetail);
		}
		//===============================================================
		//  FindByMaterialListDetailID Methods 
		//===============================================================
		//-------------------------------------------
		//  int MaterialListDetailID
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailID(int searchValue)
		{
			// Equal is the default comparison for every one-argument FindBy and FilterBy overload.
			return FindByMaterialListDetailID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailID(int searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListDetailID, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailID(string searchValue)
		{
			// int.Parse runs before any row is looked at. Null, non-numeric text, or a value
			// outside the Int32 range throws instead of returning null.
			return FindByMaterialListDetailID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailID(string searchValue, CompareType comparer)
		{
			// Parsing errors surface here as exceptions, whatever comparer is passed.
			return FindByMaterialListDetailID(int.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByMaterialListDetailRootID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 MaterialListDetailRootID
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailRootID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailRootID(SqlInt32 searchValue)
		{
			return FindByMaterialListDetailRootID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailRootID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailRootID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListDetailRootID, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailRootID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailRootID(string searchValue)
		{
			// SqlInt32.Parse throws on text that is not a valid 32-bit integer, so bad input never
			// reaches the scan.
			return FindByMaterialListDetailRootID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListDetailRootID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListDetailRootID(string searchValue, CompareType comparer)
		{
			return FindByMaterialListDetailRootID(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByMaterialListID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 MaterialListID
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListID(SqlInt32 searchValue)
		{
			return FindByMaterialListID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListID(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListID, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListID(string searchValue)
		{
			// The text is parsed to SqlInt32 first, so a malformed id throws rather than matching
			// nothing.
			return FindByMaterialListID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given MaterialListID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByMaterialListID(string searchValue, CompareType comparer)
		{
			return FindByMaterialListID(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByPlotLabel Methods 
		//===============================================================
		//-------------------------------------------
		//  string PlotLabel
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given PlotLabel value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPlotLabel(string searchValue)
		{
			return FindByPlotLabel(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given PlotLabel value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPlotLabel(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PlotLabel, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByProductID Methods 
		//===============================================================
		//-------------------------------------------
		//  string ProductID
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductID(string searchValue)
		{
			return FindByProductID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductID(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductID, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByProductDescription Methods 
		//===============================================================
		//-------------------------------------------
		//  string ProductDescription
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductDescription value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductDescription(string searchValue)
		{
			return FindByProductDescription(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductDescription value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductDescription(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductDescription, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByIsCuttable Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsCuttable
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsCuttable value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsCuttable(SqlBoolean searchValue)
		{
			return FindByIsCuttable(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsCuttable value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsCuttable(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsCuttable, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsCuttable value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsCuttable(string searchValue)
		{
			// Text that SqlBoolean.Parse cannot read throws before the search starts.
			return FindByIsCuttable(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsCuttable value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsCuttable(string searchValue, CompareType comparer)
		{
			return FindByIsCuttable(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByIsBlocking Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsBlocking
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsBlocking value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsBlocking(SqlBoolean searchValue)
		{
			return FindByIsBlocking(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsBlocking value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsBlocking(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsBlocking, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsBlocking value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsBlocking(string searchValue)
		{
			return FindByIsBlocking(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsBlocking value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsBlocking(string searchValue, CompareType comparer)
		{
			return FindByIsBlocking(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByProductQuantity Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 ProductQuantity
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductQuantity value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductQuantity(SqlInt32 searchValue)
		{
			return FindByProductQuantity(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductQuantity value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductQuantity(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductQuantity, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductQuantity value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductQuantity(string searchValue)
		{
			// An unparsable or out-of-range quantity string throws from SqlInt32.Parse instead of
			// returning null.
			return FindByProductQuantity(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ProductQuantity value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByProductQuantity(string searchValue, CompareType comparer)
		{
			return FindByProductQuantity(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByUnitOfMeasurement Methods 
		//===============================================================
		//-------------------------------------------
		//  string UnitOfMeasurement
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given UnitOfMeasurement value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByUnitOfMeasurement(string searchValue)
		{
			return FindByUnitOfMeasurement(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given UnitOfMeasurement value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByUnitOfMeasurement(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.UnitOfMeasurement, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByLengthDescription Methods 
		//===============================================================
		//-------------------------------------------
		//  string LengthDescription
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given LengthDescription value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLengthDescription(string searchValue)
		{
			return FindByLengthDescription(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given LengthDescription value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLengthDescription(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.LengthDescription, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByDecimalLength Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDecimal DecimalLength
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given DecimalLength value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByDecimalLength(SqlDecimal searchValue)
		{
			return FindByDecimalLength(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given DecimalLength value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByDecimalLength(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.DecimalLength, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given DecimalLength value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByDecimalLength(string searchValue)
		{
			// SqlDecimal.Parse throws on malformed text, so an invalid length never reaches the
			// loop.
			return FindByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given DecimalLength value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByDecimalLength(string searchValue, CompareType comparer)
		{
			return FindByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByPanelNumber Methods 
		//===============================================================
		//-------------------------------------------
		//  string PanelNumber
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given PanelNumber value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPanelNumber(string searchValue)
		{
			return FindByPanelNumber(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given PanelNumber value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPanelNumber(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PanelNumber, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByBundleNumber Methods 
		//===============================================================
		//-------------------------------------------
		//  string BundleNumber
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given BundleNumber value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByBundleNumber(string searchValue)
		{
			return FindByBundleNumber(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given BundleNumber value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByBundleNumber(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.BundleNumber, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByCutOrder Methods 
		//===============================================================
		//-------------------------------------------
		//  string CutOrder
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given CutOrder value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByCutOrder(string searchValue)
		{
			return FindByCutOrder(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given CutOrder value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByCutOrder(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.CutOrder, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByArchiCADID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDecimal ArchiCADID
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given ArchiCADID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByArchiCADID(SqlDecimal searchValue)
		{
			return FindByArchiCADID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ArchiCADID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByArchiCADID(SqlDecimal searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ArchiCADID, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ArchiCADID value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByArchiCADID(string searchValue)
		{
			// The id is parsed as SqlDecimal, so the text must be a decimal number; otherwise the
			// call throws.
			return FindByArchiCADID(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given ArchiCADID value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByArchiCADID(string searchValue, CompareType comparer)
		{
			return FindByArchiCADID(SqlDecimal.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByState Methods 
		//===============================================================
		//-------------------------------------------
		//  string State
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given State value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByState(string searchValue)
		{
			return FindByState(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given State value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByState(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.State, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByOutfeedOptimization Methods 
		//===============================================================
		//-------------------------------------------
		//  string OutfeedOptimization
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given OutfeedOptimization value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByOutfeedOptimization(string searchValue)
		{
			return FindByOutfeedOptimization(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given OutfeedOptimization value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByOutfeedOptimization(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.OutfeedOptimization, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByPieceFunction Methods 
		//===============================================================
		//-------------------------------------------
		//  string PieceFunction
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given PieceFunction value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPieceFunction(string searchValue)
		{
			return FindByPieceFunction(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given PieceFunction value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByPieceFunction(string searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PieceFunction, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}
		//===============================================================
		//  FindByLastMaintDate Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDateTime LastMaintDate
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given LastMaintDate value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLastMaintDate(SqlDateTime searchValue)
		{
			return FindByLastMaintDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given LastMaintDate value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.LastMaintDate, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given LastMaintDate value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLastMaintDate(string searchValue)
		{
			// SqlDateTime only holds dates from 1753 through 9999. Text that fails to parse, or
			// that falls outside that range, throws before any row is compared.
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given LastMaintDate value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByLastMaintDate(string searchValue, CompareType comparer)
		{
			return FindByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByIsDelete Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsDelete
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsDelete value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsDelete(SqlBoolean searchValue)
		{
			return FindByIsDelete(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsDelete value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsDelete(SqlBoolean searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsDelete, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsDelete value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsDelete(string searchValue)
		{
			// An unreadable flag string throws from SqlBoolean.Parse rather than being treated as
			// false.
			return FindByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given IsDelete value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByIsDelete(string searchValue, CompareType comparer)
		{
			return FindByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FindByVersion Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 Version
		//-------------------------------------------

		/// <summary>
		/// Returns the first MaterialListDetail with the given Version value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByVersion(SqlInt32 searchValue)
		{
			return FindByVersion(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given Version value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.Version, searchValue))
				{
					return materialListDetail;
				}
			}	
			return null;
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given Version value.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByVersion(string searchValue)
		{
			// The version text must parse as a 32-bit integer, or the call throws.
			return FindByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns the first MaterialListDetail with the given Version value using the specified comparison.
		/// </summary>
		/// Returns null if there is no match
		public MaterialListDetail FindByVersion(string searchValue, CompareType comparer)
		{
			return FindByVersion(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByMaterialListDetailID Methods 
		//===============================================================
		//-------------------------------------------
		//  int MaterialListDetailID
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailID(int searchValue)
		{
			return FilterByMaterialListDetailID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailID(int searchValue, CompareType comparer)
		{
			// A new collection is built for each call, so the source collection's order and
			// contents are left untouched.
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListDetailID, searchValue))
				{
					// The matches share row objects with this collection, so a change made through
					// either one shows in both.
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			// Parent is copied before returning so that the filtered rows still refer to the same
			// owning object. An empty match set still carries that Parent.
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailID(string searchValue)
		{
			// int.Parse throws on null, non-numeric, or overflowing text before any filtering
			// happens.
			return FilterByMaterialListDetailID(int.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailID(string searchValue, CompareType comparer)
		{	
			return FilterByMaterialListDetailID(int.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByMaterialListDetailRootID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 MaterialListDetailRootID
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailRootID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailRootID(SqlInt32 searchValue)
		{
			return FilterByMaterialListDetailRootID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailRootID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailRootID(SqlInt32 searchValue, CompareType comparer)
		{
			// The matches are collected in this collection's current order, so a prior SortBy call
			// decides the order of the result.
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListDetailRootID, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailRootID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailRootID(string searchValue)
		{
			return FilterByMaterialListDetailRootID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListDetailRootID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListDetailRootID(string searchValue, CompareType comparer)
		{	
			return FilterByMaterialListDetailRootID(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByMaterialListID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 MaterialListID
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListID(SqlInt32 searchValue)
		{
			return FilterByMaterialListID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListID(SqlInt32 searchValue, CompareType comparer)
		{
			// The result is a separate collection whose rows are shared with this one.
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.MaterialListID, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			// The copied Parent keeps the filtered subset tied to the same owner as the source.
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListID value.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListID(string searchValue)
		{
			return FilterByMaterialListID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given MaterialListID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByMaterialListID(string searchValue, CompareType comparer)
		{	
			return FilterByMaterialListID(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByPlotLabel Methods 
		//===============================================================
		//-------------------------------------------
		//  string PlotLabel
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given PlotLabel value.
		/// </summary>
		public MaterialListDetailCollection FilterByPlotLabel(string searchValue)
		{
			return FilterByPlotLabel(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given PlotLabel value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByPlotLabel(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PlotLabel, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByProductID Methods 
		//===============================================================
		//-------------------------------------------
		//  string ProductID
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given ProductID value.
		/// </summary>
		public MaterialListDetailCollection FilterByProductID(string searchValue)
		{
			return FilterByProductID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ProductID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByProductID(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductID, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByProductDescription Methods 
		//===============================================================
		//-------------------------------------------
		//  string ProductDescription
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given ProductDescription value.
		/// </summary>
		public MaterialListDetailCollection FilterByProductDescription(string searchValue)
		{
			return FilterByProductDescription(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ProductDescription value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByProductDescription(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductDescription, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByIsCuttable Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsCuttable
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given IsCuttable value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsCuttable(SqlBoolean searchValue)
		{
			return FilterByIsCuttable(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsCuttable value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsCuttable(SqlBoolean searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsCuttable, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsCuttable value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsCuttable(string searchValue)
		{
			// A malformed boolean string throws from SqlBoolean.Parse rather than returning an
			// empty collection.
			return FilterByIsCuttable(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsCuttable value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsCuttable(string searchValue, CompareType comparer)
		{	
			return FilterByIsCuttable(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByIsBlocking Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsBlocking
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given IsBlocking value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsBlocking(SqlBoolean searchValue)
		{
			return FilterByIsBlocking(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsBlocking value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsBlocking(SqlBoolean searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsBlocking, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsBlocking value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsBlocking(string searchValue)
		{
			return FilterByIsBlocking(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsBlocking value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsBlocking(string searchValue, CompareType comparer)
		{	
			return FilterByIsBlocking(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByProductQuantity Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 ProductQuantity
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given ProductQuantity value.
		/// </summary>
		public MaterialListDetailCollection FilterByProductQuantity(SqlInt32 searchValue)
		{
			return FilterByProductQuantity(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ProductQuantity value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByProductQuantity(SqlInt32 searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ProductQuantity, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ProductQuantity value.
		/// </summary>
		public MaterialListDetailCollection FilterByProductQuantity(string searchValue)
		{
			// An unparsable quantity throws, so a bad filter never silently returns an empty set.
			return FilterByProductQuantity(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ProductQuantity value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByProductQuantity(string searchValue, CompareType comparer)
		{	
			return FilterByProductQuantity(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByUnitOfMeasurement Methods 
		//===============================================================
		//-------------------------------------------
		//  string UnitOfMeasurement
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given UnitOfMeasurement value.
		/// </summary>
		public MaterialListDetailCollection FilterByUnitOfMeasurement(string searchValue)
		{
			return FilterByUnitOfMeasurement(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given UnitOfMeasurement value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByUnitOfMeasurement(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.UnitOfMeasurement, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByLengthDescription Methods 
		//===============================================================
		//-------------------------------------------
		//  string LengthDescription
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given LengthDescription value.
		/// </summary>
		public MaterialListDetailCollection FilterByLengthDescription(string searchValue)
		{
			return FilterByLengthDescription(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given LengthDescription value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByLengthDescription(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.LengthDescription, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByDecimalLength Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDecimal DecimalLength
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given DecimalLength value.
		/// </summary>
		public MaterialListDetailCollection FilterByDecimalLength(SqlDecimal searchValue)
		{
			return FilterByDecimalLength(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given DecimalLength value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByDecimalLength(SqlDecimal searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.DecimalLength, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given DecimalLength value.
		/// </summary>
		public MaterialListDetailCollection FilterByDecimalLength(string searchValue)
		{
			// SqlDecimal.Parse throws on malformed text before any row is compared.
			return FilterByDecimalLength(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given DecimalLength value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByDecimalLength(string searchValue, CompareType comparer)
		{	
			return FilterByDecimalLength(SqlDecimal.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByPanelNumber Methods 
		//===============================================================
		//-------------------------------------------
		//  string PanelNumber
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given PanelNumber value.
		/// </summary>
		public MaterialListDetailCollection FilterByPanelNumber(string searchValue)
		{
			return FilterByPanelNumber(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given PanelNumber value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByPanelNumber(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PanelNumber, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByBundleNumber Methods 
		//===============================================================
		//-------------------------------------------
		//  string BundleNumber
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given BundleNumber value.
		/// </summary>
		public MaterialListDetailCollection FilterByBundleNumber(string searchValue)
		{
			return FilterByBundleNumber(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given BundleNumber value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByBundleNumber(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.BundleNumber, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByCutOrder Methods 
		//===============================================================
		//-------------------------------------------
		//  string CutOrder
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given CutOrder value.
		/// </summary>
		public MaterialListDetailCollection FilterByCutOrder(string searchValue)
		{
			return FilterByCutOrder(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given CutOrder value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByCutOrder(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.CutOrder, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByArchiCADID Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDecimal ArchiCADID
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given ArchiCADID value.
		/// </summary>
		public MaterialListDetailCollection FilterByArchiCADID(SqlDecimal searchValue)
		{
			return FilterByArchiCADID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ArchiCADID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByArchiCADID(SqlDecimal searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.ArchiCADID, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ArchiCADID value.
		/// </summary>
		public MaterialListDetailCollection FilterByArchiCADID(string searchValue)
		{
			// The id text must parse as a decimal, or the filter throws.
			return FilterByArchiCADID(SqlDecimal.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given ArchiCADID value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByArchiCADID(string searchValue, CompareType comparer)
		{	
			return FilterByArchiCADID(SqlDecimal.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByState Methods 
		//===============================================================
		//-------------------------------------------
		//  string State
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given State value.
		/// </summary>
		public MaterialListDetailCollection FilterByState(string searchValue)
		{
			return FilterByState(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given State value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByState(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.State, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByOutfeedOptimization Methods 
		//===============================================================
		//-------------------------------------------
		//  string OutfeedOptimization
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given OutfeedOptimization value.
		/// </summary>
		public MaterialListDetailCollection FilterByOutfeedOptimization(string searchValue)
		{
			return FilterByOutfeedOptimization(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given OutfeedOptimization value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByOutfeedOptimization(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.OutfeedOptimization, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByPieceFunction Methods 
		//===============================================================
		//-------------------------------------------
		//  string PieceFunction
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given PieceFunction value.
		/// </summary>
		public MaterialListDetailCollection FilterByPieceFunction(string searchValue)
		{
			return FilterByPieceFunction(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given PieceFunction value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByPieceFunction(string searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.PieceFunction, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}
		//===============================================================
		//  FilterByLastMaintDate Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlDateTime LastMaintDate
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given LastMaintDate value.
		/// </summary>
		public MaterialListDetailCollection FilterByLastMaintDate(SqlDateTime searchValue)
		{
			return FilterByLastMaintDate(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given LastMaintDate value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByLastMaintDate(SqlDateTime searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.LastMaintDate, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given LastMaintDate value.
		/// </summary>
		public MaterialListDetailCollection FilterByLastMaintDate(string searchValue)
		{
			// Dates outside the 1753–9999 range of SqlDateTime, or text that fails to parse, throw
			// here.
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given LastMaintDate value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByLastMaintDate(string searchValue, CompareType comparer)
		{	
			return FilterByLastMaintDate(SqlDateTime.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByIsDelete Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlBoolean IsDelete
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given IsDelete value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsDelete(SqlBoolean searchValue)
		{
			return FilterByIsDelete(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsDelete value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsDelete(SqlBoolean searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.IsDelete, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsDelete value.
		/// </summary>
		public MaterialListDetailCollection FilterByIsDelete(string searchValue)
		{
			// An unreadable flag string throws before filtering.
			return FilterByIsDelete(SqlBoolean.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given IsDelete value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByIsDelete(string searchValue, CompareType comparer)
		{	
			return FilterByIsDelete(SqlBoolean.Parse(searchValue), comparer);
		}
		//===============================================================
		//  FilterByVersion Methods 
		//===============================================================
		//-------------------------------------------
		//  SqlInt32 Version
		//-------------------------------------------
		/// <summary>
		/// Returns all MaterialListDetail with the given Version value.
		/// </summary>
		public MaterialListDetailCollection FilterByVersion(SqlInt32 searchValue)
		{
			return FilterByVersion(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given Version value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByVersion(SqlInt32 searchValue, CompareType comparer)
		{
			MaterialListDetailCollection matches = new MaterialListDetailCollection();
			foreach (MaterialListDetail materialListDetail in List)
			{
				if(this.Match(comparer, materialListDetail.Version, searchValue))
				{
					matches.Add(materialListDetail);
				}
			}
			//Set the reference to the parent ORM object.
			matches.Parent = this.Parent;
			return matches;
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given Version value.
		/// </summary>
		public MaterialListDetailCollection FilterByVersion(string searchValue)
		{
			// The version text must be a valid 32-bit integer, or the filter throws.
			return FilterByVersion(SqlInt32.Parse(searchValue), CompareType.Equal);
		}

		/// <summary>
		/// Returns all MaterialListDetail with the given Version value and the specified comparison.
		/// </summary>
		public MaterialListDetailCollection FilterByVersion(string searchValue, CompareType comparer)
		{	
			return FilterByVersion(SqlInt32.Parse(searchValue), comparer);
		}
		//===============================================================
		//  SortByMaterialListDetailID Methods 
		//===============================================================
		// ----------------------------
		// int MaterialListDetailID
		// ----------------------------
		public MaterialListDetailCollection SortByMaterialListDetailID(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("MaterialListDetailID"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// The sort happens in place and the same instance is returned, so calls can be
			// chained. Because ArrayList.Sort is unstable, rows with equal ids may end up in any
			// order.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByMaterialListDetailRootID Methods 
		//===============================================================
		// ----------------------------
		// SqlInt32 MaterialListDetailRootID
		// ----------------------------
		public MaterialListDetailCollection SortByMaterialListDetailRootID(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("MaterialListDetailRootID"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Sorting is in place. Rows with equal root ids have no guaranteed relative order, and
			// a descending sort also reverses those ties.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByMaterialListID Methods 
		//===============================================================
		// ----------------------------
		// SqlInt32 MaterialListID
		// ----------------------------
		public MaterialListDetailCollection SortByMaterialListID(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("MaterialListID"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// The whole collection is reordered in place. This changes which row the FindBy
			// methods return first.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByPlotLabel Methods 
		//===============================================================
		// ----------------------------
		// string PlotLabel
		// ----------------------------
		public MaterialListDetailCollection SortByPlotLabel(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("PlotLabel"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// PlotLabel is a string property, so the order comes from whatever string comparison
			// ObjectPropertyComparer uses.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByProductID Methods 
		//===============================================================
		// ----------------------------
		// string ProductID
		// ----------------------------
		public MaterialListDetailCollection SortByProductID(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("ProductID"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByProductDescription Methods 
		//===============================================================
		// ----------------------------
		// string ProductDescription
		// ----------------------------
		public MaterialListDetailCollection SortByProductDescription(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("ProductDescription"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Only the order of this collection changes. Collections returned earlier by FilterBy
			// keep their own order.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByIsCuttable Methods 
		//===============================================================
		// ----------------------------
		// SqlBoolean IsCuttable
		// ----------------------------
		public MaterialListDetailCollection SortByIsCuttable(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("IsCuttable"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Boolean keys leave many ties, and the unstable sort puts tied rows in no fixed
			// order.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByIsBlocking Methods 
		//===============================================================
		// ----------------------------
		// SqlBoolean IsBlocking
		// ----------------------------
		public MaterialListDetailCollection SortByIsBlocking(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("IsBlocking"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByProductQuantity Methods 
		//===============================================================
		// ----------------------------
		// SqlInt32 ProductQuantity
		// ----------------------------
		public MaterialListDetailCollection SortByProductQuantity(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("ProductQuantity"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByUnitOfMeasurement Methods 
		//===============================================================
		// ----------------------------
		// string UnitOfMeasurement
		// ----------------------------
		public MaterialListDetailCollection SortByUnitOfMeasurement(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("UnitOfMeasurement"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByLengthDescription Methods 
		//===============================================================
		// ----------------------------
		// string LengthDescription
		// ----------------------------
		public MaterialListDetailCollection SortByLengthDescription(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("LengthDescription"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByDecimalLength Methods 
		//===============================================================
		// ----------------------------
		// SqlDecimal DecimalLength
		// ----------------------------
		public MaterialListDetailCollection SortByDecimalLength(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("DecimalLength"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Sorting is in place, and ties on equal lengths have no guaranteed order.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByPanelNumber Methods 
		//===============================================================
		// ----------------------------
		// string PanelNumber
		// ----------------------------
		public MaterialListDetailCollection SortByPanelNumber(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("PanelNumber"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByBundleNumber Methods 
		//===============================================================
		// ----------------------------
		// string BundleNumber
		// ----------------------------
		public MaterialListDetailCollection SortByBundleNumber(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("BundleNumber"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByCutOrder Methods 
		//===============================================================
		// ----------------------------
		// string CutOrder
		// ----------------------------
		public MaterialListDetailCollection SortByCutOrder(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("CutOrder"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// CutOrder is a string, so the order follows string comparison, not numeric order. For
			// example, "10" sorts before "9".
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByArchiCADID Methods 
		//===============================================================
		// ----------------------------
		// SqlDecimal ArchiCADID
		// ----------------------------
		public MaterialListDetailCollection SortByArchiCADID(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("ArchiCADID"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByState Methods 
		//===============================================================
		// ----------------------------
		// string State
		// ----------------------------
		public MaterialListDetailCollection SortByState(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("State"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByOutfeedOptimization Methods 
		//===============================================================
		// ----------------------------
		// string OutfeedOptimization
		// ----------------------------
		public MaterialListDetailCollection SortByOutfeedOptimization(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("OutfeedOptimization"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByPieceFunction Methods 
		//===============================================================
		// ----------------------------
		// string PieceFunction
		// ----------------------------
		public MaterialListDetailCollection SortByPieceFunction(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("PieceFunction"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByLastMaintDate Methods 
		//===============================================================
		// ----------------------------
		// SqlDateTime LastMaintDate
		// ----------------------------
		public MaterialListDetailCollection SortByLastMaintDate(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("LastMaintDate"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Sorting is in place and returns this same instance. Rows with equal dates have no
			// fixed order.
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByIsDelete Methods 
		//===============================================================
		// ----------------------------
		// SqlBoolean IsDelete
		// ----------------------------
		public MaterialListDetailCollection SortByIsDelete(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("IsDelete"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (MaterialListDetailCollection)this;
		}
		//===============================================================
		//  SortByVersion Methods 
		//===============================================================
		// ----------------------------
		// SqlInt32 Version
		// ----------------------------
		public MaterialListDetailCollection SortByVersion(SortDirection sortDirection) 
		{
			//Sort the collection using an ObjectPropertyComparer.
			InnerList.Sort(new ObjectPropertyComparer("Version"));
			//We assume that an ascending sort is the default so we reverse the sort if a decending is requested.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// Sorting is in place. Ties on equal version values have no fixed order, and a
			// descending sort reverses them as well.
			return (MaterialListDetailCollection)this;
		}
	}
}
