// Stands in for OrmLib: typed collections, business-object base, comparers and enums.
using System;
using System.Collections;
using System.Data;
using System.Data.SqlTypes;
using System.Reflection;

namespace OrmLib
{
	public enum CompareType { Equal, Equals = Equal, EqualTo = Equal, EqualToIfNotNull = Equal, Exact = Equal, Is = Equal }

	public enum SortDirection { Ascending, Asc = Ascending, ASC = Ascending, Descending, Desc = Descending, DESC = Descending, Dscending = Descending }

	public enum MatchType
	{
		Exact, In, InList = In, InSet = In, IN = In, OneOf = In, Contained = In,
		Like, NotLike, Greater, GreaterThan = Greater, GreaterOrEqual, Less, LessOrEqual
	}

	[AttributeUsage(AttributeTargets.Class)]
	public class TypedCollectionAttribute : Attribute
	{
		public TypedCollectionAttribute(Type type) { Type = type; }
		public Type Type { get; }
	}

	[Serializable]
	public abstract class BusinessBase
	{
		protected DataRow dataRow;
		// The collection that the item was first put in, by the data manager or a relation; Delete takes it out of it.
		internal CollectionTemplate Owner;

		// Marks the row deleted for the next CommitAll and takes the item out of its collection.
		public virtual void Delete()
		{
			dataRow.Delete();
			int index = Owner == null ? -1 : Owner.IndexOf(this);
			if (index >= 0) Owner.RemoveAt(index);
		}

		// The plain value of a Sql type (SqlInt32, SqlString…), or null for its Null.
		internal static object Plain(object value)
		{
			if (value is INullable n)
				return n.IsNull ? null : value.GetType().GetProperty("Value").GetValue(value, null);
			return value == DBNull.Value ? null : value;
		}
	}

	public abstract class CollectionTemplate : CollectionBase
	{
		protected CollectionTemplate(Type itemType) { }

		public object Parent { get; set; }

		public DataManagerBase DataManager { get; set; }

		public int IndexOf(object item) => List.IndexOf(item);

		protected override void OnInsertComplete(int index, object value)
		{
			if (value is BusinessBase item && item.Owner == null) item.Owner = this;
		}

		protected bool Match(CompareType comparer, object value, object searchValue)
		{
			value = BusinessBase.Plain(value);
			searchValue = BusinessBase.Plain(searchValue);
			if (value == null || searchValue == null) return value == searchValue;
			if (value.GetType() != searchValue.GetType())
			{
				try { searchValue = Convert.ChangeType(searchValue, value.GetType()); }
				catch (Exception) { return false; }
			}
			return value is string s ? string.Equals(s, (string)searchValue, StringComparison.OrdinalIgnoreCase) : value.Equals(searchValue);
		}
	}

	public class ObjectPropertyComparer : IComparer
	{
		readonly string property;

		public ObjectPropertyComparer(string property) { this.property = property; }

		public int Compare(object x, object y) => Comparer.Default.Compare(Value(x), Value(y));

		object Value(object o)
		{
			PropertyInfo pi = o?.GetType().GetProperty(property);
			return pi == null ? null : BusinessBase.Plain(pi.GetValue(o, null));
		}
	}
}
