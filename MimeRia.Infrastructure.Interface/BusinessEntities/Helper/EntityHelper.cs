using System;
using System.Collections.Generic;
using System.Collections;
using System.Data;
using MimeRia.Infrastructure.JalriTo;
using System.Data.SqlClient;
using System.Configuration;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using OrmLib;
using OutfeedOptimization = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization;

namespace MimeRia.Infrastructure.Interface.BusinessEntities.Helper
{
    /// <summary>
    /// Static helpers for data access, outfeed optimization conversion and product lookups by
    /// stored procedure.
    /// </summary>
    public static class EntityHelper
    {

        #region Data Member

        /// <summary>
        /// Shared lazily created DataManager. There is no locking, so concurrent first calls could
        /// each build one.
        /// </summary>
        private static MimeRia.Infrastructure.JalriTo.DataManager dataManager = null;

        /// <summary>
        /// Read once, from the "dsn" app setting, when the type first loads.
        /// </summary>
        private static string connectionString = ConfigurationSettings.AppSettings["dsn"];

        #endregion

        #region Methods


        /// <summary>
        /// Returns an instance of the OFM DataManager
        /// </summary>
        /// <returns>DataManager instance</returns>
        public static MimeRia.Infrastructure.JalriTo.DataManager GetDataManager()
        {
            // After creation, this instance keeps the connection string it was built with. Later
            // calls to SetConnectionString do not affect it.
            if (dataManager == null)
            {
                dataManager = new MimeRia.Infrastructure.JalriTo.DataManager(
                    connectionString);
            }
            return dataManager;
        }

        /// <summary>
        /// Affects only DataManagers created after the call: GetNewDataManager always, and
        /// GetDataManager only if it has not yet created one.
        /// </summary>
        public static void SetConnectionString(string connString)
        {
            connectionString = connString;
        }

        /// <summary>
        /// Always returns an instance of the OFM DataManager
        /// </summary>
        /// <returns>DataManager instance</returns>
        public static MimeRia.Infrastructure.JalriTo.DataManager GetNewDataManager()
        {
            return new MimeRia.Infrastructure.JalriTo.DataManager(connectionString);
        }

        /// <summary>
        /// Convert from String to Enum OutfeedOptimization
        /// </summary>
        /// <param name="value">The Enum value as a string. 
        ///     if the Database value of OutfeedOptimization enum on the workflow tableis one of the following values - Pyramid By Unitsize, External Sort By Unitsize, External Sort By Bundle, Deferred Pyramid, Panels By Bundle+
        ///     </param>
        /// <returns>the corresponding Enum value.</returns>
        public static OutfeedOptimization ConvertToOpfeedOptimization(string value)
        {
            // Matching ignores case but needs the exact spacing. Null or unknown text maps to
            // None.
            if (value != null)
            {
                switch (value.ToLower())
                {
                    case "pyramid by unitsize":
                            return OutfeedOptimization.PyramidByUnitsize;
                    case "panels by bundle":
                        return OutfeedOptimization.PanelsByBundle;
                    case "external sort by unitsize":
                        return OutfeedOptimization.ExternalSortByUnitSize;
                    case "external sort by bundle":
                        return OutfeedOptimization.ExternalSortByBundle;
                    case "deferred pyramid":
                        return OutfeedOptimization.DeferredPyramid;
                    default:
                        return OutfeedOptimization.None;
                }
            }
            return OutfeedOptimization.None;

        }


        /// <summary>
        /// Convert from Enum OutfeedOptimization to String
        /// </summary>
        /// <param name="value">Enum OutfeedOptimization
        ///  Possible Values: Pyramid By Unitsize, External Sort By Unitsize, External Sort By Bundle, Deferred Pyramid, Panels By Bundle+
        ///     </param>
        /// <returns>the corresponding Database value of OutfeedOptimization enum on the workflow table.</returns>
        public static string ConvertToOpfeedOptimization(OutfeedOptimization value)
        {
            // The output is the text stored in the workflow table. It round-trips with the string
            // overload, except that "None" goes back to None by falling through to the default
            // branch.
            switch (value)
            {
                case OutfeedOptimization.PyramidByUnitsize:
                        return "Pyramid By Unitsize";
                case OutfeedOptimization.PanelsByBundle:
                        return "Panels By Bundle";
                case OutfeedOptimization.ExternalSortByBundle :
                        return "External Sort By Bundle";
                case OutfeedOptimization.ExternalSortByUnitSize:
                        return "External Sort By Unitsize";
                case OutfeedOptimization.DeferredPyramid:
                        return "Deferred Pyramid";
                default:
                        return "None";
            }
        }

