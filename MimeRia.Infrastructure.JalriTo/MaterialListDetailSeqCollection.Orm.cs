/*
 * Holds MaterialListDetailSeq objects in a typed, in-memory collection built on
 * OrmLib.CollectionTemplate, with the same find, filter and sort helpers over its two fields,
 * sequence and DummyName. Items go in through Add, because the indexer setter throws. FindBy
 * methods return the first match in the current order or null, and FilterBy methods return a new
 * collection that shares the same item objects. Sorting reorders this instance and returns it.
 */
using System;
using System.Data.SqlClient;
using System.Data.SqlTypes;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The sort methods cast this to MaterialListDetailSeqCollection, so the object in use must be
	/// that derived type.
	/// </summary>
	[OrmLib.TypedCollectionAttribute(typeof(MaterialListDetailSeq))]
	abstract public class MaterialListDetailSeqCollectionOrmTemplate : OrmLib.CollectionTemplate
	{
		////////// Class Initialization //////////
		public MaterialListDetailSeqCollectionOrmTemplate() : base(typeof(MaterialListDetailSeq))
		{
		}

		////////// Indexer //////////
		public MaterialListDetailSeq this[int index] { 
			get { 
				return (MaterialListDetailSeq)List[index]; 
			}
			set {
				// Setting an item by index throws NotSupportedException, so Add is the way to put
				// items in.
				throw new System.NotSupportedException("Please use the Add() method.");
			}
		}

		////////// Filter/Search/Sort Methods //////////
		public MaterialListDetailSeqCollection FilterBy(string property, object searchValue) 
		{
			return FilterBy(property, searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeqCollection FilterBy(string property, object searchValue, OrmLib.CompareType comparer) 
		{
			MaterialListDetailSeqCollection matchingCollection = new MaterialListDetailSeqCollection();
			foreach (MaterialListDetailSeq tObj in List) {
				// Reads the field by name through the item's string indexer, and copies each
				// match's reference, not the object, into a new collection.
				if(Match(comparer, tObj[property], searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			return matchingCollection;
		}

		public MaterialListDetailSeqCollection SortBy(string property) 
		{
			return SortBy (property, OrmLib.SortDirection.Asc);
		}

		public MaterialListDetailSeqCollection SortBy(string property, OrmLib.SortDirection sortDirection) 
		{
			// Sorts the backing list in place, so later index and FindBy calls on this instance
			// see the new order.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer(property));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				// Descending order is the ascending order reversed, so 4, 9, 1 becomes 1, 4, 9 and
				// then 9, 4, 1.
				InnerList.Reverse();
			}
			return (MaterialListDetailSeqCollection)this;
		}
		public MaterialListDetailSeq FindBy(string property, object searchValue) 
		{
			return FindBy(property, searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeq FindBy(string property, object searchValue, OrmLib.CompareType comparer) 
		{
			foreach (MaterialListDetailSeq tObj in List) {
				// Returns the first match in the current order and stops; returns null when no
				// item matches.
				if(Match(comparer, tObj[property], searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		////////// Add Method //////////
		public int Add(MaterialListDetailSeq newMaterialListDetailSeq)
		{
			// Returns the position the underlying list gives the new item.
			return List.Add(newMaterialListDetailSeq);
		}

		////////// FindBy Methods //////////
		public MaterialListDetailSeq FindBysequence(int searchValue)
		{
			return FindBysequence(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeq FindBysequence(int searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailSeq tObj in List) {
				// sequence is compared as a plain int.
				if(Match(comparer, tObj.sequence, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		public MaterialListDetailSeq FindBysequence(string searchValue)
		{
			// Int32.Parse throws on null, on text that is not a number, or on out-of-range text,
			// before any scan.
			return FindBysequence(Int32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailSeq FindBysequence(string searchValue, OrmLib.CompareType comparer)
		{
			return FindBysequence(Int32.Parse(searchValue), comparer);
		}

		public MaterialListDetailSeq FindByDummyName(string searchValue)
		{
			return FindByDummyName(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeq FindByDummyName(string searchValue, OrmLib.CompareType comparer)
		{
			foreach (MaterialListDetailSeq tObj in List) {
				// DummyName goes to Match unparsed, so no conversion error can occur.
				if(Match(comparer, tObj.DummyName, searchValue)) { 
					return tObj; 
				}
			}
			return null;
		}

		////////// FilterBy Methods //////////
		public MaterialListDetailSeqCollection FilterBysequence(int searchValue)
		{
			return FilterBysequence(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeqCollection FilterBysequence(int searchValue, OrmLib.CompareType comparer)
		{
			// An empty collection, not null, is returned when nothing matches.
			MaterialListDetailSeqCollection matchingCollection = new MaterialListDetailSeqCollection();
			foreach (MaterialListDetailSeq tObj in List) {
				if(Match(comparer, tObj.sequence, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			// Copies Parent so the filtered collection points at the same Parent as this one.
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		public MaterialListDetailSeqCollection FilterBysequence(string searchValue)
		{
			return FilterBysequence(Int32.Parse(searchValue), OrmLib.CompareType.Equal);
		}
		
		public MaterialListDetailSeqCollection FilterBysequence(string searchValue, OrmLib.CompareType comparer)
		{
			return FilterBysequence(Int32.Parse(searchValue), comparer);
		}

		public MaterialListDetailSeqCollection FilterByDummyName(string searchValue)
		{
			return FilterByDummyName(searchValue, OrmLib.CompareType.Equal);
		}

		public MaterialListDetailSeqCollection FilterByDummyName(string searchValue, OrmLib.CompareType comparer)
		{
			MaterialListDetailSeqCollection matchingCollection = new MaterialListDetailSeqCollection();
			foreach (MaterialListDetailSeq tObj in List) {
				if(Match(comparer, tObj.DummyName, searchValue)) { 
					matchingCollection.Add(tObj); 
				}
			}
			matchingCollection.Parent = this.Parent;
			return matchingCollection;
		}

		////////// Sort methods //////////
		public MaterialListDetailSeqCollection SortBysequence (OrmLib.SortDirection sortDirection)
		{
			// The lowercase text "sequence" must match the property's exact spelling and case, or
			// the comparer cannot find it.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("sequence"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailSeqCollection)this;
		}

		public MaterialListDetailSeqCollection SortByDummyName (OrmLib.SortDirection sortDirection)
		{
			// Sorts in place by DummyName and returns this same instance for chaining.
			InnerList.Sort(new OrmLib.ObjectPropertyComparer("DummyName"));
			if(sortDirection == OrmLib.SortDirection.Desc) { 
				InnerList.Reverse();
			}
			return (MaterialListDetailSeqCollection)this;
		}

	}
	
}
