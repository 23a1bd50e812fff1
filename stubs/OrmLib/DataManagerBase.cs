// Stands in for OrmLib: the data manager that the generated DataManager derives from, over System.Data.SqlClient.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Text;

namespace OrmLib
{
	public abstract partial class DataManagerBase
	{
		readonly SqlConnection connection;
		readonly SqlTransaction transaction;
		Query lastQuery;

		protected DataManagerBase(string dsn, DataSet dataSet) : this(dataSet) { Dsn = dsn; }

		protected DataManagerBase(SqlConnection connection, DataSet dataSet) : this(dataSet)
		{
			this.connection = connection;
			Dsn = connection.ConnectionString;
		}

		protected DataManagerBase(SqlTransaction transaction, DataSet dataSet) : this(transaction.Connection, dataSet)
		{
			this.transaction = transaction;
		}

		DataManagerBase(DataSet dataSet)
		{
			// New rows are added before their NOT NULL columns are set, and fetched rows come without their parents.
			dataSet.EnforceConstraints = false;
			DataSet = dataSet;
		}

		public DataSet DataSet { get; }
		public string Dsn { get; }
		public SqlConnection Connection => connection;
		public int CommandTimeout { get; set; } = 30;
		public CriteriaGroup QueryCriteria { get; } = new CriteriaGroup();
		// Table names in the order CommitAll writes them; empty means parents before children.
		public ArrayList OrderedTables { get; } = new ArrayList();

		#region query building

		sealed class Query
		{
			public string Sql;
			public List<KeyValuePair<string, string>> Parts = new List<KeyValuePair<string, string>>();
			public List<SqlParameter> Parameters = new List<SqlParameter>();
		}

		// One SELECT for the entity and one for each FetchPath relation, each read into its own table.
		public string CreateSql(string entityName, params FetchPathRelation[] relations)
		{
			Query q = new Query();
			Dictionary<string, Relation> joins = new Dictionary<string, Relation>();
			string where = QueryCriteria.ToSql(this, q.Parameters, joins);
			List<string> criteriaJoins = joins.Keys.ToList();
			List<string> fetched = new List<string>();
			foreach (FetchPathRelation path in relations ?? new FetchPathRelation[0])
				foreach (Relation r in path.RelationList)
				{
					if (!joins.ContainsKey(r.ToAlias)) joins[r.ToAlias] = r;
					if (!fetched.Contains(r.ToAlias)) fetched.Add(r.ToAlias);
					// A criterion on a fetched table named by its own root path joins that table under its name.
					if (where != null && r.ToTable != entityName && !joins.ContainsKey(r.ToTable) && where.Contains("[" + r.ToTable + "]."))
					{
						joins[r.ToTable] = new Relation(r.ParentTable, r.ParentColumn, r.ChildTable, r.ChildColumn, r.FromAlias, r.ToTable, r.ToParent);
						criteriaJoins.Add(r.ToTable);
					}
				}
			// A criterion on another table's column that is the entity's key (an assignment's RoleID when a Role is read) joins that table on it.
			DataColumn[] pk = DataSet.Tables[entityName]?.PrimaryKey;
			if (where != null && pk != null && pk.Length == 1)
				foreach (string table in DataSet.Tables.Cast<DataTable>().Select(t => t.TableName).ToArray())
					if (table != entityName && !joins.ContainsKey(table) && where.Contains("[" + table + "].[" + pk[0].ColumnName + "]"))
					{
						joins[table] = new Relation(entityName, pk[0].ColumnName, table, pk[0].ColumnName, entityName, table, false);
						criteriaJoins.Add(table);
					}
			q.Parts.Add(new KeyValuePair<string, string>(entityName, Select(entityName, entityName, joins, criteriaJoins, where)));
			foreach (string alias in fetched)
				q.Parts.Add(new KeyValuePair<string, string>(joins[alias].ToTable, Select(entityName, alias, joins, criteriaJoins, where)));
			q.Sql = string.Join(";\n", q.Parts.Select(p => p.Value));
			lastQuery = q;
			return q.Sql;
		}

