using System.Data;

namespace MimeRia.Infrastructure.Library.Helper
{
    public static partial class bribeLioUtility
    {
        /// <summary>A table with one string column per name, in that order.</summary>
        public static DataTable CreateDataTable(params string[] columns)
        {
            DataTable table = new DataTable();
            foreach (string column in columns)
                table.Columns.Add(column, typeof(string));
            return table;
        }
    }
}
