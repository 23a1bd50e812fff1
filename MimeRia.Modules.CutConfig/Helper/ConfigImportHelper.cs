/*
 * Reads a settings file the user picks, requires its ApplicationVersion row to match the running
 * version, and copies its product grouping and product series values into the DataSets the helper
 * holds. Import loads the file into an XmlDataDocument bound to a ConfigXmlValues dataset. It then
 * runs Parse to apply the values and SynchronizeXmlDoc to merge the document with the default
 * config. The outcome is returned as an ImportCode and kept in ErrorCode. After a SUCCESS, callers
 * read ProductGroupings, ImportedDataDocument and ImportConfigPath. The unit size DataSet passed
 * in is edited in place.
 */
using System;
using System.Text;
using System.IO;
using System.Xml;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Data;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.PersistenceManager.ConfigManager;
using MimeRia.Infrastructure.Library.Helper;

namespace MimeRia.Modules.CutConfig.Helper
{
    public class ConfigImportHelper
    {
        OpenFileDialog _openDialog = null;
        /// <summary>
        /// Fetched once in the constructor and edited in place by Parse; exposed through
        /// ProductGroupings.
        /// </summary>
        DataSet _dsProductGrouping = null;
        /// <summary>
        /// Supplied by the caller; Parse writes UserValue into its first table, so the caller's
        /// DataSet changes.
        /// </summary>
        DataSet _dsUnitsize = null;
        /// <summary>
        /// Replaced each time a file is read, and replaced again by the merged document on success.
        /// </summary>
        XmlDataDocument dataDocument;

        /// <summary>
        /// Outcome of the last Import; left unchanged when OpenFile returns null.
        /// </summary>
        ImportCode _ERRORCODE;

        /// <summary>
        /// Starts as the path given to GetInstance and becomes the folder of the chosen file after
        /// a successful import.
        /// </summary>
        public string ImportConfigPath
        {
            get
            {
                return this._configPath;
            }
        }

        ConfigPersistenceManager _configPersistenceManager = new ConfigPersistenceManager();
        public XmlDataDocument ImportedDataDocument
        {
            get
            {
                return this.dataDocument;
            }
        }

        public DataSet ProductGroupings
        {
            get
            {
                return this._dsProductGrouping;
            }
        }
        public ImportCode ErrorCode
        {
            get
            {
                return this._ERRORCODE;
            }
        }

        #region PRIVATE FIELDS
        private string _configPath = string.Empty;
        #endregion

        /// <summary>
        /// Setting up the FileOpenDialog object. DataSet of ProductGrouping is queried from the persistence manager. 
        /// </summary>
        /// <param name="configPath"></param>
        /// <param name="openDialog"></param>
        /// <param name="dsUnitsize"></param>
        private ConfigImportHelper(string configPath, OpenFileDialog openDialog, DataSet dsUnitsize)
        {
            this._configPath = configPath;
            this._openDialog = openDialog;

            this._dsUnitsize = dsUnitsize;
            // Grouping data is read here, once, so every Import on this instance edits the same
            // snapshot.
            this._dsProductGrouping = _configPersistenceManager.GetDimensions();

            this._openDialog.InitialDirectory = this._configPath;
            this._openDialog.Filter = "Stellar (*.config)|*.config";
            this._openDialog.FilterIndex = 2;
            this._openDialog.RestoreDirectory = true;
            this._openDialog.Title = "Import Program Settings";
            // Cleared so the dialog opens with no file preselected.
            this._openDialog.FileName = "";
        }

        public static ConfigImportHelper GetInstance(string configPath, OpenFileDialog openDialog, DataSet dsUnitsize)
        {
            return new ConfigImportHelper(configPath, openDialog, dsUnitsize);
        }