		static string Select(string entity, string alias, Dictionary<string, Relation> joins, List<string> criteriaJoins, string where)
		{
			StringBuilder sql = new StringBuilder("SELECT DISTINCT [" + alias + "].* FROM [" + entity + "] [" + entity + "]");
			List<string> done = new List<string> { entity };
			// The joins of the criteria, then the target's own chain.
			foreach (string a in criteriaJoins.Concat(new[] { alias }))
				AddJoin(a, joins, done, sql);
			if (where != null) sql.Append(" WHERE ").Append(where);
			return sql.ToString();
		}

		static void AddJoin(string alias, Dictionary<string, Relation> joins, List<string> done, StringBuilder sql)
		{
			if (done.Contains(alias)) return;
			Relation r = joins[alias];
			AddJoin(r.FromAlias, joins, done, sql);
			done.Add(alias);
			sql.Append(" INNER JOIN [").Append(r.ToTable).Append("] [").Append(alias).Append("] ON ")
				.Append(r.ToParent ? Col(alias, r.ParentColumn) + " = " + Col(r.FromAlias, r.ChildColumn)
					: Col(r.FromAlias, r.ParentColumn) + " = " + Col(alias, r.ChildColumn));
		}

		internal static string Col(string alias, string column) => "[" + alias + "].[" + column + "]";

		internal SqlParameter Parameter(List<SqlParameter> list, string table, string column, object value)
		{
			DataColumn c = DataSet.Tables[table]?.Columns[column];
			SqlParameter p = new SqlParameter("@p" + list.Count, value ?? DBNull.Value);
			if (c != null)
			{
				if (value != null && value != DBNull.Value && value.GetType() != c.DataType)
					try { p.Value = Convert.ChangeType(value, c.DataType); } catch (Exception) { }
				p.SqlDbType = SqlType(c.DataType);
			}
			list.Add(p);
			return p;
		}

		static SqlDbType SqlType(Type t) =>
			t == typeof(int) ? SqlDbType.Int : t == typeof(DateTime) ? SqlDbType.DateTime : t == typeof(decimal) ? SqlDbType.Decimal
			: t == typeof(bool) ? SqlDbType.Bit : t == typeof(double) ? SqlDbType.Float : t == typeof(long) ? SqlDbType.BigInt
			: t == typeof(byte[]) ? SqlDbType.VarBinary : SqlDbType.NVarChar;

		#endregion

		#region reading

		public void FillDataSet(string sql, DataSet dataSet, bool enforceConstraints)
		{
			if (string.IsNullOrEmpty(sql)) return;
			Query q = lastQuery != null && lastQuery.Sql == sql ? lastQuery : null;
			dataSet.EnforceConstraints = false;
			Run((c, t) =>
			{
				foreach (KeyValuePair<string, string> part in q != null ? q.Parts : new List<KeyValuePair<string, string>> { new KeyValuePair<string, string>(null, sql) })
					using (SqlCommand cmd = Command(part.Value, c, t, q?.Parameters))
					using (SqlDataAdapter adapter = new SqlDataAdapter(cmd))
					{
						if (part.Key != null && dataSet.Tables.Contains(part.Key)) adapter.Fill(dataSet.Tables[part.Key]);
						else adapter.Fill(dataSet);
						cmd.Parameters.Clear();
					}
				return 0;
			});
			// Fetched rows join this manager's DataSet, so that relations, Delete and CommitAll reach them;
			// rows held unchanged take the fetched values, rows changed here keep their changes.
			if (dataSet == DataSet) return;
			bool enforce = DataSet.EnforceConstraints;
			DataSet.EnforceConstraints = false;
			foreach (DataTable fetched in dataSet.Tables)
			{
				DataTable own = DataSet.Tables[fetched.TableName];
				if (own == null) continue;
				if (own.PrimaryKey.Length == 0) { own.Merge(fetched, true, MissingSchemaAction.Ignore); continue; }
				foreach (DataRow r in fetched.Rows)
				{
					DataRow o = own.Rows.Find(own.PrimaryKey.Select(k => r[k.ColumnName]).ToArray());
					if (o == null) own.ImportRow(r);
					else if (o.RowState == DataRowState.Unchanged)
					{
						foreach (DataColumn c in fetched.Columns)
							if (own.Columns.Contains(c.ColumnName) && !own.Columns[c.ColumnName].ReadOnly) o[c.ColumnName] = r[c];
						o.AcceptChanges();
					}
				}
			}
			try { DataSet.EnforceConstraints = enforce; } catch (ConstraintException) { }
			// The entity's rows added here and not yet committed are found too, where the criteria name only its own columns.
			DataTable mine = q == null ? null : DataSet.Tables[q.Parts[0].Key], into = mine == null ? null : dataSet.Tables[mine.TableName];
			if (into != null)
				foreach (DataRow row in mine.Select(null, null, DataViewRowState.Added))
					if (QueryCriteria.Matches(row) == true) into.ImportRow(row);
		}