        #endregion


        /// <summary>
        /// method which calles the sp to get a Y / N Response to know WHETHER the supplied product ID is a valid TJ product ID  
        /// </summary>
        /// <param name="ProductID"></param>
        public static string IsTJProduct(string ProductID)
        {
            // Throws if the procedure returns no result table.
            DataSet Ds = GetDataManager().ExecuteProcedure("usp_IsValidProduct", new SqlParameter("@ProductID", ProductID));
            
            //Default Value
            string resultString = string.Empty; 

            if (Ds.Tables[0].Rows.Count > 0)
            {
                // Every row overwrites the result, so the last row's second column wins. No rows
                // gives an empty string.
                foreach (DataRow dr in Ds.Tables[0].Rows)
                {
                        resultString = dr[1].ToString();
                }
            }
          
            return resultString;
        }

        /// <summary>
        /// Looks up a non-cuttable product. With ExportImport it returns the second column,
        /// otherwise the first.
        /// </summary>
        public static string GetProductSeriesForNonCuttable(string  ProductName, bool ExportImport)
        {
            //  ProductName = PN32-CDMF-1B990
            //  SEC-40-26K-HB
            //  96-2X40 

            DataSet Ds = GetDataManager().ExecuteProcedure("usp_getSupplierNameForNC", new SqlParameter("@NCProduct", ProductName));
            if (Ds.Tables[0].Rows.Count > 0)
            {
                if (ExportImport)
                {
                    // If the value contains "-" anywhere, the part up to and including the first "-" is dropped.
                    // Example: "-ABC" gives "ABC".
                    if (Ds.Tables[0].Rows[0].ItemArray[1].ToString().IndexOf("-") > -1)
                    {
                        return Ds.Tables[0].Rows[0].ItemArray[1].ToString().Substring(Ds.Tables[0].Rows[0].ItemArray[1].ToString().IndexOf("-") + 1);
                    }
                    else
                    {
                        return Ds.Tables[0].Rows[0].ItemArray[1].ToString();
                    }
                }

                else
                    return Ds.Tables[0].Rows[0].ItemArray[0].ToString();
            }
            else
                return string.Empty;
        }
        
	
    }
}

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Provides an implementation of IComparer. Provides comparison functionality for enumerating and sorting PSJEntities
    /// </summary>
    internal class EntityComparer<T> : System.Collections.Generic.IComparer<T>
    {

        #region Members
        /// <summary>
        /// Names the property read by reflection on both objects. Only string and DateTime
        /// properties are ordered.
        /// </summary>
        private string propertyName = string.Empty;
        private MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SortType sortType;


        /// <summary>
        /// Property Name to be compared in the Entities
        /// </summary>
        public string PropertyName
        {
            get { return propertyName; }
            set { propertyName = value; }
        }
	    
        /// <summary> 
        /// Sort Type - Ascending and Descending
        /// </summary>
        public MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SortType SortType
        {
            get { return sortType; }
            set { sortType = value; }
        }
	      
        #endregion Members
        #region IComparer Members

        /// <summary>
        /// Performs a comparison of two objects of the same type and returns a value indicating whether one object is less than, equal to, or greater than the other.
        /// </summary>
        /// <param name="x">The first object to compare.</param>
        /// <param name="y">The second object to compare.</param>
        /// <returns>Less than zero if x is less than y.
        /// <para>Zero if x equals y.</para>	
        /// <para>Greater than zero if x is greater than y.</para></returns>
        public int Compare(T x, T y)
        {

            // The type is taken from x alone, so x and y are assumed to share that property's
            // type.
            System.Type tp = MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyType(x, propertyName);
            switch (tp.Name.ToUpper())
            {
                case "STRING":
                    switch (sortType)
                    {

                        case MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SortType.ASCENDING:
                            // A null property value throws here on ToString.
                            return string.Compare(MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(x, propertyName).ToString(), MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(y, propertyName).ToString());
                        default:
                            return string.Compare(MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(y, propertyName).ToString(), MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(x, propertyName).ToString());
                    }
                case "DATETIME":
                    switch (sortType)
                    {

                        case MimeRia.Infrastructure.Interface.BusinessEntities.Constants.SortType.ASCENDING:
                            return DateTime.Compare((DateTime)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(x, propertyName), (DateTime)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(y, propertyName));
                        default:
                            return DateTime.Compare((DateTime)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(y, propertyName), (DateTime)MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioReflectionHelper.GetPropertyValue(x, propertyName));
                    }
                // Any other property type compares as equal, so a sort leaves those items
                // unordered.
                default:
                    return 0;
            }

        }
        #endregion
    }

}
