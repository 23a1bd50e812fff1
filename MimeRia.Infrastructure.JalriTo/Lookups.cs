/*
 * Wraps an OrmLib DataManager opened from a connection string and fills a fresh DataSet from it,
 * once at construction and again on each RefreshLookups call.
 */
using System.Data;
using MimeRia.Infrastructure.JalriTo;
using static OrmLib.DataManagerBase;
namespace MimeRia.Infrastructure.JalriTo
{
    public class Lookups
    
    {
        private DataManager data;

        public Lookups(string dsn)
        {
            data = new DataManager(dsn);
            RefreshLookups();
        }

        public DataSet RefreshLookups()
        {
            string oResult = "";
            DataTable oCallError = null;

            // Clearing criteria and ordered tables first keeps filters left on the manager by
            // earlier use from narrowing this fill.
            data.QueryCriteria.Clear();
            data.OrderedTables.Clear();

            DataSet ds = new DataSet();

            data.FillDataSet(oResult, ds, false);

            if (oResult.Length == 0 && oCallError == null)
            {
                return ds;
            }
            else
            {
                return null;
            }
        }
    }
}
