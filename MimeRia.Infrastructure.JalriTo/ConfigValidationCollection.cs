/*
 * Holds ConfigValidation entities in a typed list and offers linear lookups, filters and in-place
 * sorts over them. Find methods walk List in insertion order and return the first item that Match
 * accepts for the chosen CompareType, or null when none does. Filter methods copy each matching
 * item into a new ConfigValidationCollection, and the typed filters also give the result this
 * collection's Parent. Sort methods reorder InnerList of this same instance and return it, so the
 * earlier order is lost. String overloads parse or forward their text to the typed overloads.
 */
using System;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The attribute and the base constructor both name ConfigValidation as the element type for
	/// CollectionTemplate.
	/// </summary>
	[TypedCollectionAttribute(typeof(ConfigValidation))]
	public abstract class ConfigValidationCollectionOrmTemplate : CollectionTemplate
	{
		public ConfigValidationCollectionOrmTemplate() : base(typeof(ConfigValidation))
		{}
		/// <summary>
		/// Read-only by index: the cast relies on List holding only ConfigValidation items, which
		/// the Add parameter type keeps; assigning through the indexer throws
		/// NotSupportedException.
		/// </summary>
		public new ConfigValidation this[int index]
		{
			get { return (ConfigValidation)List[index]; }
			set { throw new NotSupportedException("Please use the Add() method."); }
		}

		public ConfigValidationCollection FilterBy( string property, object searchValue )
		{
			return FilterBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// item[property] resolves through the entity's string indexer, so an unknown property name
		/// yields null, and that null is handed to Match instead of raising an error.
		/// </summary>
		public ConfigValidationCollection FilterBy( string property, object searchValue, CompareType comparer )
		{
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				// Use reflection to get the property value
				if (Match(comparer, item[property], searchValue))
					resultCollection.Add( item );
			}

			// The generic filter does not copy Parent onto the result, unlike the typed filters
			// below.
			return resultCollection;
		}

		public ConfigValidationCollection SortBy( string property )
		{
			return SortBy(property, SortDirection.ASC);
		}

		/// <summary>
		/// Sorts ascending first and reverses only for DESC, so items with equal keys end up in
		/// reversed relative order under DESC; the cast succeeds only when the runtime object is a
		/// ConfigValidationCollection.
		/// </summary>
		public ConfigValidationCollection SortBy( string property, SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer(property));
			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}

		public ConfigValidation FindBy( string property, object searchValue )
		{
			return FindBy(property, searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Returns the first match in list order; with items whose DisplayName is A, B, B,
		/// FindBy("DisplayName", "B") returns the second item, not the third.
		/// </summary>
		public ConfigValidation FindBy( string property, object searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				// Use reflection to get the property value
				if (Match(comparer, item[property], searchValue))
					return item;
			}

			return null;
		}
		/// <summary>
		/// Returns the index reported by List.Add, and is the only way to put items in, since the
		/// indexer setter throws.
		/// </summary>
		public int Add( ConfigValidation newConfigValidation )
		{ 
			return List.Add( newConfigValidation ); 
		}

		public ConfigValidation FindByID( int searchValue )
		{
			return FindByID(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// Match receives item.ID, which a deleted row reads from its Original version, so deleted
		/// entities can still be found by ID.
		/// </summary>
		public ConfigValidation FindByID( int searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.ID, searchValue))
					return item;
			}

			return null;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConfigValidation FindByID( string searchValue )
		{
			// int.Parse throws on null or non-numeric text, so no search runs in that case.
			return FindByID(int.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConfigValidation FindByID( string searchValue, CompareType comparer )
		{
			return FindByID(int.Parse(searchValue), comparer);
		}

		public ConfigValidation FindBySYREVANKey( string searchValue )
		{
			return FindBySYREVANKey(searchValue, CompareType.Equal);
		}

		/// <summary>
		/// A null SYREVANKey is compared as null by Match.
		/// </summary>
		public ConfigValidation FindBySYREVANKey( string searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.SYREVANKey, searchValue))
					return item;
			}

			return null;
		}

		public ConfigValidation FindByDisplayName( string searchValue )
		{
			return FindByDisplayName(searchValue, CompareType.Equal);
		}

		public ConfigValidation FindByDisplayName( string searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				// DisplayName for a deleted row comes from its Original version, so the value
				// compared is the one from before deletion.
				if (Match(comparer, item.DisplayName, searchValue))
					return item;
			}

			return null;
		}

		public ConfigValidation FindByValueRange( string searchValue )
		{
			return FindByValueRange(searchValue, CompareType.Equal);
		}

		public ConfigValidation FindByValueRange( string searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.ValueRange, searchValue))
					return item;
			}

			return null;
		}

		public ConfigValidation FindByValidator( string searchValue )
		{
			return FindByValidator(searchValue, CompareType.Equal);
		}

		public ConfigValidation FindByValidator( string searchValue, CompareType comparer )
		{
			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.Validator, searchValue))
					return item;
			}

			return null;
		}

		public ConfigValidationCollection FilterByID( int searchValue )
		{
			return FilterByID(searchValue, CompareType.Equal);
		}

		public ConfigValidationCollection FilterByID( int searchValue, CompareType comparer )
		{
			// Unlike the Find methods, this collects every match; when nothing matches, the result
			// is an empty collection, never null.
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.ID, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			// The result holds the same entity objects as this collection, so changing an entity
			// through either list is visible in both.
			return resultCollection;
		}

		// This method could be used easily in combination w/ the UI framework
		public ConfigValidationCollection FilterByID( string searchValue )
		{
			return FilterByID(int.Parse(searchValue), CompareType.Equal);
		}

		// This method could be used easily in combination w/ the UI framework
		public ConfigValidationCollection FilterByID( string searchValue, CompareType comparer )
		{
			// The comparer passes through unchanged after the text is parsed to an int.
			return FilterByID(int.Parse(searchValue), comparer);
		}

		public ConfigValidationCollection FilterBySYREVANKey( string searchValue )
		{
			return FilterBySYREVANKey(searchValue, CompareType.Equal);
		}

		public ConfigValidationCollection FilterBySYREVANKey( string searchValue, CompareType comparer )
		{
			// A null searchValue is passed to Match as is, so whether null keys are selected
			// depends on Match and the CompareType.
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.SYREVANKey, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		public ConfigValidationCollection FilterByDisplayName( string searchValue )
		{
			return FilterByDisplayName(searchValue, CompareType.Equal);
		}

		public ConfigValidationCollection FilterByDisplayName( string searchValue, CompareType comparer )
		{
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.DisplayName, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		public ConfigValidationCollection FilterByValueRange( string searchValue )
		{
			return FilterByValueRange(searchValue, CompareType.Equal);
		}

		public ConfigValidationCollection FilterByValueRange( string searchValue, CompareType comparer )
		{
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.ValueRange, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		public ConfigValidationCollection FilterByValidator( string searchValue )
		{
			return FilterByValidator(searchValue, CompareType.Equal);
		}

		public ConfigValidationCollection FilterByValidator( string searchValue, CompareType comparer )
		{
			// Each filter makes one pass over List, so its cost grows linearly with Count.
			ConfigValidationCollection resultCollection = new ConfigValidationCollection();

			foreach (ConfigValidation item in List)
			{
				if (Match(comparer, item.Validator, searchValue))
					resultCollection.Add( item );
			}

			// Copy Information into new collection
			resultCollection.Parent			= Parent;

			return resultCollection;
		}

		/// <summary>
		/// The literal "ID" must stay in step with the property name, since ObjectPropertyComparer
		/// looks the value up by this name.
		/// </summary>
		public ConfigValidationCollection SortByID( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "ID"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}

		/// <summary>
		/// Reorders this collection in place; take a copy first if the earlier order is still
		/// needed.
		/// </summary>
		public ConfigValidationCollection SortBySYREVANKey( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "SYREVANKey"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}

		public ConfigValidationCollection SortByDisplayName( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "DisplayName"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}

		public ConfigValidationCollection SortByValueRange( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "ValueRange"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}

		/// <summary>
		/// Direction is required here; only the generic SortBy(string) defaults to ascending.
		/// </summary>
		public ConfigValidationCollection SortByValidator( SortDirection sortDirection )
		{
			// Use the built in sorting mechanism of ArrayList 
			InnerList.Sort(new ObjectPropertyComparer( "Validator"));

			if (sortDirection == SortDirection.DESC)
				InnerList.Reverse();
			return (ConfigValidationCollection)this;
		}
	}

	/// <summary>
	/// Concrete type created by every typed filter, and its behaviour all comes from the template
	/// base.
	/// </summary>
	public class ConfigValidationCollection : ConfigValidationCollectionOrmTemplate
	{
		public ConfigValidationCollection()
		{}
	}
}