		public DataRow GetRow(DataSet dataSet, string tableName)
		{
			DataRow[] rows = GetRows(dataSet, tableName);
			return rows.Length == 0 ? null : rows[0];
		}

		// The rows of the table, as rows of this manager's DataSet.
		public DataRow[] GetRows(DataSet dataSet, string tableName)
		{
			DataTable table = dataSet.Tables[tableName];
			if (table == null) return new DataRow[0];
			DataRow[] rows = table.Rows.Cast<DataRow>().ToArray();
			DataTable own = DataSet.Tables[tableName];
			if (dataSet == DataSet || own == null || own.PrimaryKey.Length == 0) return rows;
			return rows.Select(r => own.Rows.Find(own.PrimaryKey.Select(k => r[k.ColumnName]).ToArray()) ?? r).ToArray();
		}

		public DataSet ExecuteProcedure(string procedureName, params SqlParameter[] parameters)
		{
			DataSet result = new DataSet();
			Run((c, t) =>
			{
				using (SqlCommand cmd = Command(procedureName, c, t, parameters))
				using (SqlDataAdapter adapter = new SqlDataAdapter(cmd))
				{
					cmd.CommandType = CommandType.StoredProcedure;
					adapter.Fill(result);
					cmd.Parameters.Clear();
				}
				return 0;
			});
			return result;
		}

		#endregion

		#region writing

		// Deletes children before parents, then inserts and updates parents before children; identity keys are read back.
		public void CommitAll()
		{
			List<DataTable> order = OrderedTables.Count > 0
				? OrderedTables.Cast<string>().Select(n => DataSet.Tables[n]).ToList() : ParentsFirst();
			Run((c, t) =>
			{
				SqlTransaction own = t == null ? c.BeginTransaction() : null;
				try
				{
					for (int i = order.Count - 1; i >= 0; i--)
						foreach (DataRow row in order[i].Select(null, null, DataViewRowState.Deleted))
							Write(c, t ?? own, row);
					foreach (DataTable table in order)
						foreach (DataRow row in table.Select(null, null, DataViewRowState.Added | DataViewRowState.ModifiedCurrent))
							Write(c, t ?? own, row);
					own?.Commit();
				}
				catch
				{
					own?.Rollback();
					throw;
				}
				return 0;
			});
			DataSet.AcceptChanges();
		}

		List<DataTable> ParentsFirst()
		{
			List<DataTable> order = new List<DataTable>();
			foreach (DataTable table in DataSet.Tables) Visit(table, order, new HashSet<DataTable>());
			return order;
		}

		static void Visit(DataTable table, List<DataTable> order, HashSet<DataTable> path)
		{
			if (order.Contains(table) || !path.Add(table)) return;
			foreach (DataRelation r in table.ParentRelations)
				if (r.ParentTable != table) Visit(r.ParentTable, order, path);
			order.Add(table);
		}

