/*
 * Reads and writes product configuration (validation rows, product series user values, product
 * grouping dimensions and blocking-panel flags, unit sizes) and per-user XML configuration through
 * the ORM data manager. The product methods fetch one data manager registered under DBKey in the
 * DBPortal singleton, clear its query criteria, and load an entity or collection. They then either
 * copy a table into a new DataSet or change entities and call CommitAll. Save methods accept
 * changes on success; on SqlException or ApplicationException they reject them and return an
 * UpdateResult with the out-of-date message. The user configuration methods instead build a new
 * DataManager on Config.Dsn and move the XML held in the User table's UserConfig column to and
 * from an XmlDataDocument backed by ConfigXmlValues.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Xml;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;
using UserCollection = MimeRia.Infrastructure.JalriTo.UserCollection;
using MimeRia.Infrastructure.PersistenceManager.JobManager;

namespace MimeRia.Infrastructure.PersistenceManager.ConfigManager
{
    public class ConfigPersistenceManager
    {
        private const string ConfigValidation = "ConfigValidation";
		private const string ProductSeries = "ProductSeries";
        private const string ProductSeriesID = "ProductSeriesID";
        private const string UserValue = "UserValue";
		private const string ProductGrouping = "ProductGrouping";
        private const string ProductGroupingID = "ProductGroupingID";
        private const string Dimension = "Dimension";
        private const string User_Table = "User";
        private const string UserDefault_Table = "UserDefaultConfig";
        private const string Config_Column = "Config";
        private const string UserConfig_Column = "UserConfig";

        /// <summary>
        /// Key under which the constructor registers the data manager and by which every product
        /// method looks it up; it is a mutable static, so changing it between construction and use
        /// makes the lookups target a different key.
        /// </summary>
        public static string DBKey = "ConfigPersistenceManager";
       
        private DBPortal portal = DBPortal.GetInstance();

        public ConfigPersistenceManager()
        {
            // Registers the data manager that GetDBMagr(DBKey) returns in the methods below, so an
            // instance must be constructed before they are called.
            portal.AddDbMgr(DBKey);
        }
        public DataSet GetConfigValidation()
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            // Clearing the manager's DataSet drops rows left by earlier calls on the same manager,
            // so the ConfigValidation table holds only what this load returns.
            dm.DataSet.Clear();
            dm.QueryCriteria.Clear();

            dm.GetConfigValidationCollection();
            DataSet ds=new DataSet();
            DataTable  dt=dm.DataSet.Tables[ConfigValidation];
            // A DataTable can belong to only one DataSet, so the table is copied rather than
            // moved; the caller gets a detached snapshot that later loads on the manager do not
            // change.
            DataTable dt1 = dt.Copy();
            ds.Tables.Add(dt1);
            ds.Tables[0].TableName=ConfigValidation;
            return ds;

        }

        public DataSet GetProductSeriesValue()
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();

            dm.GetProductSeriesCollection();
            DataSet ds = new DataSet();
            DataTable dt = dm.DataSet.Tables[ProductSeries];
            DataTable dt1 = dt.Copy();
            ds.Tables.Add(dt1);
            ds.Tables[0].TableName = ProductSeries;
            return ds;

        }

        /// <summary>
        /// Expects ds.Tables[0] to carry int ProductSeriesID and UserValue columns; each row's
        /// UserValue is written onto the loaded entity with the same ID, and a value not boxed as
        /// int makes the cast throw.
        /// </summary>
        public UpdateResult SaveProductSeriesValue(DataSet ds)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            UpdateResult result = new UpdateResult();
            dm.QueryCriteria.Clear();
            ProductSeriesCollection coll = dm.GetProductSeriesCollection();
            ProductSeries ProSeries;
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                ProSeries = coll.FindByProductSeriesID((int)row[ProductSeriesID]);
                ProSeries.UserValue = (int)row[UserValue];
            }
            try
            {
                // CommitAll writes every pending change held by the manager, and AcceptChanges
                // afterwards marks those rows as unchanged so a later commit does not resend them.
                dm.CommitAll();
                result.Result = true;
                result.Message = string.Empty;
                dm.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                // Rolling back the in-memory edits keeps the failed values out of the manager's
                // DataSet for later calls; both exception types produce the same out-of-date
                // message.
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            catch (ApplicationException)
            { //Concurrency error
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            return result;

        }

        public DataSet GetDimensions()
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();

            dm.GetProductGroupingCollection();
            DataSet ds = new DataSet();
            DataTable dt = dm.DataSet.Tables[ProductGrouping];
            DataTable dt1 = dt.Copy();
            ds.Tables.Add(dt1);
            ds.Tables[0].TableName = ProductGrouping;
            return ds; 
        }
        
        /// <summary>
        /// Loads the grouping whose ID matches exactly and casts its BlockingPanelOptions value to
        /// Boolean; the Default variant below reads DefaultBlockingPanelOptions the same way.
        /// </summary>
        public Boolean GetProductBlockingPanelOption(int productGroupingID)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();
            // Getting BlockingPanelOptions

            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                productGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            return (Boolean)pdtGrp.BlockingPanelOptions;
        }

        public Boolean GetProductDefaultBlockingPanelOption(int productGroupingID)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();
            // Getting BlockingPanelOptions

            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                productGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            return (Boolean)pdtGrp.DefaultBlockingPanelOptions;
        }

        /// <summary>
        /// Changes only the one grouping matched by ID, then commits with the same success and
        /// rollback handling as the other save methods.
        /// </summary>
        public UpdateResult SaveProductBlockingPanelOption(int productGroupingID, Boolean newBlockingPanelOption)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            UpdateResult result = new UpdateResult();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                productGroupingID,
                MatchType.Exact);
           MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            pdtGrp.BlockingPanelOptions = newBlockingPanelOption;
            try
            {
                dm.CommitAll();
                result.Result = true;
                result.Message = string.Empty;
                dm.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            catch (ApplicationException)
            { //Concurrency error
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            return result;
        }

        /// <summary>
        /// Two lookups: the product by ID gives its ProductGroupingID, which selects the grouping
        /// whose Dimension is returned.
        /// </summary>
        public string GetProductDimension(string productID)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();
            
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID,
                productID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.TJProduct product = dm.GetTJProduct();
            // Criteria are combined with And, so they must be cleared before the second query or
            // the grouping lookup would still carry the product filter.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                product.ProductGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            return pdtGrp.Dimension;
        }
        
        /// <summary>
        /// Follows the same product-to-grouping path as GetProductDimension but returns the
        /// grouping's ID as text.
        /// </summary>
        public string GetProductGroupingIDForProduct(string productID)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();
            
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID,
                productID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.TJProduct product = dm.GetTJProduct();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                product.ProductGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            return pdtGrp.ProductGroupingID.ToString();
        }
        
        /// <summary>
        /// Resolves the product's grouping as in GetProductDimension and sets its Dimension, so
        /// every product in that grouping shares the new value.
        /// </summary>
        public UpdateResult SaveProductDimension(string productID, string newDimension)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            UpdateResult result = new UpdateResult();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID,
                productID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.TJProduct product = dm.GetTJProduct();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                product.ProductGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            pdtGrp.Dimension = newDimension;
            try
            {
                dm.CommitAll();
                result.Result = true;
                result.Message = string.Empty;
                dm.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            catch (ApplicationException)
            { //Concurrency error
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            return result;
        }

        /// <summary>
        /// Same product-to-grouping path, returning DefaultDimension instead of Dimension.
        /// </summary>
        public string GetDefaultProductDimension(string productID)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            dm.QueryCriteria.Clear();
           
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID,
                productID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.TJProduct product = dm.GetTJProduct();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID,
                product.ProductGroupingID,
                MatchType.Exact);
            MimeRia.Infrastructure.JalriTo.ProductGrouping pdtGrp = dm.GetProductGrouping();
            return pdtGrp.DefaultDimension;
        }
        
        /// <summary>
        /// Each row of ds.Tables[0] is matched to a loaded grouping by its int ProductGroupingID;
        /// Dimension is stored through ToString, so a DBNull cell becomes an empty string.
        /// </summary>
        public UpdateResult SaveDimensions(DataSet ds)
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            UpdateResult result = new UpdateResult();
            dm.QueryCriteria.Clear();
            ProductGroupingCollection coll = dm.GetProductGroupingCollection();
            ProductGrouping pdtGrp;
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                pdtGrp = coll.FindByProductGroupingID((int)row[ProductGroupingID]);
                pdtGrp.Dimension = row[Dimension].ToString();
            }
            try
            {
                dm.CommitAll();
                result.Result = true;
                result.Message = string.Empty;
                dm.DataSet.AcceptChanges();
            }
            catch (SqlException)
            {
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            catch (ApplicationException)
            { //Concurrency error
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = EntityAccessHelper.OutOfDateError;
            }
            return result;
        }

        /// <summary>
        /// productID must parse as an int or int.Parse throws; when the procedure returns no rows
        /// the size defaults to 1, otherwise the first column of the first row is cast to int.
        /// </summary>
        public Int32 GetProductUnitSize(string productID)
        {
            DataTable dt= MimeRia.Infrastructure.JalriTo.StoredProcedures.usp_GetProductUnitSize(int.Parse(productID)).Tables[0];
            if (dt.Rows.Count == 0) return 1;
            return (int)dt.Rows[0][0];
        }
		

        /// <summary>
        /// Returns the procedure's DataSet as the manager produced it, without the copy the other
        /// getters make.
        /// </summary>
        public DataSet GetProductUnitSizeANDBlockingPanels()
        {
            MimeRia.Infrastructure.JalriTo.DataManager dm = DBPortal.GetInstance().GetDBMagr(DBKey);
            DataSet ds=
                dm.ExecuteProcedure("usp_GetProductUnitSizeANDBlockingPanels");
            return ds;
        }


        #region Configuration

        /// <summary>
        /// Requires at least one loaded User row and reads the first; the as cast yields null when
        /// the column holds DBNull.
        /// </summary>
        static private string GetUserConfigAsString(MimeRia.Infrastructure.JalriTo.DataManager dm)
        {
            return dm.DataSet.Tables[User_Table].Rows[0][UserConfig_Column] as string;
        }
        static private void SetUserConfigAsString(MimeRia.Infrastructure.JalriTo.DataManager dm, string txt)
        {
            dm.DataSet.Tables[User_Table].Rows[0][UserConfig_Column] = txt;
        }


        

        #region Current SetUser configuration


        /// <summary>
        /// Filters on the current user's ID from Util.GetUserId and returns null when that user has
        /// no stored configuration; otherwise the XML is loaded so that the ConfigXmlValues tables
        /// are filled through the XmlDataDocument.
        /// </summary>
        public XmlDataDocument GetCurrentUserConfig()
        {
            string user = Util.GetUserId();
            MimeRia.Infrastructure.JalriTo.DataManager dm = new JalriTo.DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.User.Columns.UserID, user);
            dm.GetUser();
            var configString=GetUserConfigAsString(dm);
            if (configString == null) return null;

            ConfigXmlValues ds = new ConfigXmlValues();
            XmlDataDocument doc = new XmlDataDocument(ds);
            // With no resolver, external references in the stored XML are not resolved while
            // loading.
            doc.XmlResolver = null;
            doc.LoadXml(configString);
            return doc;
        }

        /// <summary>
        /// Synchronize the setting's database default values with user setting XML's default value.
        /// Do this as an enhancement to handle [add new setting to setting table] scenario.
        /// The user setting XML keeps on-date until user setting is changed and saved from client.
        /// </summary>
        public void SynchronizeUserSettingDefaultValues(string defaultXml, XmlDataDocument userDocument)
        {
            // The cast requires userDocument to be built on a ConfigXmlValues dataset, as the
            // loaders in this class do.
            ConfigXmlValues ds = ((ConfigXmlValues)userDocument.DataSet); 
            ConfigXmlValues dsDefault =new ConfigXmlValues();
            XmlDataDocument docDefault = new XmlDataDocument(dsDefault);
            docDefault.XmlResolver = null;
            docDefault.LoadXml(defaultXml);

            Hashtable defaultValues = new Hashtable();
            foreach (ConfigXmlValues.ConfigValueRow row in dsDefault.ConfigValue)
            {
                // Hashtable.Add throws on a repeated key, so the default XML must not list the
                // same Key twice.
                defaultValues.Add(row.Key, row);
            }

            foreach (ConfigXmlValues.ConfigValueRow row in ds.ConfigValue)
            {
                string key = row.Key;
                // The Hashtable indexer returns null for a key absent from the defaults, and such
                // user rows are left unchanged.
                ConfigXmlValues.ConfigValueRow configurationDefault = (ConfigXmlValues.ConfigValueRow)defaultValues[key];
                if (configurationDefault != null)
                {
                    // Only blank defaults are filled; for example a user row with DefaultValue "
                    // " and a default row holding "10" ends up with "10", while a non-blank user
                    // default is kept.
                    if (row.DefaultValue.Trim().Length == 0)
                        row.DefaultValue = configurationDefault.DefaultValue;
                }
            }

            // Accepting changes leaves the filled-in defaults as the document's baseline rather
            // than pending edits.
            userDocument.DataSet.AcceptChanges();
        }

        public XmlDataDocument GetCurrentUserConfigFromString(string configStr)
        {
  
            ConfigXmlValues ds = new ConfigXmlValues();
            XmlDataDocument doc = new XmlDataDocument(ds);
            doc.XmlResolver = null;
            doc.LoadXml(configStr);

            //Remove row which doesn't have value in Key column.
            List<ConfigXmlValues.ConfigValueRow> rowsToDelete = new List<ConfigXmlValues.ConfigValueRow>();
            // Rows are collected first and removed afterwards, because removing rows from the
            // table while enumerating it would break the enumeration.
            foreach (ConfigXmlValues.ConfigValueRow row in ds.ConfigValue)
            {
                if (row.IsKeyNull() || row.Key.Trim().Length == 0)
                {
                    rowsToDelete.Add(row);
                }
            }

            foreach (var row in rowsToDelete)
            {
                ds.ConfigValue.RemoveConfigValueRow(row);
            } 

            // Leaves the dataset with no pending changes, so the loaded and filtered rows form its
            // baseline.
            ds.AcceptChanges();

            return doc;
        }

        /// <summary>
        /// No criteria are added, and the loop writes the same configXml into each User row the
        /// manager loads before committing them all.
        /// </summary>
        public void SaveUserConfig(string configXml)
        {
            JalriTo.DataManager dm = new JalriTo.DataManager(Config.Dsn);
            UserCollection users = dm.GetUserCollection();
            DataSet ds = users.DataManager.DataSet;

            foreach (DataRow row in ds.Tables[User_Table].Rows)
            {
                row[UserConfig_Column] = configXml;
            }
            dm.CommitAll();
        }


        /// <summary>
        /// Overwrites the current user's UserConfig and commits; unlike the product save methods,
        /// any commit exception reaches the caller.
        /// </summary>
        public void SetCurrentUserConfig(string configXml)
        {
            string user = Util.GetUserId();
            JalriTo.DataManager dm = new JalriTo.DataManager(Config.Dsn);
            dm.QueryCriteria.And(JoinPath.User.Columns.UserID, user);
            dm.GetUser();
            GetUserConfigAsString(dm);
            SetUserConfigAsString(dm, configXml);
            dm.CommitAll();
        }
        #endregion


        #endregion
    }
}
