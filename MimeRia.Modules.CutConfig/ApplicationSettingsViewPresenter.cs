namespace MimeRia.Modules.CutConfig
{
    #region References

    using System;
    using System.Collections;
    using System.Data;
    using System.Windows.Forms;
    using Infragistics.Win;
    using Microsoft.Practices.CompositeUI;
    using Microsoft.Practices.CompositeUI.Commands;
    using MimeRia.Modules.CutConfig.Helper;
    using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
    using MimeRia.Infrastructure.Interface;
    using MimeRia.Infrastructure.Interface.BusinessEntities;
    using MimeRia.Infrastructure.Interface.Constants;
    using MimeRia.Infrastructure.Interface.Services;
    using MimeRia.Infrastructure.Library.Helper;
    using ReportingFramework;
    using System.Configuration;
    using System.Threading;

    #endregion

    /// <summary>
    /// Presenter for the application settings view.
    /// </summary>
    public class ApplicationSettingsViewPresenter : bribeLioPresenterBase<IApplicationSettingsView>
    {
        #region Private Members

        /// <summary>
        /// Holder for the CutConfigService object.
        /// </summary>
        private RenvoRaConfigService cutConfigService;
        /// <summary>
        /// Text to show in the length box after a zero length was rejected.
        /// </summary>
        public string txtbox;
        /// <summary>
        /// Imports the new configuration setup from an external xml file.
        /// </summary>
        private ConfigImportHelper importer;

        #endregion
        #region Public Methods

        /// <summary>
        /// Called when the view is ready.
        /// </summary>
        public override void OnViewReady()
        { 
            base.OnViewReady();
        }        

        /// <summary>
        /// Method called when the OK button is clicked causing the View to be Closed.
        /// </summary>
        public void OnCloseView()
        {
            this.CloseView();
        }


        /// <summary>
        /// The cut configuration service. Dependency Injection for the service happens here.
        /// </summary>
        [ServiceDependency]
        public RenvoRaConfigService CutConfigService
        {
            get { return this.cutConfigService; }
            set { this.cutConfigService = value; }
        }

        /// <summary>
        /// The CutConfigWorkItem held by the parent work item.
        /// </summary>
        public CutConfigWorkItem CutConfigWorkItem
        {
            // The child work item is found by the key "CutConfigWorkItem" in the parent's
            // collection.
            get { return this.bribeLioWorkItem.WorkItems.Get<CutConfigWorkItem>("CutConfigWorkItem"); }
        }
        #endregion



        /// <summary>
        /// Displays a message for Nagative Number.
        /// </summary>
        /// <param name="message">The message to display</param>
        /// <returns>Result of the dialog.</returns>
        public DialogResult ShowNegativeNumberMessage(string message)
        {
            return base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("ConfigMessage",
                                                                                     message,
                                                                                     DisplayOption.OK,                                                                                     
                                                                                     "Negative Number Detected"
                                                                                     );
        }
        /// <summary>
        /// Displays a message for Non Numeric.
        /// </summary>
        /// <param name="message">The message to display</param>
        /// <returns>Result of the dialog.</returns>
        public DialogResult ShowNonNumericMessage(string message)
        {
            return base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("ConfigMessage",
                                                                                     message,
                                                                                     DisplayOption.OK,                                                                                     
                                                                                     "Invalid Number Detected"
                                                                                     );
        }

        /// <summary>
        /// Displays a message for invalid input length
        /// </summary>
        /// <param name="message">The message to display</param>
        /// <returns>Result of the dialog.</returns>
        public DialogResult ShowInvalidLengthMessage(string message)
        {
            return base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(
                                                                       #region Parameters
                                                                       "ConfigMessage",
                                                                       message,
                                                                       DisplayOption.OK,
                                                                       "Invalid Input Detected"
                                                                       #endregion
                                                                       );
                
        }
        /// <summary>
        /// Displays a message for an invalid text length.
        /// </summary>
        /// <param name="message">The message to display</param>
        /// <param name="rangeMessage">The allowed range to display</param>
        /// <returns>Result of the dialog.</returns>
        public DialogResult ShowInvalidStringLengthMessage(string message,string rangeMessage)
        {
            return base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(
                                                                       #region Parameters
                                                                       "StringConfigMessage",
                                                                       message,
                                                                       rangeMessage,
                                                                       DisplayOption.OK,
                                                                       "Invalid Input Detected"
                                                                       #endregion
                                                                       );

        }
        /// <summary>
        /// Displays a message for invalid input length in the grid.
        /// </summary>
        /// <param name="message">The message to display</param>
        public void ShowInvalidLengthMessageforGrid(string message)
        {
            // The OK or Cancel choice made in this dialog is not returned to the caller.
            base.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId(
                                                                       #region Parameters
                                                                       "ConfigMessage",
                                                                       message,
                                                                       DisplayOption.OKCancel,
                                                                       "Invalid Input Detected");
                                                                       
                                                                       #endregion
                                                                       
            
        }

        #region Public Methods for checking the minimum values,converting the value from strings to decimals,checking whether the lengths are positive,deleting entries etc
        
        /// <summary>
        /// Check if Length fit the rule. 
        /// </summary>
        /// <param name="length">Length entered.</param>
        /// <returns>True for valid length, False otherwise.</returns>
        public bool ValidateLength(decimal length)
        {
            // The Validate result is inverted, so a true from Validate makes this return false.
            return !base.ValidationService.Validate(length, "VD_0003", "Length");
        }
        /// <summary>
        /// To check for Zero Length!
        /// </summary>
        /// <param name="length">Length entered.</param>
        /// <param name="message">The message to display</param>
        /// <param name="result">Result of the dialog.</param>
        /// <returns>True for a length above zero, False otherwise.</returns>
        public bool LenthZeroCheck(decimal length,string message, out DialogResult result)
        {
            // The out value must be assigned on every path. OK means no dialog was shown.
            result = DialogResult.OK;
            // Both zero and negative lengths are rejected, for example both 0 and -1 fail.
            if (length <= 0)
            {
                // Don't save, and display error message    
                result = lengthMessage(message);
                // txtbox is set only when a length is rejected. It keeps that text until the next
                // rejection.
                txtbox = "0' 0\"";
                return false;
            }
            return true;
        }
        /// <summary>
        /// Checks whether the text can be read as feet, inches and sixteenths.
        /// </summary>
        /// <param name="string">Text entered.</param>
        /// <param name="message">The message to display</param>
        /// <param name="result">Result of the dialog.</param>
        /// <returns>True if the text can be read, False otherwise.</returns>
        public bool CanConvertStringToDecimal(string @string,string message ,out DialogResult result)
        {
            result = DialogResult.OK;
            // Only text that reads as feet, inches and sixteenths passes. Any other text shows the
            // non-numeric dialog.
            if (StringDimenConvert.GetInstance().CanParseFootInchSixteenths(@string))
                return true;
         
            result = nonNumericMessage(message);
            return false;               
        }
        /// <summary>
        /// Checks that the length is not negative.
        /// </summary>
        /// <param name="length">Length entered.</param>
        /// <param name="message">The message to display</param>
        /// <param name="result">Result of the dialog.</param>
        /// <returns>True for a length of zero or more, False otherwise.</returns>
        public bool IsLengthPositive(decimal length, string message ,out DialogResult result)
        {
            // Zero passes this check. Use LenthZeroCheck to reject it.
            if (length >= 0)
            {
                result = DialogResult.OK;
                return true;
            }
           
            result = negativeNumberMessage(message);
            return false;
        }
        
        /// <summary>
        /// Checks that the text length is between one and the maximum.
        /// </summary>
        /// <param name="length">Text length entered.</param>
        /// <param name="maxLength">Maximum allowed length.</param>
        /// <param name="message">The message to display</param>
        /// <param name="result">Result of the dialog.</param>
        /// <returns>True for a valid length, False otherwise.</returns>
        public bool StringLengthCheck(int length, int maxLength,string message, out DialogResult result)
        {
            result = DialogResult.OK;
            // An empty text (length 0) is rejected here. With maxLength 20, lengths from 1 to 20
            // pass.
            if (length <= 0 || length > maxLength)
            {
                // Don't save, and display error message    
                result = stringLengthMessage(message,GetRangeMessage(maxLength));
                return false;
            }
            return true;

        }
        /// <summary>
        /// Checks that the text length does not exceed the maximum.
        /// </summary>
        /// <param name="length">Text length entered.</param>
        /// <param name="maxLength">Maximum allowed length.</param>
        /// <param name="message">The message to display</param>
        /// <param name="result">Result of the dialog.</param>
        /// <returns>True for a valid length, False otherwise.</returns>
        public bool StringLengthCheckNoMinimum(int length, int maxLength, string message, out DialogResult result)
        {
            result = DialogResult.OK;
            // Unlike StringLengthCheck, an empty text passes. Only lengths above maxLength fail.
            if ( length > maxLength)
            {
                // Don't save, and display error message    
                result = stringLengthMessage(message, GetRangeMessage(maxLength));
                return false;
            }
            return true;

        }
        
        #endregion
        #region Private Methods for Setting up the Messages

        private DialogResult nonNumericMessage(string message)
        {
            return ShowNonNumericMessage(message);
        }

        private DialogResult negativeNumberMessage(string message)
        {
            return ShowNegativeNumberMessage(message);
        }

        private DialogResult lengthMessage(string message)
        {
            return ShowInvalidLengthMessage(message);
        }

        private DialogResult stringLengthMessage(string message, string rangeMessage)
        {
            return ShowInvalidStringLengthMessage(message, rangeMessage);
        }

        private string GetRangeMessage(int maxValue)
        {
              // The leading spaces let this be appended to another message. For maxValue 20 it
              // gives "  Maximum allowed length is 20 character(s).".
              return "  Maximum allowed length is " + maxValue.ToString() + " character(s).";
        } 

        #endregion

        /// <summary>
        /// Loads XML Values to Datatable for displaying them in a grid
        /// </summary>
        /// <returns>A DataSet holding the configuration table.</returns>
        public DataSet LoadXMLValueToDataTable()
        {
            DataSet ds = new DataSet();
            DataTable dt = new DataTable();

            dt.Columns.Add("DisplayName");
            dt.Columns.Add("Value");
            dt.Columns.Add("DefaultValue");
            dt.DefaultView.Sort = dt.Columns[0].ColumnName + " desc";
            DataRow dr= null;

            // Each config value adds one row with its name, current value and default value.
            foreach (CutConfigValue cv in cutConfigService.GetAllConfigs())
            {
                    dr = dt.NewRow();
                    dr["DisplayName"] = cv.NewName;

                    dr["Value"] = cv.NewValue;

                    dr["DefaultValue"] = cv.NewDefaultValue;

                    dt.Rows.Add(dr);
            }
            //to remove the extra blank rows in the datatable.
            for (int i = dt.Rows.Count - 1; i >= 0; i--)
                if (dt.Rows[i].IsNull("DisplayName"))
                    // Delete current row.
                    dt.Rows.RemoveAt(i);

            DataTable dt1 = new DataTable();
            dt1 = dt.Copy();
            DataTable dt2 = new DataTable(); 
            dt2.Columns.Add("DisplayName");
            dt2.Columns.Add("Value");
            dt2.Columns.Add("DefaultValue");


            // Select with a null filter returns every row, sorted ascending by DisplayName. The
            // grid order comes from this array, not from the DefaultView sort set on dt.
            DataRow[] r = dt1.Select(null, dt1.Columns[0].ColumnName);

            DataRow drnew;
            for (int i = 0; i <= r.GetUpperBound(0); i++)
            {
                drnew = dt2.NewRow();
                // A DataRow belongs to one table, so the values are copied into a new row owned by
                // dt2 instead of adding r[i] itself.
                drnew.ItemArray = r[i].ItemArray;
                dt2.Rows.Add(drnew);
            }
            //loading the product series and the unit sizes from the database into the config Dataset
            LoadProductSeriesANDBlockingpanels(dt2);


            ds.Tables.Add(dt2);
                    
            return ds;
        }
        
        /// <summary>
        /// Loads the Product Series and the AVailable Unit sizes from the database and add it to the Data table,
        /// </summary>
        /// <param name="dt"> A Datatable</param>
        private void LoadProductSeriesANDBlockingpanels(DataTable dt)
        {
            //loading the product series and the unit sizes from the database into the config Dataset
            dt.Merge(CutConfigService.GetProductUnitSizeANDBlockingPanels().Tables[0]);
        }

        /// <summary>
        /// Method to get the Selected index for the combination box based on  the value from  the database
        /// </summary>
        /// <param name="itemsCollection">valuelist Containg the combination box values</param>
        /// <param name="valueToMatch">value from the database to select from a perticular combination box</param>
        /// <returns>Index of the combination box to be shown as selected</returns>
        public int GetSelectedIndexForCombinationBox(Infragistics.Win.ValueListItemsCollection itemsCollection,string valueToMatch)
        {
            int retVal = 0;
            foreach (ValueListItem item in itemsCollection)
            {
                if (item.DataValue.ToString() == valueToMatch)
                {
                    return retVal;
                }

                retVal++;
            }
            // When nothing matches, this returns the item count, which is one past the last index.
            return retVal;
        }

        /// <summary>
        /// returns a ValueListItem array from the enumeration passed
        /// </summary>
        /// <param name="enumType">Enumeration</param>
        /// <returns>array of Value list items</returns>
        public ValueListItem[] GetValueListItemCollection(Type enumType)
        {
            ArrayList itemNames= MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetEnumAsCollection(enumType);
            ArrayList itemDescriptions = MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetEnumDescAsCollection(enumType);
            ValueListItem[] itemsArr;
            int index = 0;
           
            itemsArr=new ValueListItem[itemNames.Count];

            // Enum values with a description show that description. Values past the end of the
            // description list show their own name. The description list must not be longer than
            // the name list, or itemsArr overflows.
            for (index = 0; index < itemDescriptions.Count; index++)
            {
                // The enum name is the data value and the description is the display text.
                // GetSelectedIndexForCombinationBox matches on the data value.
                itemsArr[index] = new ValueListItem(itemNames[index].ToString(), itemDescriptions[index].ToString());
            }
            
            // index keeps its value from the loop above, so this carries on with the first name
            // that has no description.
            for (; index < itemNames.Count; index++)
            {
                itemsArr[index] = new ValueListItem(itemNames[index].ToString(), itemNames[index].ToString());
            }
            return itemsArr;
        }
        #region Config Export Import Code.

        /// <summary>
        /// Imports the new configuration setup from an external xml file.
        /// </summary>
        public ConfigImportHelper Importer
        {
            get { return importer; }
            set { importer = value; }
        }

        /// <summary>
        /// Exports the xml file.
        /// </summary>
        /// <param name="saveDialog">The out put file.</param>
        /// <returns>The result of the export.</returns>
        internal ImportCode ExportConfigs(SaveFileDialog saveDialog)
        {
            ConfigExportHelper exporter = ConfigExportHelper.GetInstance(cutConfigService.GetConfigValue(Configs.ExportPath.Name).NewValue,
                                                                         saveDialog);
            // The export path is stored and all settings are saved only when the export succeeds.
            // Otherwise the previous path is kept.
            if (exporter.Export())
            {
                cutConfigService.GetConfigValue(Configs.ExportPath.Name).NewValue = exporter.ExportPath;
                cutConfigService.SaveAllConfigs();
            }
            // ErrorCode is returned whether or not the export succeeded.
            return exporter.ErrorCode;
        }

        /// <summary>
        /// Imports the configuration from the file chosen in the dialog.
        /// </summary>
        /// <param name="openFileDialog1">The input file.</param>
        /// <param name="dsUnitSize">The unit sizes to import against.</param>
        /// <returns>The result of the import.</returns>
        internal ImportCode ImportConfigs(OpenFileDialog openFileDialog1, DataSet dsUnitSize)
        {
            importer = ConfigImportHelper.GetInstance(
                cutConfigService.GetConfigValue(Configs.ExportPath.Name).NewValue,
                openFileDialog1, dsUnitSize);
            importer.Import();
            if (importer.ErrorCode == ImportCode.SUCCESS)
            {
                // The import path is updated in the service on success, but it is not saved here.
                cutConfigService.GetConfigValue(Configs.ImportPath.Name).NewValue = importer.ImportConfigPath;
            }

            return importer.ErrorCode;
        }

        /// <summary>
        /// Sets current configuration with the imported values.
        /// </summary>
        internal void SetCurrentConfiguration()
        {

            // This relies on importer having been set by an earlier ImportConfigs call. Validation
            // runs only after the imported values are in the service.
            cutConfigService.SetImportedConfigValues(ConfigUtil.SynchronizeXMLDataDocumentWithNewRootConfigValue(importer.ImportedDataDocument));
            ConfigValidator.ValidateConfig(cutConfigService);

        }
        /// <summary>
        /// Restores current configuration with the state before changes were performed.
        /// </summary>
        internal void RestoreCurrentConfiguration()
        {
            cutConfigService.RestoreConfigValues();

        }
        #endregion

        #region Config Report Code.

        /// <summary>
        /// Generates a Report on the current Settings.
        /// </summary>
        private void ShowReport()
        {
            DataSet ds = LoadXMLValueToDataTable();

            ReportGenerator report = ReportGenerator.GetInstance();
            // The report connection string is read from the "dsn" app setting on every run.
            report.ConnectionString = ConfigurationManager.AppSettings["dsn"];
            report.SetDataSource(ds);

            try
            {
                report.ShowReport(null, "ConfigurationReport", true, true);
            }
            catch (ArgumentOutOfRangeException)
            {
            }
        }
        /// <summary>
        /// Initiates the Report in a New Thread and prevent the application to hang while Rebuilding the Report!
        /// </summary>
        /// <param name="sender">The command source.</param>
        /// <param name="e">The event arguments.</param>
        [CommandHandler("ConfigReports")]
        public void ConfigReport_Click(object sender, EventArgs e)
        {
            // The report is built on its own thread so the screen keeps responding.
            // LoadXMLValueToDataTable and its service calls also run on that thread.
            ThreadStart ts = new ThreadStart(this.ShowReport);
            Thread thread = new Thread(ts);
            thread.Start();
        }			


        #endregion
    }
}
