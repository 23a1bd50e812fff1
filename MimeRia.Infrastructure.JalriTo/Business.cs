using System;
using System.Data;
using System.Reflection;

using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	#region Public Abstract Class

	/// <summary>
	/// Implements a standard base object for all business objects
	/// to interact with the back end data access. This base 
	/// class contains the core implementation required to 
	/// interact with the back end database through C# and it 
	/// is the class to be inherited by parent tables and 
	/// retain core implementation.
	/// </summary>
	[Serializable]
	abstract public class Business : BusinessBase
	{
		#region Current row

		/// <summary>
		/// Current row we're working on
		/// </summary>
		internal DataRow row 
		{
			get 
			{
				return this.dataRow;
            }
			set 
			{
				this.dataRow = value;
			}
		}
		#endregion

		#region DataContext

		/// <summary>
		/// The data manager this object was created from. Its DataSet is also cached separately in
		/// the DataSet field.
		/// </summary>
		internal  DataManager DataContext;
		#endregion
		#region constructors

		/// <summary>
		/// Hook for all contructors
		/// </summary>
		protected Business(DataManager dataContext) 
		{
			this.DataContext	= dataContext;
			this.DataSet		= dataContext.DataSet;
		}
		#endregion

		#region protected methods

		/// <summary>
		/// Hook for all relations
		/// </summary>
		protected DataRelationCollection	Relations;
		protected DataSet DataSet;
		#endregion
	}
	#endregion


    /// <summary>
    /// Row wrapper for version records. It exposes VerID and VerNum and gives both index-based and
    /// name-based access.
    /// </summary>
    public abstract class AppVersionOrmTemplate : Business {
		#region accessor method
		
		internal AppVersionOrmTemplate(DataManager dataContext,DataRow ROW) :	base (dataContext) 
		{
			this.row		= ROW;
		}
		
		
		/// <summary>
		/// Accessor method for the business object that allows you to get and set
		/// values for a column by passing in an index.
		/// </summary>
		/// <param name="index">Index of the data column to access</param>
		/// <returns>Object value</returns>
		public object this[int index] {
			get 
			{
                if (this.row.IsNull(index))
                {
				    return null;
                }
                else 
                {
				    return this.row[index];
                }
			}
			set 
			{
                if (value == null) {
				    this.row[index] = DBNull.Value;
                }
                else 
                {
				    this.row[index] = value;
                }
			}
		}
				
		/// <summary>
		/// Accessor method for the business object that allows you to retrieve values by passing
		/// in a property name, and to set values by passing in a property name and value. 
		/// </summary>
		/// <param name="property">Property Name as a string</param>
		/// <returns>Value of the property</returns>
		public object this[string property] {
			get {
			// Tries to resolve the fieldName specified as a property
			//
			System.Reflection.PropertyInfo info = (this.GetType()).GetProperty(property);
				if ((info != null) && (info.CanRead == true)) {
					return info.GetValue(this, null);
				} else {
					// Tries to resolve the field name specified as a method name
					//  to get column information for tables with no defined primary
					//  keys.
					//					
					System.Reflection.MethodInfo method = 
						(this.GetType()).GetMethod("Get" + property, System.Type.EmptyTypes);
					if(method != null) {
						return (method.Invoke(this, null));
					}
			}
				return null;
			}
			set {
				System.Reflection.PropertyInfo info = (this.GetType()).GetProperty(property);
				if ((info != null) && (info.CanWrite == true)) {
					info.SetValue(this, value, null);
				} else {
					//
					// Tries to resolve the field name specified as a method name
					//  to set column information for tables with no defined primary
					//  keys.
					//					
					System.Reflection.MethodInfo method = 
						(this.GetType()).GetMethod("Set" + property, new Type[] {value.GetType()});
					if(method != null) {
						method.Invoke(this, new object[] {value});
					}
				}
			}
		}
			
		#endregion
		#region partial methods

		public virtual bool	IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		/// <summary>
		/// Deleted rows only expose original values, so the Original version is read in that case.
		/// The column must be non-null, or the int cast throws.
		/// </summary>
		public virtual int	VerID  {
			get {
				if (this.row.RowState != DataRowState.Deleted) 
					return (int) row["VerID"];
				else
					return (int) row["VerID",DataRowVersion.Original];
			}
		}
		public virtual string	VerNum  {
			get {
				if (this.row.RowState != DataRowState.Deleted) 
				{
					if (row.IsNull("VerNum")) 
					{
						return null;
					}
					else 
					{
						return (string) row["VerNum"];
					}
				}
				else 
				{
					// For a deleted row, the null test has to use the Original version too. The
					// default version would throw on a deleted row.
					if (row.IsNull(row.Table.Columns["VerNum"],DataRowVersion.Original))
						return null;
					else
						return (string) row["VerNum",DataRowVersion.Original];
				}
			}
			set {
				// A null value is assigned as it is, not converted to DBNull, unlike the int
				// indexer.
				row["VerNum"] = value;
			}
		}
		
		#endregion
	}
	public class AppVersion : AppVersionOrmTemplate 
	{	
		#region accessor methods
		#region constructors

		internal AppVersion(DataManager dataContext, DataRow ROW) : base(dataContext,ROW) 
		{
			// The base constructor already sets row, so this assignment repeats it with the same
			// value.
			this.row		= ROW;
		}
		#endregion
		#endregion
	}
	
	/// <summary>
	/// Typed list of AppVersion objects. Sort methods reorder this list in place and return the
	/// same instance.
	/// </summary>
	[OrmLib.TypedCollection(typeof(MimeRia.Infrastructure.JalriTo.AppVersion))]
	public abstract class AppVersionCollectionOrmTemplate : CollectionTemplate 
	{
		//Methods
		#region constructors

		public AppVersionCollectionOrmTemplate() : 
				base(typeof(MimeRia.Infrastructure.JalriTo.AppVersion)) 
		{}
		
		#endregion

		#region accessor methods

		public MimeRia.Infrastructure.JalriTo.AppVersion this[int index] 
		{
			get 
			{
				return (MimeRia.Infrastructure.JalriTo.AppVersion) List[index];
			}
			set 
			{
				// Items can only be appended through Add. Replacing one by index always throws.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion
		#region TYPESPECIFIC.SORT.FILTER.FIND.METHODS.0
		public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterBy(string property, object searchValue) 
		{
				return this.FilterBy(property, searchValue, CompareType.EqualTo);

		}

		/// <summary>
		/// Each item's value is read through the name indexer, so an unknown property name compares
		/// null against searchValue. Unlike the typed filters, the new list does not copy Parent.
		/// </summary>
		public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterBy(string property, object searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.AppVersionCollection AppVersionCollection = new  MimeRia.Infrastructure.JalriTo.AppVersionCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
						{
							if (this.Match(comparer, (item[property]), searchValue))
							AppVersionCollection.Add(item);
						}
						return AppVersionCollection;
					
					}

		public MimeRia.Infrastructure.JalriTo.AppVersionCollection SortBy(string property) 
		{
			return this.SortBy(property, SortDirection.Ascending);
		}

		public MimeRia.Infrastructure.JalriTo.AppVersionCollection SortBy(string property, SortDirection sortDirection) 
		{
			// Sorts this collection itself rather than a copy. Descending order is made by
			// reversing the ascending result.
			this.InnerList.Sort(new ObjectPropertyComparer(property));
			//if descending sorting is needed, reverse the order.
			if (sortDirection == SortDirection.Descending) 
			{
				InnerList.Reverse();
			}
			return (MimeRia.Infrastructure.JalriTo.AppVersionCollection)this;
		}

		public MimeRia.Infrastructure.JalriTo.AppVersion FindBy(string property, object searchValue) 
		{
				return this.FindBy(property, searchValue, CompareType.EqualTo);
		}


		/// <summary>
		/// Returns the first match in list order, or null when nothing matches or the list is
		/// empty.
		/// </summary>
		public MimeRia.Infrastructure.JalriTo.AppVersion FindBy(string property, object searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
				{
							if (this.Match(comparer, (item[property]), searchValue))
							return item;
				}
						return null;
					}

		#endregion
		//Helper Methods
		public int Add(MimeRia.Infrastructure.JalriTo.AppVersion newAppVersion) 
		{
			return List.Add(newAppVersion);
		}



		#region TYPESPECIFIC.SORT.FILTER.FIND.METHODS.1
		public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerID(int searchValue) 
					{
						return this.FindByVerID(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerID(int searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
				{
							if (this.Match(comparer, (item.VerID), searchValue))
							return item;
				}
						return null;
					}
						public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerID(string searchValue) 
					{
						// The string overloads parse with int.Parse, so text that is not a number
						// throws before any search runs.
						return this.FindByVerID(int.Parse(searchValue), CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerID(string searchValue, CompareType comparer) 
					{
						return this.FindByVerID(int.Parse(searchValue), comparer);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerNum(string searchValue) 
					{
						return this.FindByVerNum(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersion FindByVerNum(string searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
				{
							if (this.Match(comparer, (item.VerNum), searchValue))
							return item;
				}
						return null;
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerID(int searchValue) 
					{
						return FilterByVerID(searchValue, CompareType.EqualTo);
					}
						
					/// <summary>
					/// Builds a new collection that shares the item references and keeps this
					/// collection's Parent.
					/// </summary>
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerID(int searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.AppVersionCollection newCollection = new MimeRia.Infrastructure.JalriTo.AppVersionCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
						{
							 if (this.Match(comparer, (item.VerID), searchValue))
							newCollection.Add(item);
						}
						//maintain the reference to the parent
						newCollection.Parent = this.Parent;
						return newCollection; 
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerID(string searchValue) 
					{
						return FilterByVerID(int.Parse(searchValue), CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerID(string searchValue, CompareType comparer) 
					{
						return FilterByVerID(int.Parse(searchValue), comparer);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerNum(string searchValue) 
					{
						return FilterByVerNum(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.AppVersionCollection FilterByVerNum(string searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.AppVersionCollection newCollection = new MimeRia.Infrastructure.JalriTo.AppVersionCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.AppVersion item in List) 
						{
							 if (this.Match(comparer, (item.VerNum), searchValue))
							newCollection.Add(item);
						}
						//maintain the reference to the parent
						newCollection.Parent = this.Parent;
						return newCollection; 
					}
						/// <summary>
						/// The property name is passed as a string, so renaming VerID needs this
						/// literal changed as well.
						/// </summary>
						public MimeRia.Infrastructure.JalriTo.AppVersionCollection SortByVerID(SortDirection sortDirection) 
					{
						InnerList.Sort(new ObjectPropertyComparer("VerID"));
						if (sortDirection == SortDirection.Descending) 
						{
							InnerList.Reverse();
						}	
						return (MimeRia.Infrastructure.JalriTo.AppVersionCollection)this;
					}
						public MimeRia.Infrastructure.JalriTo.AppVersionCollection SortByVerNum(SortDirection sortDirection) 
					{
						InnerList.Sort(new ObjectPropertyComparer("VerNum"));
						if (sortDirection == SortDirection.Descending) 
						{
							InnerList.Reverse();
						}	
						return (MimeRia.Infrastructure.JalriTo.AppVersionCollection)this;
					}
		#endregion
	}
	public class AppVersionCollection : MimeRia.Infrastructure.JalriTo.AppVersionCollectionOrmTemplate 
	{
	}
    /// <summary>
    /// Row wrapper for sequence records. Its accessors follow the same null and deleted-row rules
    /// as AppVersionOrmTemplate.
    /// </summary>
    public abstract class ArchiCADSequenceOrmTemplate : Business {
		#region accessor method
		
		internal ArchiCADSequenceOrmTemplate(DataManager dataContext,DataRow ROW) :	base (dataContext) 
		{
			this.row		= ROW;
		}
		
		
		/// <summary>
		/// Accessor method for the business object that allows you to get and set
		/// values for a column by passing in an index.
		/// </summary>
		/// <param name="index">Index of the data column to access</param>
		/// <returns>Object value</returns>
		public object this[int index] {
			get 
			{
                if (this.row.IsNull(index))
                {
				    return null;
                }
                else 
                {
				    return this.row[index];
                }
			}
			set 
			{
                if (value == null) {
				    this.row[index] = DBNull.Value;
                }
                else 
                {
				    this.row[index] = value;
                }
			}
		}
				
		/// <summary>
		/// Accessor method for the business object that allows you to retrieve values by passing
		/// in a property name, and to set values by passing in a property name and value. 
		/// </summary>
		/// <param name="property">Property Name as a string</param>
		/// <returns>Value of the property</returns>
		public object this[string property] {
			get {
			// Tries to resolve the fieldName specified as a property
			//
			System.Reflection.PropertyInfo info = (this.GetType()).GetProperty(property);
				if ((info != null) && (info.CanRead == true)) {
					return info.GetValue(this, null);
				} else {
					// Tries to resolve the field name specified as a method name
					//  to get column information for tables with no defined primary
					//  keys.
					//					
					System.Reflection.MethodInfo method = 
						(this.GetType()).GetMethod("Get" + property, System.Type.EmptyTypes);
					if(method != null) {
						return (method.Invoke(this, null));
					}
			}
				return null;
			}
			set {
				System.Reflection.PropertyInfo info = (this.GetType()).GetProperty(property);
				if ((info != null) && (info.CanWrite == true)) {
					info.SetValue(this, value, null);
				} else {
					//
					// Tries to resolve the field name specified as a method name
					//  to set column information for tables with no defined primary
					//  keys.
					//					
					System.Reflection.MethodInfo method = 
						(this.GetType()).GetMethod("Set" + property, new Type[] {value.GetType()});
					if(method != null) {
						method.Invoke(this, new object[] {value});
					}
				}
			}
		}
			
		#endregion
		#region partial methods

		public virtual bool	IsDeleted() {
			return (this.row.RowState == DataRowState.Deleted);
		}
		/// <summary>
		/// For a deleted row the Original version is read. A DBNull id makes the int cast throw.
		/// </summary>
		public virtual int	SequenceID  {
			get {
				if (this.row.RowState != DataRowState.Deleted) 
					return (int) row["SequenceID"];
				else
					return (int) row["SequenceID",DataRowVersion.Original];
			}
		}
		public virtual string	SequenceName  {
			get {
				if (this.row.RowState != DataRowState.Deleted) 
				{
					if (row.IsNull("SequenceName")) 
					{
						return null;
					}
					else 
					{
						return (string) row["SequenceName"];
					}
				}
				else 
				{
					// The null check must also use the Original version for a deleted row.
					if (row.IsNull(row.Table.Columns["SequenceName"],DataRowVersion.Original))
						return null;
					else
						return (string) row["SequenceName",DataRowVersion.Original];
				}
			}
			set {
				// A null value is assigned directly, not mapped to DBNull.
				row["SequenceName"] = value;
			}
		}
		
		#endregion
	}
	public class ArchiCADSequence : ArchiCADSequenceOrmTemplate 
	{	
		#region accessor methods
		#region constructors

		internal ArchiCADSequence(DataManager dataContext, DataRow ROW) : base(dataContext,ROW) 
		{
			this.row		= ROW;
		}
		#endregion
		#endregion
	}
	
	/// <summary>
	/// Typed list of ArchiCADSequence objects with the same in-place sort and new-list filter
	/// behaviour as the version collection.
	/// </summary>
	[OrmLib.TypedCollection(typeof(MimeRia.Infrastructure.JalriTo.ArchiCADSequence))]
	public abstract class ArchiCADSequenceCollectionOrmTemplate : CollectionTemplate 
	{
		//Methods
		#region constructors

		public ArchiCADSequenceCollectionOrmTemplate() : 
				base(typeof(MimeRia.Infrastructure.JalriTo.ArchiCADSequence)) 
		{}
		
		#endregion

		#region accessor methods

		public MimeRia.Infrastructure.JalriTo.ArchiCADSequence this[int index] 
		{
			get 
			{
				return (MimeRia.Infrastructure.JalriTo.ArchiCADSequence) List[index];
			}
			set 
			{
				// Assigning by index always throws, so items can only be appended through Add.
				throw new NotSupportedException("Please use the Add() method.");
			}
		}
		#endregion
		#region TYPESPECIFIC.SORT.FILTER.FIND.METHODS.0
		public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBy(string property, object searchValue) 
		{
				return this.FilterBy(property, searchValue, CompareType.EqualTo);

		}

		/// <summary>
		/// Property values are read through the item's name indexer. The result does not copy
		/// Parent, unlike the typed filter methods.
		/// </summary>
		public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBy(string property, object searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection ArchiCADSequenceCollection = new  MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
						{
							if (this.Match(comparer, (item[property]), searchValue))
							ArchiCADSequenceCollection.Add(item);
						}
						return ArchiCADSequenceCollection;
					
					}

		public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection SortBy(string property) 
		{
			return this.SortBy(property, SortDirection.Ascending);
		}

		public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection SortBy(string property, SortDirection sortDirection) 
		{
			// Sorts in place and returns this instance. Descending order is the reversed ascending
			// order.
			this.InnerList.Sort(new ObjectPropertyComparer(property));
			//if descending sorting is needed, reverse the order.
			if (sortDirection == SortDirection.Descending) 
			{
				InnerList.Reverse();
			}
			return (MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection)this;
		}

		public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBy(string property, object searchValue) 
		{
				return this.FindBy(property, searchValue, CompareType.EqualTo);
		}


		public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBy(string property, object searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
				{
							if (this.Match(comparer, (item[property]), searchValue))
							return item;
				}
						return null;
					}

		#endregion
		//Helper Methods
		public int Add(MimeRia.Infrastructure.JalriTo.ArchiCADSequence newArchiCADSequence) 
		{
			return List.Add(newArchiCADSequence);
		}



		#region TYPESPECIFIC.SORT.FILTER.FIND.METHODS.1
		public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceID(int searchValue) 
					{
						return this.FindBySequenceID(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceID(int searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
				{
							if (this.Match(comparer, (item.SequenceID), searchValue))
							return item;
				}
						return null;
					}
						public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceID(string searchValue) 
					{
						// The text must parse as an int, or int.Parse throws before the search.
						return this.FindBySequenceID(int.Parse(searchValue), CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceID(string searchValue, CompareType comparer) 
					{
						return this.FindBySequenceID(int.Parse(searchValue), comparer);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceName(string searchValue) 
					{
						return this.FindBySequenceName(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequence FindBySequenceName(string searchValue, CompareType comparer) 
					{
				//Iterate through the list and return the first item
				//for which the expresion evaluates to true.
				foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
				{
							if (this.Match(comparer, (item.SequenceName), searchValue))
							return item;
				}
						return null;
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceID(int searchValue) 
					{
						return FilterBySequenceID(searchValue, CompareType.EqualTo);
					}
						
					/// <summary>
					/// The new collection shares the item references and keeps this collection's
					/// Parent.
					/// </summary>
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceID(int searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection newCollection = new MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
						{
							 if (this.Match(comparer, (item.SequenceID), searchValue))
							newCollection.Add(item);
						}
						//maintain the reference to the parent
						newCollection.Parent = this.Parent;
						return newCollection; 
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceID(string searchValue) 
					{
						return FilterBySequenceID(int.Parse(searchValue), CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceID(string searchValue, CompareType comparer) 
					{
						return FilterBySequenceID(int.Parse(searchValue), comparer);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceName(string searchValue) 
					{
						return FilterBySequenceName(searchValue, CompareType.EqualTo);
					}
						
					public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection FilterBySequenceName(string searchValue, CompareType comparer) 
					{
						MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection newCollection = new MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection();
						//Iterate through the list and add the item to the new list
						//if the expresion evaluates to true.
						foreach (MimeRia.Infrastructure.JalriTo.ArchiCADSequence item in List) 
						{
							 if (this.Match(comparer, (item.SequenceName), searchValue))
							newCollection.Add(item);
						}
						//maintain the reference to the parent
						newCollection.Parent = this.Parent;
						return newCollection; 
					}
						public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection SortBySequenceID(SortDirection sortDirection) 
					{
						// The property name is a string literal and must stay in step with the
						// SequenceID property.
						InnerList.Sort(new ObjectPropertyComparer("SequenceID"));
						if (sortDirection == SortDirection.Descending) 
						{
							InnerList.Reverse();
						}	
						return (MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection)this;
					}
						public MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection SortBySequenceName(SortDirection sortDirection) 
					{
						InnerList.Sort(new ObjectPropertyComparer("SequenceName"));
						if (sortDirection == SortDirection.Descending) 
						{
							InnerList.Reverse();
						}	
						return (MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollection)this;
					}
		#endregion
	}
	public class ArchiCADSequenceCollection : MimeRia.Infrastructure.JalriTo.ArchiCADSequenceCollectionOrmTemplate 
	{
	}
}
