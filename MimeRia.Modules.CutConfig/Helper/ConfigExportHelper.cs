/*
 * Writes the current user's configuration to a file the user picks in a save dialog, after adding
 * rows for product groupings, product series and the application version. GetInstance configures
 * the caller's dialog. Export then shows it, builds the document through
 * GetExportedUserConfigSettings and saves it. It records an ImportCode in ErrorCode and returns
 * true only after a successful write. The three Saving methods append rows to the ConfigValue
 * table of the loaded document's dataset, and AcceptChanges then commits them. ExportPath moves to
 * the folder of the written file, so a caller can pass it back as the starting folder next time.
 */
namespace MimeRia.Modules.CutConfig.Helper
{
    using System;
    using System.IO;
    using System.Xml;
    using System.Security;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using System.Data;
    using MimeRia.Infrastructure.Interface.BusinessEntities;
    using MimeRia.Infrastructure.PersistenceManager.ConfigManager;

    internal class ConfigExportHelper
    {
        /// <summary>
        /// Filled by GetExportedUserConfigSettings; null means no current user config was returned,
        /// which Export reports as FAIL.
        /// </summary>
        XmlDataDocument dataDocument;

        /// <summary>
        /// Supplied by the caller; the constructor overwrites its directory, filter, title and file
        /// name.
        /// </summary>
        SaveFileDialog _saveDialog = null;

        /// <summary>
        /// Supplies the current user config and the dimension and product series tables that are
        /// added to it.
        /// </summary>
        ConfigPersistenceManager configPersistenceManager = new ConfigPersistenceManager();

        /// <summary>
        /// Outcome of the last Export call; left unchanged when OpenFile returns null.
        /// </summary>
        ImportCode _errorCode;

        public ImportCode ErrorCode
        {
            get
            {
                return _errorCode;
            }
        }
        /// <summary>
        /// Starts as the path given to GetInstance and becomes the directory of the written file
        /// after a successful export.
        /// </summary>
        public string ExportPath
        {
            get
            {
                return this._configPath;
            }
        }
        #region private fields
        private string _configPath = string.Empty;
        #endregion

        private ConfigExportHelper(string configPath, SaveFileDialog saveDialog)
        {
            this._saveDialog = saveDialog;
            this._configPath = configPath;
            this._saveDialog.InitialDirectory = this._configPath;
            this._saveDialog.Filter = "Stellar (*.config)|*.config";
            this._saveDialog.FilterIndex = 2;
            // RestoreDirectory makes the dialog put the process's current directory back after it
            // closes.
            this._saveDialog.RestoreDirectory = true;
            this._saveDialog.Title = "Export Program Settings";
            this._saveDialog.FileName = GetDefaultExportFileName();
        }

        /// <summary>
        /// Gets object of ConfigExportHelper.
        /// </summary>
        /// <param name="filePath"></param>
        /// <param name="saveDialog"></param>
        /// <returns></returns>
        public static ConfigExportHelper GetInstance(string filePath, SaveFileDialog saveDialog)
        {
            // Each call builds a new helper and reconfigures the given dialog, replacing whatever
            // settings an earlier instance put on it.
            return new ConfigExportHelper(filePath, saveDialog);
        }

        /// <summary>
        /// Saves the current user settings to the file chosen in the save dialog.
        /// NOTE: user need to have write permission on the location to save the settings.
        /// </summary>
        public bool Export()
        {
            // Any result other than OK, such as Cancel, is recorded as ABORT and Export returns
            // false.
            if (this._saveDialog.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    Stream myStream;
                    // SaveFileDialog.OpenFile creates or truncates the chosen file, so this
                    // happens before the document is built.
                    if ((myStream = this._saveDialog.OpenFile()) != null)
                    {
                        GetExportedUserConfigSettings();
                        if (dataDocument != null)
                        {
                            try
                            {
                                StreamWriter streamWriter = new StreamWriter(myStream);
                                dataDocument.Save(streamWriter);
                            }
                            catch (IOException exp)
                            {
                                // The rethrown IOException reaches the outer handler, which
                                // records IOERROR.
                                throw exp;
                            }
                            finally
                            {
                                // The file stream is closed whether or not the save succeeded.
                                myStream.Close();
                            }
                        }
                        else
                        {
                            // With no current config the opened file is closed without content and
                            // FAIL is reported.
                            myStream.Close();
                            this._errorCode = ImportCode.FAIL;
                            return false;
                        }
                        // This step is reached only when a document was loaded and saved, so it
                        // reports SUCCESS for a written file.
                        FileInfo fInfo = new FileInfo(this._saveDialog.FileName);
                        this._configPath = fInfo.DirectoryName;
                        this._errorCode = ImportCode.SUCCESS;

                        return true;
                    }
                }
                catch (IOException exc)
                {
                    // IOException from opening or saving is recorded as IOERROR and falls through
                    // to return false.
                    this._errorCode = ImportCode.IOERROR;
                }
                catch (SecurityException sexc)
                {
                    // SecurityException, for example when the folder isn't writable, is recorded
                    // as INSUFFICIENTPERMISSION.
                    this._errorCode = ImportCode.INSUFFICIENTPERMISSION;
                    return false;
                }
                catch (Exception exc)
                {
                    this._errorCode = ImportCode.FAIL;
                    return false;
                }
            }
            else
            {
                this._errorCode = ImportCode.ABORT;
            }
            return false;
        }

