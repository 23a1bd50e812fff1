// Stands in for OrmLib: join and fetch paths, and the criteria built over them.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace OrmLib
{
	public abstract partial class DataManagerBase
	{
		// A join from the table under fromAlias to the one under toAlias; toParent when toAlias is the parent.
		// With childTable "" it names a column of the table under alias.
		public class Relation
		{
			internal readonly string ParentTable, ParentColumn, ChildTable, ChildColumn, FromAlias, ToAlias;
			internal readonly bool ToParent;

			public Relation(string parentTable, string parentColumn, string childTable, string childColumn, string fromAlias, string toAlias)
				: this(parentTable, parentColumn, childTable, childColumn, fromAlias, toAlias, false) { }

			public Relation(string parentTable, string parentColumn, string childTable, string childColumn, string fromAlias, string toAlias, bool toParent)
			{
				ParentTable = parentTable; ParentColumn = parentColumn; ChildTable = childTable; ChildColumn = childColumn;
				FromAlias = fromAlias; ToAlias = toAlias; ToParent = toParent;
			}

			internal string ToTable => ToParent || ChildTable == "" ? ParentTable : ChildTable;
		}

		public abstract class JoinPathRelation
		{
			public ArrayList RelationList;
			public string OrmAlias;
		}

		public abstract class FetchPathRelation
		{
			public ArrayList RelationList;
			public string OrmAlias;

			public string EntityName =>
				RelationList.Cast<Relation>().LastOrDefault(r => r.ToAlias == OrmAlias)?.ToTable ?? OrmAlias;
		}

		// Terms joined left to right by And/Or; a term is a column test or a nested group. Stays set until Clear.
		public class CriteriaGroup
		{
			readonly List<object[]> terms = new List<object[]>();

			public CriteriaGroup NewGroup() => new CriteriaGroup();

			public CriteriaGroup And(JoinPathRelation column, object value) => Add("AND", column, value, MatchType.Exact);
			public CriteriaGroup And(JoinPathRelation column, object value, MatchType match) => Add("AND", column, value, match);
			public CriteriaGroup And(CriteriaGroup group) { terms.Add(new object[] { "AND", group }); return this; }
			public CriteriaGroup Or(JoinPathRelation column, object value) => Add("OR", column, value, MatchType.Exact);
			public CriteriaGroup Or(JoinPathRelation column, object value, MatchType match) => Add("OR", column, value, match);
			public CriteriaGroup Or(CriteriaGroup group) { terms.Add(new object[] { "OR", group }); return this; }

			public void Clear() => terms.Clear();

			CriteriaGroup Add(string op, JoinPathRelation column, object value, MatchType match)
			{
				terms.Add(new object[] { op, column.RelationList.Cast<Relation>().ToArray(), value, match });
				return this;
			}

			// The WHERE text, or null when there are no terms; the joins that the columns need go into joins.
			internal string ToSql(DataManagerBase dm, List<SqlParameter> ps, Dictionary<string, Relation> joins)
			{
				string sql = null;
				foreach (object[] term in terms)
				{
					string part = term[1] is CriteriaGroup g ? g.ToSql(dm, ps, joins) : Test(dm, ps, joins, (Relation[])term[1], term[2], (MatchType)term[3]);
					if (part != null) sql = sql == null ? "(" + part + ")" : "(" + sql + " " + term[0] + " (" + part + "))";
				}
				return sql;
			}

			// Whether a row of the table meets the terms: null where a term joins another table or is no plain (list) match.
			internal bool? Matches(DataRow row)
			{
				bool? all = true;
				foreach (object[] term in terms)
				{
					bool? part;
					if (term[1] is CriteriaGroup g) part = g.Matches(row);
					else
					{
						Relation[] path = (Relation[])term[1];
						DataColumn c = row.Table.Columns[path[0].ParentColumn];
						object value = BusinessBase.Plain(term[2]);
						if (path.Length > 1 || path[0].ParentTable != row.Table.TableName || c == null || (MatchType)term[3] != MatchType.Exact && (MatchType)term[3] != MatchType.In) return null;
						part = value is IEnumerable list && !(value is string) ? list.Cast<object>().Any(v => Same(row[c], v)) : Same(row[c], value);
					}
					if (part == null) return null;
					all = term == terms[0] ? part : (string)term[0] == "AND" ? all & part : all | part;
				}
				return all;
			}

			static bool Same(object cell, object value)
			{
				value = BusinessBase.Plain(value);
				if (cell == DBNull.Value || value == null) return cell == DBNull.Value && value == null;
				try { value = Convert.ChangeType(value, cell.GetType()); } catch (Exception) { return false; }
				return cell is string s ? string.Equals(s, (string)value, StringComparison.OrdinalIgnoreCase) : cell.Equals(value);
			}

			static string Test(DataManagerBase dm, List<SqlParameter> ps, Dictionary<string, Relation> joins, Relation[] path, object value, MatchType match)
			{
				Relation column = path[path.Length - 1];
				foreach (Relation r in path.Take(path.Length - 1))
					if (!joins.ContainsKey(r.ToAlias)) joins[r.ToAlias] = r;
				string col = Col(column.FromAlias, column.ParentColumn);
				value = BusinessBase.Plain(value);
				if (value == null) return col + (match == MatchType.NotLike ? " IS NOT NULL" : " IS NULL");
				if (value is IEnumerable list && !(value is string))
				{
					string[] names = list.Cast<object>().Select(v => dm.Parameter(ps, column.ParentTable, column.ParentColumn, BusinessBase.Plain(v)).ParameterName).ToArray();
					return names.Length == 0 ? "1 = 0" : col + " IN (" + string.Join(", ", names) + ")";
				}
				string op = match == MatchType.Like ? " LIKE " : match == MatchType.NotLike ? " NOT LIKE " : match == MatchType.Greater ? " > "
					: match == MatchType.GreaterOrEqual ? " >= " : match == MatchType.Less ? " < " : match == MatchType.LessOrEqual ? " <= " : " = ";
				return col + op + dm.Parameter(ps, column.ParentTable, column.ParentColumn, value).ParameterName;
			}
		}
	}
}