        /// <summary>
        /// Reading the setting values from the chosen settings file 
        /// Setting the respective values to the product grouping and unit size tables
        /// </summary>
        public ImportCode Import()
        {
            // Any result other than OK is recorded as ABORT.
            if (this._openDialog.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    Stream myStream;
                    if ((myStream = this._openDialog.OpenFile()) != null)
                    {
                        StringBuilder mainXMLString;
                        ConfigXmlValues configValues;
                        #region Reading and Parsing whole XML file
                        try
                        {
                            StreamReader streamReader = new StreamReader(myStream);
                            mainXMLString = new StringBuilder(streamReader.ReadToEnd());
                            configValues = new ConfigXmlValues();
                            // Binding the document to ConfigXmlValues makes the loaded elements
                            // fill its ConfigValue table, which Parse reads.
                            dataDocument = new XmlDataDocument(configValues);
                            // With no resolver, external DTDs or entities referenced by the file
                            // are not fetched while loading.
                            dataDocument.XmlResolver = null;
                            dataDocument.LoadXml(mainXMLString.ToString());

                        }
                        catch (IOException ioExcep)
                        {
                            // The rethrown IOException reaches the outer handler, which records
                            // INSUFFICIENTPERMISSION, not IOERROR as on export.
                            throw ioExcep;
                        }
                        catch (Exception)
                        {
                            // Malformed XML or content that doesn't fit the dataset is reported as
                            // INVALIDFORMAT.
                            this._ERRORCODE = ImportCode.INVALIDFORMAT;
                            return this._ERRORCODE;
                        }
                        finally
                        {
                            // The stream is closed before Parse runs, whatever the load outcome.
                            myStream.Close();
                        }
                        #endregion

                        #region Reading individual nodes and filling into the data tables
                        try
                        {
                            // A version mismatch is found before the tables are changed, so
                            // INCOMPATIBLE leaves them as they were.
                            if (!Parse())
                            {
                                this._ERRORCODE = ImportCode.INCOMPATIBLE;
                                return this._ERRORCODE;
                            }
                        }
                        catch (Exception)
                        {
                            // Exceptions while applying rows, such as a non-numeric or unknown ID,
                            // give INVALIDFORMAT; rows applied before the failure stay changed.
                            this._ERRORCODE = ImportCode.INVALIDFORMAT;
                            return this._ERRORCODE;
                        }
                        #endregion

                        // Reached only after Parse succeeded, so the merge runs on a
                        // version-matched document.
                        SynchronizeXmlDoc();
                        this._ERRORCODE = ImportCode.SUCCESS;
                        FileInfo fInfo = new FileInfo(this._openDialog.FileName);
                        this._configPath = fInfo.DirectoryName;
                    }
                }
                catch (IOException exc)
                {
                    // Any IOException outside the read block is reported as
                    // INSUFFICIENTPERMISSION.
                    this._ERRORCODE = ImportCode.INSUFFICIENTPERMISSION;
                }
                catch (Exception exc)
                {
                    this._ERRORCODE = ImportCode.FAIL;
                }
            }
            else
            {
                this._ERRORCODE = ImportCode.ABORT;
            }
            return this._ERRORCODE;
        }

        private bool Parse()
        {
            // The cast relies on the ConfigXmlValues instance bound in Import.
            ConfigXmlValues configValues = (ConfigXmlValues)dataDocument.DataSet;

            DataTable dtProductGrouping = this._dsProductGrouping.Tables[0];
            DataTable dtUnitsize = this._dsUnitsize.Tables[0];

            bool isAppConfigMatched = false;

            // The version is checked before any table is changed, so a rejected file leaves them as they were.
            foreach (ConfigXmlValues.ConfigValueRow versionRow in configValues.ConfigValue.Rows)
            {
                if (versionRow.Key.Contains("ApplicationVersion"))
                {
                    int versionIndex = System.Windows.Forms.Application.ProductVersion.LastIndexOf(".");
                    if (versionRow.Value == System.Windows.Forms.Application.ProductVersion.Substring(0, versionIndex))
                        isAppConfigMatched = true;
                }
            }
            if (!isAppConfigMatched)
                return false;

            foreach (ConfigXmlValues.ConfigValueRow configValueRow in configValues.ConfigValue.Rows)
            {
                string key = configValueRow.Key;
                string defValue = configValueRow.DefaultValue;
                string value = configValueRow.Value;

                // Separate if blocks, not else-if, let one key feed several tables; other keys
                // such as ApplicationVersion match none and are ignored.
                if (key.Contains("Dimension"))
                {
                    string[] holder = key.Split('_');
                    string rowIndex = holder[1];

                    // The key ProductGroupingDimension_3 becomes the filter ProductGroupingID=3;
                    // int.Parse throws when the part after '_' isn't a number.
                    DataRow[] rowsDimension = dtProductGrouping.Select("ProductGroupingID=" + int.Parse(rowIndex));
                    // When no row has that ID, indexing [0] throws and Import reports
                    // INVALIDFORMAT.
                    rowsDimension[0]["Dimension"] = value;
                }
                if (key.Contains("BlockingPanelOptions"))
                {
                    string[] holder = key.Split('_');
                    string rowIndex = holder[1];

                    DataRow[] rowsDimension = dtProductGrouping.Select("ProductGroupingID=" + int.Parse(rowIndex));
                    rowsDimension[0]["BlockingPanelOptions"] = value;
                }
                if (key.Contains("Series"))
                {
                    string[] holder = key.Split('_');
                    string rowIndex = holder[1];

                    DataRow[] rowsUnitsize = dtUnitsize.Select("ProductSeriesID=" + int.Parse(rowIndex));
                    // Writing only when the value differs leaves rows that already match untouched
                    // in the caller's table.
                    if (rowsUnitsize[0]["UserValue"].ToString() != value)
                        rowsUnitsize[0]["UserValue"] = value;
                }

                if (configValueRow.Key.Contains("ApplicationVersion"))
                {
                    int lastindex = System.Windows.Forms.Application.ProductVersion.LastIndexOf(".");
                    string appVersion = System.Windows.Forms.Application.ProductVersion.Substring(0, lastindex);
                    if (configValueRow.Value == appVersion)
                        isAppConfigMatched = true;
                }
            }
            return isAppConfigMatched;
        }

        /// <summary>
        /// This method is used to update all newly available keys which is not available in the imported settings and
        /// delete obsolete keys / sections not used in the current release version here
        /// </summary>
        private void SynchronizeXmlDoc()
        {
            // The merged result replaces dataDocument, so ImportedDataDocument returns it
            // afterwards.
            dataDocument = ConfigUtil.SynchronizeXmlDoc(ConfigUtil.GetDefaultConfig(), dataDocument);
            return;
        }
    }
}
