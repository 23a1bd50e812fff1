// Stands in for SQL Server: runs T-SQL batches and the procedures in Database/procedures on SQLite, one connection per client.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn
{
    class SqlErr : Exception
    {
        public readonly int Number, Class;
        public SqlErr(int number, int cls, string message) : base(message) { Number = number; Class = cls; }
    }

    class Rowset { public Col[] Cols; public List<object[]> Rows; }

    class Engine : IDisposable
    {
        public static string Folder = Path.GetFullPath("Database");
        const string Fmt = "yyyy-MM-dd HH:mm:ss.fff";
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        readonly SqliteConnection cn; readonly sqlite3 h;

        public Engine(string path)
        {
            cn = new SqliteConnection("Data Source=" + path + ";Pooling=False");
            cn.Open();
            h = cn.Handle;
            // GETDATE here gives the local time as text in the form yyyy-MM-dd HH:mm:ss.fff, while
            // SQL Server's GETDATE returns a datetime value.
            cn.CreateFunction("GETDATE", () => DateTime.Now.ToString(Fmt, Inv));
            Run("PRAGMA journal_mode=WAL; PRAGMA busy_timeout=10000; PRAGMA foreign_keys=ON", null, new List<object>(), null);
        }

        public void Dispose() => cn.Dispose();

        public static Dictionary<string, object> Dict() => new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public static void Create(string path)
        {
            using var e = new Engine(path);
            var res = new List<object>();
            e.Run("BEGIN", null, res, null);
            foreach (var f in new[] { "schema.sql", "data.sql" })
                e.Run(File.ReadAllText(Path.Combine(Folder, f)), null, res, null);
            e.Run("COMMIT", null, res, null);
        }

        public void Begin() => Run("BEGIN IMMEDIATE", null, new List<object>(), null);
        public void Commit() => Run("COMMIT", null, new List<object>(), null);
        /// <summary>
        /// With no transaction open this does nothing, while SQL Server's ROLLBACK without a
        /// matching BEGIN TRANSACTION raises error 3903.
        /// </summary>
        public void Rollback() { if (raw.sqlite3_get_autocommit(h) == 0) Run("ROLLBACK", null, new List<object>(), null); }

        /// <summary>Runs a procedure file: Database/procedures/NAME.sql; returns its @RETURN_VALUE.</summary>
        public int Call(string name, Dictionary<string, object> prms, List<object> res, Dictionary<string, object> outs)
        {
            name = Regex.Replace(name.Replace("[", "").Replace("]", ""), @"^dbo\.", "", RegexOptions.IgnoreCase);
            string dir = Path.Combine(Folder, "procedures");
            var f = Directory.Exists(dir) ? Directory.GetFiles(dir, "*.sql").FirstOrDefault(x => Path.GetFileNameWithoutExtension(x).Equals(name, StringComparison.OrdinalIgnoreCase)) : null;
            if (f == null) throw new SqlErr(2812, 16, "Could not find stored procedure '" + name + "'.");
            Run(File.ReadAllText(f), prms, res, outs);
            return outs.TryGetValue("@RETURN_VALUE", out var r) && r != null ? Convert.ToInt32(r, Inv) : 0;
        }

        /// <summary>A batch that is one EXEC statement: the procedure and its named arguments.</summary>
        public static Tuple<string, Dictionary<string, string>> ParseExec(string sql)
        {
            var lits = new List<string>();
            var m = Regex.Match(Mask(sql, lits), @"^\s*EXEC(?:UTE)?\s+([\w.\[\]]+)\s*(.*?)[\s;]*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            if (!m.Success) return null;
            var args = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            int depth = 0, start = 0; string a = m.Groups[2].Value + ",";
            for (int i = 0; i < a.Length; i++)
                if (a[i] == '(') depth++;
                else if (a[i] == ')') depth--;
                else if (a[i] == ',' && depth == 0)
                {
                    var p = Regex.Match(a.Substring(start, i - start), @"^\s*(@\w+)\s*=\s*(.*?)(\s+OUT(PUT)?)?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
                    if (p.Success) args[p.Groups[1].Value] = Unmask(p.Groups[2].Value, lits);
                    else if (a.Substring(start, i - start).Trim() != "") throw new SqlErr(50000, 16, "EXEC takes named arguments only here.");
                    start = i + 1;
                }
            return Tuple.Create(m.Groups[1].Value, args);
        }

        public object Scalar(string expr)
        {
            var res = new List<object>();
            Run("SELECT " + expr, null, res, null);
            return Store(((Rowset)res[0]).Rows[0][0]);
        }

        /// <summary>Runs each statement of a script with its @parameters bound by name. A statement whose columns all
        /// start with '@' sets those output values (outs) from its first row; other rows go to res as result sets.</summary>
        public void Run(string sql, Dictionary<string, object> prms, List<object> res, Dictionary<string, object> outs)
        {
            string rest = Translate(sql);
            while (!string.IsNullOrWhiteSpace(rest))
            {
                if (raw.sqlite3_prepare_v2(h, rest, out sqlite3_stmt st, out rest) != 0) throw Err();
                using (st)
                {
                    if (st == null || st.IsInvalid) continue;
                    for (int i = 1, n = raw.sqlite3_bind_parameter_count(st); i <= n; i++)
                    {
                        string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                        // A parameter missing from prms is bound as NULL, while SQL Server reports
                        // an undeclared variable.
                        object v = name != null && prms != null && prms.TryGetValue("@" + name.Substring(1), out var p) ? Store(p) : null;
                        if (v is long l) raw.sqlite3_bind_int64(st, i, l);
                        else if (v is double d) raw.sqlite3_bind_double(st, i, d);
                        else if (v is string s) raw.sqlite3_bind_text(st, i, s);
                        else if (v is byte[] b) raw.sqlite3_bind_blob(st, i, b);
                        else raw.sqlite3_bind_null(st, i);
                    }
                    int cols = raw.sqlite3_column_count(st);
                    var rows = new List<object[]>();
                    while (Step(st))
                    {
                        var row = new object[cols];
                        for (int i = 0; i < cols; i++)
                            switch (raw.sqlite3_column_type(st, i))
                            {
                                case 1: row[i] = raw.sqlite3_column_int64(st, i); break;
                                case 2: row[i] = raw.sqlite3_column_double(st, i); break;
                                case 3: row[i] = raw.sqlite3_column_text(st, i).utf8_to_string(); break;
                                case 4: row[i] = raw.sqlite3_column_blob(st, i).ToArray(); break;
                            }
                        rows.Add(row);
                    }
                    if (cols == 0)
                    {
                        bool dml = Regex.IsMatch(raw.sqlite3_sql(st).utf8_to_string(), @"^\s*(INSERT|UPDATE|DELETE|REPLACE)\b", RegexOptions.IgnoreCase);
                        res.Add(dml ? (long)raw.sqlite3_changes(h) : -1L);
                        continue;
                    }
                    var names = Enumerable.Range(0, cols).Select(i => raw.sqlite3_column_name(st, i).utf8_to_string()).ToArray();
                    if (outs != null && names.All(x => x.StartsWith("@")))
                    {
                        for (int i = 0; i < cols && rows.Count > 0; i++) outs[names[i]] = rows[0][i];
                        continue;
                    }
                    var rs = new Rowset { Rows = rows, Cols = new Col[cols] };
                    for (int i = 0; i < cols; i++)
                    {
                        var c = rs.Cols[i] = Type(raw.sqlite3_column_decltype(st, i).utf8_to_string(), rows, i);
                        c.Name = names[i];
                        foreach (var r in rows) r[i] = Conv(r[i], c);
                    }
                    res.Add(rs);
                }
            }
        }

        bool Step(sqlite3_stmt st)
        {
            int rc = raw.sqlite3_step(st);
            if (rc == 100) return true;
            if (rc == 101) return false;
            throw Err();
        }

        SqlErr Err()
        {
            int x = raw.sqlite3_extended_errcode(h);
            string m = raw.sqlite3_errmsg(h).utf8_to_string();
            // Every duplicate key gives 2627 here, while SQL Server gives 2601 when the duplicate
            // is in a unique index rather than a constraint.
            if (x == 2067 || x == 1555) return new SqlErr(2627, 14, "Violation of UNIQUE KEY constraint. Cannot insert duplicate key (" + m + ").");
            // Only these SQLite failures map to SQL Server numbers; any other failure becomes
            // 50000 with SQLite's own message.
            int n = x == 1299 ? 515 : x == 787 || x == 275 ? 547 : m.StartsWith("no such table") ? 208 : m.StartsWith("no such column") ? 207
                : m.Contains("syntax error") ? 102 : m.StartsWith("cannot commit") ? 3902 : 50000;
            return new SqlErr(n, 16, m);
        }

        /// <summary>The value as SQLite stores it: long, double, text or blob.</summary>
        public static object Store(object v) => v switch
        {
            null or DBNull => null,
            bool b => b ? 1L : 0L,
            byte or sbyte or short or ushort or int or uint or long => Convert.ToInt64(v),
            float or double => Convert.ToDouble(v),
            decimal d => (double)d,
            DateTime t => t.ToString(Fmt, Inv),
            Guid g => g.ToString().ToUpperInvariant(),
            byte[] or string => v,
            _ => Convert.ToString(v, Inv),
        };

        /// <summary>The TDS type of a result column: from its declared type, else from its values.</summary>
        static Col Type(string decl, List<object[]> rows, int i)
        {
            var m = Regex.Match((decl ?? "").ToLowerInvariant(), @"^\s*\[?(\w+)\]?\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+)\s*)?\))?");
            int n = int.TryParse(m.Groups[2].Value, out var k) ? k : -1;
            switch (m.Groups[1].Value)
            {
                case "int": case "integer": return new Col { T = 0x26, Len = 4 };
                case "bigint": return new Col { T = 0x26, Len = 8 };
                case "smallint": return new Col { T = 0x26, Len = 2 };
                case "tinyint": return new Col { T = 0x26, Len = 1 };
                case "bit": case "boolean": return new Col { T = 0x68, Len = 1 };
                case "decimal": case "numeric": return new Col { T = 0x6A, Len = 17, P = (byte)(n > 0 ? n : 18), S = (byte)(m.Groups[3].Success ? int.Parse(m.Groups[3].Value) : 0) };
                case "money": return new Col { T = 0x6E, Len = 8 };
                case "smallmoney": return new Col { T = 0x6E, Len = 4 };
                case "float": case "double": return new Col { T = 0x6D, Len = 8 };
                case "real": return new Col { T = 0x6D, Len = 4 };
                case "datetime": case "smalldatetime": case "date": case "datetime2": return new Col { T = 0x6F, Len = 8 };
                case "uniqueidentifier": return new Col { T = 0x24, Len = 16 };
                case "nvarchar": case "varchar": case "nchar": case "char": case "ntext": case "text": case "sysname": case "xml":
                    return new Col { T = 0xE7, Len = n > 0 && n <= 4000 ? 2 * n : 0xFFFF };
                case "varbinary": case "binary": case "image": case "blob": case "timestamp": case "rowversion":
                    return new Col { T = 0xA5, Len = n > 0 && n <= 8000 ? n : 0xFFFF };
            }
            int kind = 0;
            foreach (var r in rows)
                kind = Math.Max(kind, r[i] switch { long l => l == (int)l ? 1 : 2, double => 3, string t => Regex.IsMatch(t, @"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$") ? 4 : 5, byte[] => 7, _ => 0 });
            // A column with no declared type whose values are all NULL, or that has no rows, comes
            // back as a 4-byte int here, while SQL Server reports the expression's own type.
            return kind switch
            {
                4 => new Col { T = 0x6F, Len = 8 },
                2 => new Col { T = 0x26, Len = 8 },
                3 => new Col { T = 0x6D, Len = 8 },
                5 => new Col { T = 0xE7, Len = 0xFFFF },
                7 => new Col { T = 0xA5, Len = 0xFFFF },
                _ => new Col { T = 0x26, Len = 4 },
            };
        }

        /// <summary>A stored value as the CLR value of a TDS type.</summary>
        public static object Conv(object v, Col c)
        {
            if (v == null) return null;
            switch (c.T)
            {
                case 0x26: return v is string s ? long.Parse(s, Inv) : Convert.ToInt64(v, Inv);
                case 0x68: return v is string b ? b == "1" || b.Equals("true", StringComparison.OrdinalIgnoreCase) : Convert.ToDouble(v, Inv) != 0;
                case 0x6D: return Convert.ToDouble(v, Inv);
                case 0x6A: case 0x6C: case 0x6E: return v is string d ? decimal.Parse(d, NumberStyles.Float, Inv) : Convert.ToDecimal(v, Inv);
                case 0x6F: case 0x28: case 0x2A: return DateTime.Parse((string)v, Inv);
                case 0x24: return v is byte[] g ? new Guid(g) : Guid.Parse((string)v);
                case 0xA5: case 0xAD: case 0x22: return v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, Inv));
                default: return v is byte[] t ? Encoding.UTF8.GetString(t) : v is double f ? f.ToString("R", Inv) : Convert.ToString(v, Inv);
            }
        }

        /// <summary>T-SQL that SQLite doesn't take, rewritten outside string literals and comments.</summary>
        static string Translate(string sql)
        {
            var lits = new List<string>();
            string s = Mask(sql, lits);
            s = Regex.Replace(s, @"\bSCOPE_IDENTITY\s*\(\s*\)|@@IDENTITY\b", "last_insert_rowid()", RegexOptions.IgnoreCase);
            // changes() counts only rows changed by the last INSERT, UPDATE or DELETE, while SQL
            // Server's @@ROWCOUNT also counts the rows a SELECT returns.
            s = Regex.Replace(s, @"@@ROWCOUNT\b", "changes()", RegexOptions.IgnoreCase);
            s = Regex.Replace(s, @"\[?\bdbo\b\]?\.", "", RegexOptions.IgnoreCase);
            // SET NOCOUNT is dropped, so each data-changing statement still adds its row count to
            // res, which SQL Server suppresses under NOCOUNT ON.
            s = Regex.Replace(s, @"\bSET\s+NOCOUNT\s+(ON|OFF)\b", "", RegexOptions.IgnoreCase);
            s = Regex.Replace(s, @"\bISNULL\s*\(", "ifnull(", RegexOptions.IgnoreCase);
            for (Match m; (m = Regex.Match(s, @"\b(SELECT\s+(?:DISTINCT\s+)?)TOP\s*(?:\(\s*(\d+|@\w+)\s*\)|(\d+|@\w+))", RegexOptions.IgnoreCase)).Success;)
            {
                int end = m.Index + m.Length, depth = 0;
                for (; end < s.Length; end++)
                    if (s[end] == '(') depth++;
                    else if (s[end] == ')' && depth-- == 0 || s[end] == ';' && depth == 0) break;
                s = s.Substring(0, m.Index) + m.Groups[1].Value + s.Substring(m.Index + m.Length, end - m.Index - m.Length)
                    + " LIMIT " + m.Groups[2].Value + m.Groups[3].Value + s.Substring(end);
            }
            return Unmask(s, lits);
        }

        static string Mask(string sql, List<string> lits) => Regex.Replace(sql, @"--[^\r\n]*|/\*[\s\S]*?\*/|(\bN)?'(?:[^']|'')*'", m =>
        {
            lits.Add(m.Groups[1].Success ? m.Value.Substring(1) : m.Value);
            return "\u0001" + (lits.Count - 1) + "\u0001";
        }, RegexOptions.IgnoreCase);

        static string Unmask(string s, List<string> lits) => Regex.Replace(s, "\u0001(\\d+)\u0001", m => lits[int.Parse(m.Groups[1].Value)]);
    }
}
