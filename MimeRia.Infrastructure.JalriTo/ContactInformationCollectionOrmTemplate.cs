using System;

using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {

	/// <summary>
	/// <para>Base class for a typed collection of ContactInformation objects.</para>
	/// </summary>
	[TypedCollection(typeof(ContactInformation))]
	public abstract class ContactInformationCollectionOrmTemplate : CollectionTemplate {
		
		#region Constructor

		/// <summary>
		/// <para>Initializes an instance of the ContactInformationCollectionOrmTemplate class.</para>
		/// </summary>
		public ContactInformationCollectionOrmTemplate() : base(typeof(ContactInformation)){}
		
		#endregion

		#region Iterators

		/// <summary>
		/// <para>Represents the entry at the specified index of the ContactInformation.</para>
		/// </summary>
		/// <value>
		/// <para>The <see cref='MimeRia.Infrastructure.JalriTo.ContactInformation'/> at the specified index.</para>
		/// </value>
		public ContactInformation this[int index] {
			// The cast assumes the list holds only ContactInformation, which the typed Add keeps
			// true.
			get { return (ContactInformation) List[index]; }
			// Replacing an item by index always throws; items can only be appended through Add.
			set { throw new NotSupportedException("Please use the Add() method."); }
		}
		
		/// <summary>
		/// <para>Returns a list with objects that match the specified value from the specified property.</para>
		/// </summary>
		/// <param name="property">Property where the specified search is done.</param>
		/// <param name="searchValue">Value that will be search in the specified property.</param>
		/// <returns>ContactInformationCollection</returns>
		public ContactInformationCollection FilterBy(string property, object searchValue) {
			return FilterBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a list with objects that match the specified value from the specified property.</para>
		/// </summary>
		/// <param name="property">Property where the specified search is done.</param>
		/// <param name="searchValue">Value that will be search in the specified property.</param>
		/// <param name="comparer">Value that specifies how to compare the objects.</param>
		/// <returns>ContactInformationCollection</returns>
		public ContactInformationCollection FilterBy(string property, object searchValue, CompareType comparer) {
			// The result holds the same wrapper objects, not copies, so edits through it change
			// this collection's rows.
			ContactInformationCollection coll = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				// Lookup goes through the string indexer, so an unknown property name yields null
				// and is compared as null rather than throwing.
				if (Match(comparer, val[property], searchValue)) coll.Add(val);
			}
			return coll;
		}
		
		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the specified property.</para>
		/// </summary>
		/// <param name="property">Property whose value is used for sorting.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortBy(string property) {
			return SortBy(property, SortDirection.Ascending);
		}
		
		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the specified property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortBy(string property, SortDirection sortDirection) {
			// The sort runs in place, so this collection itself is reordered and returned for
			// chaining.
			InnerList.Sort(new ObjectPropertyComparer(property));
			// Descending reverses the ascending result, so items that compare equal also come out
			// in reverse of their ascending order.
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			// The cast throws if this instance is not a ContactInformationCollection; the class is
			// abstract, so a different subclass would fail here.
			return (ContactInformationCollection)this;
		}
		
		/// <summary>
		/// <para>Searches for an entry that matches the specified value for the specified property and returns the first occurrence.</para>
		/// </summary>
		/// <param name="property">Property where the specified search is done.</param>
		/// <param name="searchValue">Value that will be search in the specified property.</param>
		/// <returns>ContactInformation or null.</returns>
		public ContactInformation FindBy(string property, object searchValue) {
			return FindBy(property, searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Searches for an entry that matches the specified value for the specified property and returns the first occurrence.</para>
		/// </summary>
		/// <param name="property">Property where the specified search is done.</param>
		/// <param name="searchValue">Value that will be search in the specified property.</param>
		/// <param name="comparer">Value that specifies how to compare the objects.</param>
		/// <returns>ContactInformation or null.</returns>
		public ContactInformation FindBy(string property, object searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				// Returns on the first match in list order; later matches are never looked at.
				if (Match(comparer, val[property], searchValue)) return val;
			}
			return null;
		}
		
		/// <summary>
		/// <para>Adds the specified <see cref='MimeRia.Infrastructure.JalriTo.ContactInformation'/> to the end of the collection.</para>
		/// </summary>
		/// <param name='newContactInformation'>
		///  The <see cref='MimeRia.Infrastructure.JalriTo.ContactInformation'/> to be added to the end of the collection.
		/// </param>
		/// <returns>
		/// <para>The index at which the value has been added.</para>
		/// </returns>
		public int Add(ContactInformation newContactInformation) {
			// Duplicates are accepted; nothing checks whether the item is already present.
			return List.Add(newContactInformation);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose ContactInformationID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByContactInformationID(int searchValue) {
			return FindByContactInformationID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose ContactInformationID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByContactInformationID(int searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.ContactInformationID, searchValue)) return val;
			}
			return null;
		}
		
	
		
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose ContactInformationID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByContactInformationID(string searchValue) {
			// int.Parse throws on null, empty or non-numeric text rather than returning no match.
			return FindByContactInformationID(int.Parse(searchValue));
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose ContactInformationID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByContactInformationID(string searchValue, CompareType comparer) {
			return FindByContactInformationID(int.Parse(searchValue), comparer);
		}
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose UserID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByUserID(SqlInt32 searchValue) {
			return FindByUserID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose UserID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByUserID(SqlInt32 searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.UserID, searchValue)) return val;
			}
			return null;
		}
		
	
		
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose UserID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByUserID(string searchValue) {
			// SqlInt32.Parse throws on text that is not a valid integer.
			return FindByUserID(SqlInt32.Parse(searchValue));
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose UserID property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByUserID(string searchValue, CompareType comparer) {
			return FindByUserID(SqlInt32.Parse(searchValue), comparer);
		}
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose Phone property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByPhone(string searchValue) {
			return FindByPhone(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose Phone property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByPhone(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Phone, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose EmailAddress property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByEmailAddress(string searchValue) {
			return FindByEmailAddress(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose EmailAddress property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByEmailAddress(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.EmailAddress, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose PhoneExtention property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByPhoneExtention(string searchValue) {
			return FindByPhoneExtention(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose PhoneExtention property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByPhoneExtention(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.PhoneExtention, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose Address1 property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByAddress1(string searchValue) {
			return FindByAddress1(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose Address1 property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByAddress1(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Address1, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose Address2 property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByAddress2(string searchValue) {
			return FindByAddress2(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose Address2 property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByAddress2(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Address2, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose City property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByCity(string searchValue) {
			return FindByCity(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose City property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByCity(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.City, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose State property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByState(string searchValue) {
			return FindByState(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose State property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByState(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.State, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose ZipCode property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByZipCode(string searchValue) {
			return FindByZipCode(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose ZipCode property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByZipCode(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.ZipCode, searchValue)) return val;
			}
			return null;
		}
		
	
		/// <summary>
		/// <para>Returns the first ContactInformation whose Country property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByCountry(string searchValue) {
			return FindByCountry(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns the first ContactInformation whose Country property matches the specified value.</para>
		/// </summary>
		/// <returns>
		/// <para>The matching ContactInformation, or null.</para>
		/// </returns>
		public ContactInformation FindByCountry(string searchValue, CompareType comparer) {
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Country, searchValue)) return val;
			}
			return null;
		}
		

		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ContactInformationID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByContactInformationID(int searchValue) {
			return FilterByContactInformationID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ContactInformationID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByContactInformationID(int searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				// The Filter overloads differ from FilterBy in copying Parent onto the result, so
				// filtered lists keep their owner.
				if (Match(comparer, val.ContactInformationID, searchValue)) items.Add(val);
			}
			// Parent is copied after filling, so Add calls on the new list run before it has an
			// owner.
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ContactInformationID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByContactInformationID(string searchValue) {
			// Parsing happens before any matching, so bad input throws even when the collection is
			// empty.
			return FilterByContactInformationID(int.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ContactInformationID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByContactInformationID(string searchValue, CompareType comparer) {
			return FilterByContactInformationID(int.Parse(searchValue), comparer);
		}
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the UserID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByUserID(SqlInt32 searchValue) {
			return FilterByUserID(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the UserID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByUserID(SqlInt32 searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.UserID, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the UserID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByUserID(string searchValue) {
			return FilterByUserID(SqlInt32.Parse(searchValue), CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the UserID property.</para>
		/// </summary>
		public ContactInformationCollection FilterByUserID(string searchValue, CompareType comparer) {
			return FilterByUserID(SqlInt32.Parse(searchValue), comparer);
		}
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Phone property.</para>
		/// </summary>
		public ContactInformationCollection FilterByPhone(string searchValue) {
			return FilterByPhone(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Phone property.</para>
		/// </summary>
		public ContactInformationCollection FilterByPhone(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Phone, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the EmailAddress property.</para>
		/// </summary>
		public ContactInformationCollection FilterByEmailAddress(string searchValue) {
			return FilterByEmailAddress(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the EmailAddress property.</para>
		/// </summary>
		public ContactInformationCollection FilterByEmailAddress(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.EmailAddress, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the PhoneExtention property.</para>
		/// </summary>
		public ContactInformationCollection FilterByPhoneExtention(string searchValue) {
			return FilterByPhoneExtention(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the PhoneExtention property.</para>
		/// </summary>
		public ContactInformationCollection FilterByPhoneExtention(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.PhoneExtention, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Address1 property.</para>
		/// </summary>
		public ContactInformationCollection FilterByAddress1(string searchValue) {
			return FilterByAddress1(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Address1 property.</para>
		/// </summary>
		public ContactInformationCollection FilterByAddress1(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Address1, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Address2 property.</para>
		/// </summary>
		public ContactInformationCollection FilterByAddress2(string searchValue) {
			return FilterByAddress2(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Address2 property.</para>
		/// </summary>
		public ContactInformationCollection FilterByAddress2(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Address2, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the City property.</para>
		/// </summary>
		public ContactInformationCollection FilterByCity(string searchValue) {
			return FilterByCity(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the City property.</para>
		/// </summary>
		public ContactInformationCollection FilterByCity(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.City, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the State property.</para>
		/// </summary>
		public ContactInformationCollection FilterByState(string searchValue) {
			return FilterByState(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the State property.</para>
		/// </summary>
		public ContactInformationCollection FilterByState(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.State, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ZipCode property.</para>
		/// </summary>
		public ContactInformationCollection FilterByZipCode(string searchValue) {
			return FilterByZipCode(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the ZipCode property.</para>
		/// </summary>
		public ContactInformationCollection FilterByZipCode(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.ZipCode, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
	
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Country property.</para>
		/// </summary>
		public ContactInformationCollection FilterByCountry(string searchValue) {
			return FilterByCountry(searchValue, CompareType.Equal);
		}
		
		/// <summary>
		/// <para>Returns a typed collection with all objects that match the specified value for the Country property.</para>
		/// </summary>
		public ContactInformationCollection FilterByCountry(string searchValue, CompareType comparer) {
			ContactInformationCollection items = new ContactInformationCollection();
			foreach (ContactInformation val in this) {
				if (Match(comparer, val.Country, searchValue)) items.Add(val);
			}
			items.Parent = this.Parent;
			return items;
		}
		
		#endregion
		
		#region SortBy
		
		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the ContactInformationID property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByContactInformationID(SortDirection sortDirection) {
			// Comparison is by the named property's value; renaming the property without updating
			// this string breaks the sort.
			InnerList.Sort(new ObjectPropertyComparer("ContactInformationID"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the UserID property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByUserID(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("UserID"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the Phone property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByPhone(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("Phone"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the EmailAddress property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByEmailAddress(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("EmailAddress"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the PhoneExtention property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByPhoneExtention(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("PhoneExtention"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the Address1 property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByAddress1(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("Address1"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the Address2 property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByAddress2(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("Address2"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the City property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByCity(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("City"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the State property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByState(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("State"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the ZipCode property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByZipCode(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("ZipCode"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}

		/// <summary>
		/// <para>Sorts the items within this collection according to the value of the Country property.</para>
		/// </summary>
		/// <param name="sortDirection">SortDirection value.</param>
		/// <returns>ContactInformationCollection.</returns>
		public ContactInformationCollection SortByCountry(SortDirection sortDirection) {
			InnerList.Sort(new ObjectPropertyComparer("Country"));
			if (sortDirection == SortDirection.Descending) InnerList.Reverse();
			return (ContactInformationCollection)this;
		}
		#endregion
	}
} // end of root namespace