		void Write(SqlConnection c, SqlTransaction t, DataRow row)
		{
			DataTable table = row.Table;
			DataColumn[] key = table.PrimaryKey;
			List<SqlParameter> ps = new List<SqlParameter>();
			string sql;
			if (row.RowState == DataRowState.Added)
			{
				DataColumn[] cols = table.Columns.Cast<DataColumn>().Where(col => !col.AutoIncrement && !row.IsNull(col)).ToArray();
				sql = "INSERT INTO [" + table.TableName + "] (" + string.Join(",", cols.Select(col => "[" + col.ColumnName + "]"))
					+ ") VALUES (" + string.Join(",", cols.Select(col => Parameter(ps, table.TableName, col.ColumnName, row[col]).ParameterName)) + ")";
				DataColumn identity = key.FirstOrDefault(k => k.AutoIncrement);
				if (identity == null) { Execute(c, t, sql, ps, false); return; }
				using (SqlCommand cmd = Command(sql + "; SELECT SCOPE_IDENTITY()", c, t, ps))
				{
					object id = cmd.ExecuteScalar();
					cmd.Parameters.Clear();
					SetKey(row, identity, Convert.ToInt32(id));
				}
				return;
			}
			bool deleted = row.RowState == DataRowState.Deleted;
			if (deleted)
				sql = "DELETE FROM [" + table.TableName + "]";
			else
			{
				DataColumn[] cols = table.Columns.Cast<DataColumn>()
					.Where(col => !key.Contains(col) && !Equals(row[col, DataRowVersion.Original], row[col])).ToArray();
				if (cols.Length == 0) return;
				sql = "UPDATE [" + table.TableName + "] SET " + string.Join(", ", cols.Select(col =>
					"[" + col.ColumnName + "] = " + Parameter(ps, table.TableName, col.ColumnName, row[col]).ParameterName));
			}
			sql += " WHERE " + string.Join(" AND ", key.Select(k =>
				"[" + k.ColumnName + "] = " + Parameter(ps, table.TableName, k.ColumnName, row[k, DataRowVersion.Original]).ParameterName));
			Execute(c, t, sql, ps, true);
		}

		// Writes the key read back from the database into the row and into its children.
		static void SetKey(DataRow row, DataColumn column, int id)
		{
			object old = row[column];
			foreach (DataRelation r in row.Table.ChildRelations)
				if (r.ParentColumns.Length == 1 && r.ParentColumns[0] == column)
					foreach (DataRow child in r.ChildTable.Rows)
						if (child.RowState != DataRowState.Deleted && Equals(child[r.ChildColumns[0]], old))
							Assign(child, r.ChildColumns[0], id);
			Assign(row, column, id);
		}

		static void Assign(DataRow row, DataColumn column, object value)
		{
			bool readOnly = column.ReadOnly;
			column.ReadOnly = false;
			row[column] = value;
			column.ReadOnly = readOnly;
		}

		void Execute(SqlConnection c, SqlTransaction t, string sql, List<SqlParameter> ps, bool mustHit)
		{
			using (SqlCommand cmd = Command(sql, c, t, ps))
			{
				int n = cmd.ExecuteNonQuery();
				cmd.Parameters.Clear();
				if (mustHit && n == 0) throw new ApplicationException("Concurrency failure: no row matched " + sql);
			}
		}

		#endregion

		SqlCommand Command(string sql, SqlConnection c, SqlTransaction t, IEnumerable<SqlParameter> ps)
		{
			SqlCommand cmd = new SqlCommand(sql, c, t) { CommandTimeout = CommandTimeout };
			if (ps != null) foreach (SqlParameter p in ps) cmd.Parameters.Add(p);
			return cmd;
		}

		// Works through the caller's transaction or connection where given, else through a connection of its own.
		T Run<T>(Func<SqlConnection, SqlTransaction, T> work)
		{
			if (connection == null)
				using (SqlConnection c = new SqlConnection(Dsn))
				{
					c.Open();
					return work(c, null);
				}
			bool open = connection.State != ConnectionState.Open;
			if (open) connection.Open();
			try { return work(connection, transaction); }
			finally { if (open) connection.Close(); }
		}
	}
}
