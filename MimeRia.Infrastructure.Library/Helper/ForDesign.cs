/*
 * Groups DataTable rows, walks tokens with a cursor and looks up config sections. DistinctRows and
 * UnionRows group rows on column text through MergeRows. MergeRows keeps a group only if it spans
 * enough distinct PlotLabel values, and joins the group's HashCodes. StringTokenizer reads the
 * Tokens of the latest Tokenize call from a cursor that restarts when Tokens is replaced.
 */
using System;
using System.Collections;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        public static bool ValidateRegEx(string regEx, string value)
        {
            // The value is the input and regEx is the pattern; without anchors the pattern may
            // match any part of the value.
            return Regex.IsMatch(value, regEx);
        }

        /// <summary>One row per distinct value of the columns; the HashCodes of the rows merged are joined by '#'.</summary>
        public static DataTable DistinctRows(DataTable table, ArrayList plotLabels, string[] columns)
        {
            // A minimum of one label keeps every group, so rows are only deduplicated.
            return MergeRows(table, columns, 1);
        }

        /// <summary>The rows that every plot label holds, compared on all columns but the given ones, once each; HashCodes joined by '#'.</summary>
        public static DataTable UnionRows(DataTable table, ArrayList plotLabels, string[] exceptColumns)
        {
            string[] columns = table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).Where(n => Array.IndexOf(exceptColumns, n) < 0).ToArray();
            // A group survives only if its rows carry as many distinct PlotLabel values as the
            // list has items. With three labels, rows from A, B and C merge into one row; rows
            // from only A and B are dropped.
            return MergeRows(table, columns, plotLabels.Count);
        }

        private static DataTable MergeRows(DataTable table, string[] columns, int labels)
        {
            DataTable result = table.Clone();
            foreach (var group in table.Rows.Cast<DataRow>().GroupBy(r => string.Join("\u0001", columns.Select(c => r[c].ToString()))))
            {
                if (group.Select(r => r["PlotLabel"].ToString()).Distinct().Count() < labels) continue;
                DataRow row = result.Rows.Add(group.First().ItemArray);
                // Replaces the HashCode copied from the first row: codes 11 and 12 give "11#12".
                row["HashCode"] = string.Join("#", group.Select(r => r["HashCode"].ToString()));
            }
            return result;
        }
    }

    public partial class StringTokenizer
    {
        private string[] read;
        private int next;

        /// <summary>The next non-empty token, without moving on; empty when none is left.</summary>
        public string PeekNextToken()
        {
            // Split returns a new array on each Tokenize, so a changed reference means new text
            // and the cursor goes back to 0.
            if (!ReferenceEquals(read, Tokens)) { read = Tokens; next = 0; }
            while (next < read.Length && read[next].Length == 0) next++;
            return next < read.Length ? read[next] : string.Empty;
        }

        private string NextToken()
        {
            string token = PeekNextToken();
            next++;
            return token;
        }

        /// <summary>
        /// Convert uses the current culture, and an exhausted tokenizer yields an empty string,
        /// which fails to convert.
        /// </summary>
        public double GetNextDouble() { return Convert.ToDouble(NextToken()); }
        public int GetNextInt32() { return Convert.ToInt32(NextToken()); }
    }
}

namespace MimeRia.Infrastructure.Library.Services
{
    public partial class bribeLioConfigService
    {
        public T GetConfig<T>() where T : class
        {
            object config = GetConfig();
            foreach (PropertyInfo property in config.GetType().GetProperties())
                if (property.PropertyType == typeof(T)) return (T)property.GetValue(config, null);
            return null;
        }
    }
}
