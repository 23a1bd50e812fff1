using System;
using System.Data.SqlClient;

namespace MimeRia.Infrastructure.JalriTo

{
using System.Data.SqlTypes;
using OrmLib;


// Generated class AuthorizationTypeCollectionOrmTemplate to be extended by Collection classes.
	/// <summary>Strongly typed collection of AuthorizationType objects.</summary>
[TypedCollection(typeof(AuthorizationType))]
public abstract class AuthorizationTypeCollectionOrmTemplate : CollectionTemplate
{

	/// <summary>Creates a new instance of the AuthorizationTypeCollection class.</summary>
	public AuthorizationTypeCollectionOrmTemplate()
		: base(typeof(AuthorizationType))
	{
	}

	# region "public AuthorizationType this[int index]"

	/// <summary>Indexer property to return AuthorizationType object by zero-based index.</summary>
	public AuthorizationType this[int index]
	{
		// The cast assumes every element is an AuthorizationType, which holds while Add is the
		// only way in.
		get { return (AuthorizationType) List[index];	}
		// Assigning by index always throws, so elements are appended through Add and never
		// replaced in place.
		set { throw new NotSupportedException("Please use the Add() method."); }
	}
	# endregion

	# region "public AuthorizationTypeCollection FilterBy(string property, object searchValue)"

	/// <summary>Filters a AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterBy(string property, object searchValue)
	{
		return FilterBy(property, searchValue, CompareType.Equal);
	}

	/// <summary>Filters a AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterBy(string property, object searchValue, CompareType comparer)
	{
		// The result holds the same object references as this collection, so edits made through
		// the subset show up here too.
		AuthorizationTypeCollection result = new AuthorizationTypeCollection();
		foreach (AuthorizationType obj in List)
		{
			// The property is read by name through the element's string indexer, so an unknown
			// name makes the compare see whatever that indexer returns.
			if (Match(comparer, obj[property], searchValue))
			{
				result.Add(obj);
			}
		}
		// Unlike the typed FilterBy methods, this one leaves Parent unset on the result.
		return result;
	}
	# endregion

	# region "public AuthorizationTypeCollection SortBy(string property)"

	/// <summary>Sorts a AuthorizationTypeCollection.</summary>
	public AuthorizationTypeCollection SortBy(string property)
	{
		return SortBy(property, SortDirection.Ascending);
	}

	/// <summary>Sorts a AuthorizationTypeCollection.</summary>
	public AuthorizationTypeCollection SortBy(string property, SortDirection sortDirection)
	{
		// This sorts the collection in place and returns the same instance rather than a sorted
		// copy.
		this.InnerList.Sort(new ObjectPropertyComparer(property));
		if (sortDirection == SortDirection.Descending)
		{
			// Descending order is an ascending sort followed by a reversal, so equal keys come out
			// in the reverse of their ascending order.
			this.InnerList.Reverse();
		}
		// The cast works only because AuthorizationTypeCollection is the concrete subclass of this
		// template.
		return (AuthorizationTypeCollection) this;
	}
	# endregion

	# region "public AuthorizationType FindBy(string property, object searchValue)"
	/// <summary>Searches a AuthorizationTypeCollection and returns the first object that matches the specified values.</summary>
	public AuthorizationType FindBy(string property, object searchValue)
	{
		return this.FindBy(property, searchValue, CompareType.Equal);
	}

	/// <summary>Searches a AuthorizationTypeCollection and returns the first object that matches the specified values.</summary>
	public AuthorizationType FindBy(string property, object searchValue, CompareType comparer)
	{
		foreach (AuthorizationType obj in List)
		{
			if (Match(comparer, obj[property], searchValue))
			{
				return obj;
			}
		}
		// Null means no match, and is also the result for an empty collection.
		return null;
	}
	# endregion

	# region "public int Add(AuthorizationType newAuthorizationType)"

	/// <summary>Adds an AuthorizationType object to the AuthorizationTypeCollection.</summary>
	public int Add(AuthorizationType newAuthorizationType)
	{
		return List.Add(newAuthorizationType);
	}
	# endregion

	# region Find and Filter methods

	#region "AuthorizationTypeID"

		
	#region "FindByAuthorizationTypeID"

	/// <summary>Searches a AuthorizationTypeCollection and returns the first object that matches the specified values.</summary>
	public AuthorizationType FindByAuthorizationTypeID(int searchValue)
	{
		return FindByAuthorizationTypeID(searchValue, CompareType.Equal);
	}

	/// <summary>Searches a AuthorizationTypeCollection and returns the first object that matches the specified values.</summary>
	public AuthorizationType FindByAuthorizationTypeID(int searchValue, CompareType comparer)
	{
		// A linear scan that returns the first match in the current order, so after a sort a
		// non-equality compare can return a different element.
		foreach (AuthorizationType obj in List)
		{
			if (Match(comparer, obj.AuthorizationTypeID, searchValue))
			{
				return obj;
			}
		}
		return null;
	}
		