        private string GetDefaultExportFileName()
        {
            // MMddyy yields six digits (two-digit month, day and year, in local time), which go
            // between the fixed prefix and the ".setting.config" suffix.
            string sDateTime = System.DateTime.Now.ToString("MMddyy");
            return "Stellar" + sDateTime + ".setting.config";
        }

        private void GetExportedUserConfigSettings()
        {
            // The rows below are appended only when a current config exists.
            dataDocument = configPersistenceManager.GetCurrentUserConfig();

            if (dataDocument != null)
            {               
                // The cast requires the document's dataset to be the typed ConfigXmlValues.
                ConfigXmlValues configValues = (ConfigXmlValues)dataDocument.DataSet;

                #region SavingDimensionValues
                SavingProductGrouping(configValues);
                #endregion SavingDimensionValues

                #region SavingUnitSize
                SavingProductUnitsize(configValues);
                #endregion SavingUnitSize

                #region SavingAppVersion
                SavingAppVersion(configValues);
                #endregion SavingAppVersion

                // Commits the appended rows so the dataset no longer marks them as added.
                dataDocument.DataSet.AcceptChanges();
            }
        }

        /// <summary>
        /// Each grouping row yields two keys, ProductGroupingDimension_&lt;ID&gt; and
        /// ProductGroupingBlockingPanelOptions_&lt;ID&gt;; for ID 3 these are
        /// ProductGroupingDimension_3 and ProductGroupingBlockingPanelOptions_3, which
        /// ConfigImportHelper.Parse splits on '_' to recover 3.
        /// </summary>
        private void SavingProductGrouping(ConfigXmlValues configValues)
        {
            DataSet dsProductGrouping = configPersistenceManager.GetDimensions();
            // Only the first table of the returned DataSet is read.
            DataTable dtProductGrouping = dsProductGrouping.Tables[0];

            foreach (DataRow dr in dtProductGrouping.Rows)
            {
                string defKey = "ProductGroupingDimension_" + dr["ProductGroupingID"].ToString();
                string blockingKey = "ProductGroupingBlockingPanelOptions_" + dr["ProductGroupingID"].ToString();
                string defVal = dr["DefaultDimension"].ToString();
                string defval = dr["Dimension"].ToString();
                string defBlockingVal = dr["defaultBlockingPanelOptions"].ToString();
                string val = dr["BlockingPanelOptions"].ToString();

                // The lowercase defval holds the user's Dimension and fills the value slot; defVal
                // holds DefaultDimension and fills the default slot.
                configValues.ConfigValue.AddConfigValueRow(defKey, defval, defVal);
                configValues.ConfigValue.AddConfigValueRow(blockingKey, val, defBlockingVal);
                
            }
        }

        /// <summary>
        /// Each series row becomes key ProductSeries_&lt;ID&gt;, with UserValue as the value and
        /// DefaultValue as the default.
        /// </summary>
        private void SavingProductUnitsize(ConfigXmlValues configValues)
        {
            DataSet productSeries = configPersistenceManager.GetProductSeriesValue();
            DataTable dtUnitsize = productSeries.Tables[0];
            foreach (DataRow dr in dtUnitsize.Rows)
            {
                string key;
                string defVal;
                string val;

                key = "ProductSeries_" + dr["ProductSeriesID"].ToString();
                defVal = dr["DefaultValue"].ToString();
                val = dr["UserValue"].ToString();

                configValues.ConfigValue.AddConfigValueRow(key, val, defVal);
                
            }
        }

        private void SavingAppVersion(ConfigXmlValues configValues)
        {
            string key = "ApplicationVersion";
            int lastindex = System.Windows.Forms.Application.ProductVersion.LastIndexOf(".");
            string appVersion = System.Windows.Forms.Application.ProductVersion.Substring(0, lastindex);
            string defval = appVersion;
            string val = appVersion;

            // Value and default are the same trimmed version string.
            configValues.ConfigValue.AddConfigValueRow(key, val, defval);
        }
    }
}