	/// <summary>Searches for a AuthorizationType with the specified AuthorizationTypeID.</summary>
	public AuthorizationType FindByAuthorizationTypeID(string searchValue)
	{
		// Int32.Parse throws on null, empty or non-numeric text instead of returning null.
		return FindByAuthorizationTypeID(Int32.Parse(searchValue), CompareType.Equal);
	}

	/// <summary>Searches for a AuthorizationType with the specified AuthorizationTypeID.</summary>
	public AuthorizationType FindByAuthorizationTypeID(string searchValue, CompareType comparer)
	{
		return FindByAuthorizationTypeID(Int32.Parse(searchValue), comparer);
	}
	#endregion

	#region "FilterByAuthorizationTypeID"

	/// <summary>Filters a AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeID(int searchValue)
	{
		return FilterByAuthorizationTypeID(searchValue, CompareType.Equal);
	}

	/// <summary>Filters a AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeID(int searchValue, CompareType comparer)
	{
		AuthorizationTypeCollection result = new AuthorizationTypeCollection();
		foreach (AuthorizationType obj in List)
		{
			if (Match(comparer, obj.AuthorizationTypeID, searchValue))
			{
				result.Add(obj);
			}
		}
		// The subset keeps this collection's Parent so it stays tied to the same owner.
		result.Parent = this.Parent;
		return result;
	}
		
	/// <summary>Filters the AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeID(string searchValue)
	{
		return FilterByAuthorizationTypeID(Int32.Parse(searchValue), CompareType.Equal);
	}

	/// <summary>Filters the AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeID(string searchValue, CompareType comparer)
	{
		return FilterByAuthorizationTypeID(Int32.Parse(searchValue), comparer);
	}
	#endregion

	#region "SortByAuthorizationTypeID"

	/// <summary>Sorts the AuthorizationTypeCollection by AuthorizationTypeID.</summary>
	public AuthorizationTypeCollection SortByAuthorizationTypeID(SortDirection sortDirection)
	{
		// This is the same in-place sort as SortBy, with the property name fixed.
		this.InnerList.Sort(new ObjectPropertyComparer("AuthorizationTypeID"));
		if (sortDirection == SortDirection.Descending)
		{
			this.InnerList.Reverse();
		}
		return (AuthorizationTypeCollection) this;
	}
	#endregion
		
	#endregion

	#region "AuthorizationTypeName"

		
	#region "FindByAuthorizationTypeName"

	/// <summary>Searches for a AuthorizationType with the specified AuthorizationTypeName.</summary>
	public AuthorizationType FindByAuthorizationTypeName(string searchValue)
	{
		return FindByAuthorizationTypeName(searchValue, CompareType.Equal);
	}

	/// <summary>Searches for a AuthorizationType with the specified AuthorizationTypeName.</summary>
	public AuthorizationType FindByAuthorizationTypeName(string searchValue, CompareType comparer)
	{
		foreach (AuthorizationType obj in List)
		{
			// Name matching goes through Match, so case handling and null names depend on the
			// CompareType given.
			if (Match(comparer, obj.AuthorizationTypeName, searchValue))
			{
				return obj;
			}
		}
		return null;
	}
	#endregion

	#region "FilterByAuthorizationTypeName"
		
	/// <summary>Filters the AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeName(string searchValue)
	{
		return FilterByAuthorizationTypeName(searchValue, CompareType.Equal);
	}

	/// <summary>Filters the AuthorizationTypeCollection and returns a subset collection with the matching values.</summary>
	public AuthorizationTypeCollection FilterByAuthorizationTypeName(string searchValue, CompareType comparer)
	{
		AuthorizationTypeCollection result = new AuthorizationTypeCollection();
		foreach (AuthorizationType obj in List)
		{
			if (Match(comparer, obj.AuthorizationTypeName, searchValue))
			{
				result.Add(obj);
			}
		}
		result.Parent = this.Parent;
		return result;
	}
	#endregion

	#region "SortByAuthorizationTypeName"

	/// <summary>Sorts the AuthorizationTypeCollection by AuthorizationTypeName.</summary>
	public AuthorizationTypeCollection SortByAuthorizationTypeName(SortDirection sortDirection)
	{
		this.InnerList.Sort(new ObjectPropertyComparer("AuthorizationTypeName"));
		if (sortDirection == SortDirection.Descending)
		{
			this.InnerList.Reverse();
		}
		return (AuthorizationTypeCollection) this;
	}
	#endregion
		
	#endregion
	#endregion
}
}
