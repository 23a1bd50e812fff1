/*
 * Builds Crystal reports from configured settings and either shows them in a reusable modal viewer
 * or sends them to a printer. GetReports is the shared path. It looks up the settings, optionally
 * checks the caller's parameters, creates the report class from a DLL, fills it from SQL Server,
 * then fills each subreport. Instance fields carry state between these steps, so helpers read the
 * parameters and settings of the latest GetReports call. The viewer window and its last position
 * persist across ShowReport calls.
 */
using System;
using System.Collections;
using System.Text;
using System.Data.SqlClient;
using System.Data;
using System.Reflection;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Windows.Forms;
using CrystalDecisions.Shared;
using System.Diagnostics;
using System.Windows.Forms;

namespace ReportingFramework
{
    public class ReportGenerator
    {
        /// <summary>
        /// Starts as a plain form; the first ShowReport or InitializeReporting replaces it through
        /// initializeViewer, because isInitialized is still false.
        /// </summary>
        private OptiReportViewer viewer = new OptiReportViewer();
        private SqlConnection _connection;
        private String _connectionString = String.Empty;
        private Hashtable _parameters;
        private Report _reportSettings;
        private GlobalSettings _gobalSettings;
        private SqlCommand command = null;
        private DataSet dataSource = null;
        private ReportDocument _reportDocument;
        private string _currentDLLPath;
        /// <summary>
        /// -1 means no position has been saved yet; after each dialog they hold where the user left
        /// the window.
        /// </summary>
        int posX = -1;
        int posY = -1;

        public OptiReportViewer getViewer()
        {
            return viewer;
        }

        private ReportGenerator()
        {
            _gobalSettings = Utility.GetGobalSettings();
        }

        /// <summary>
        /// Each call builds a separate generator with its own viewer, connection and resolved DLL
        /// path; only what Utility caches is shared.
        /// </summary>
        public static ReportGenerator GetInstance()
        {
            return new ReportGenerator();
        }

        /// <summary>
        /// Write-only override of the configured connection string; while it is empty,
        /// SetConnection falls back to the global setting.
        /// </summary>
        public string ConnectionString
        {
            set { _connectionString = value; }
        }

        private void SetConnection()
        {
            try
            {
                //Set the connection only if it is not set already or if it is closed
                if (_connection == null || _connection.State == ConnectionState.Closed)
                {
                    if (string.IsNullOrEmpty(_connectionString))
                        _connectionString = _gobalSettings.ConnectionString;

                    _connection = new SqlConnection(_connectionString);
                    // GetDataSource closes and disposes the connection after every fill, so each
                    // query normally reaches this line and opens a fresh connection.
                    _connection.Open();
                }
            }
            catch (Exception ex)
            {
                throw new ApplicationException("ReportGenerator Exception : Unable to set the connection to the DB", ex);
            }
        }



        /// <summary>
        /// Returns -1, 1 or 0 for previous, next or close; the two flags disable the buttons that
        /// would step past either end of the caller's list.
        /// </summary>
        public int ShowReport(Hashtable parameters, string reportName, bool isFirstReport, bool isLastReport)
        {
            GetReports(parameters, reportName);

            if (viewer == null || !viewer.isInitialized)
            {
                initializeViewer();
            }
            viewer.crystalReportViewer1.ReportSource = _reportDocument;
            viewer.SetZoomLevelToPage();
            viewer.isFirstReport(isFirstReport);
            viewer.isLastReport(isLastReport);



            if (posX > -1 && posY > -1)
            {
                viewer.SetDesktopLocation(posX, posY);
            }

            // Blocks until a button hides the window; hiding sets a DialogResult in the viewer,
            // which ends the modal loop.
            viewer.ShowDialog();


            // Detached before the document is closed, so the viewer is not left pointing at a
            // closed report between calls.
            viewer.crystalReportViewer1.ReportSource = null;

            _reportDocument.Close();
            _reportDocument = null;

            posX = viewer.Location.X;
            posY = viewer.Location.Y;

            viewer.isInitialized = true;
            return viewer.buttonClicked;

        }


        /// <summary>
        /// printParms must hold Copies (text that parses as an int), Collate and Orientation as
        /// bool (true is landscape), PrinterName, Duplex as a PrinterDuplex and PaperSize as a
        /// System.Drawing.Printing.PaperSize. A missing key or a wrong type throws before
        /// PrintToPrinter.
        /// </summary>
        public bool PrintReport(Hashtable parameters, string reportName, Hashtable printParms)
        {
            //Get the report
            GetReports(parameters, reportName);

            int copies = int.Parse(printParms["Copies"].ToString());
            bool collate = (bool)printParms["Collate"];

            // Get Printer Name
            _reportDocument.PrintOptions.PrinterName = printParms["PrinterName"].ToString();
            _reportDocument.PrintOptions.PaperOrientation = GetPaperOrienation((bool)printParms["Orientation"]);
            _reportDocument.PrintOptions.PrinterDuplex = (PrinterDuplex)printParms["Duplex"];
            _reportDocument.PrintOptions.PaperSize = GetPaperSize((System.Drawing.Printing.PaperSize)printParms["PaperSize"]);

            // A start and end page of 0 prints every page.
            _reportDocument.PrintToPrinter(copies, collate, 0, 0);
            //Close the report
            _reportDocument.Close();
            return true;
        }

        /// <summary>
        /// The document is also kept in _reportDocument for ShowReport and PrintReport. A name
        /// unknown to Utility fails with an ApplicationException before any DLL or database work.
        /// </summary>
        public ReportDocument GetReports(Hashtable parameters, string reportName)
        {
            _reportDocument = new ReportDocument();
            StringBuilder errorList = new StringBuilder();
            try
            {
                _reportSettings = Utility.GetReportSettings(reportName);

                if (_reportSettings == null)
                    throw new ApplicationException("Report settings not found/incorrect for "+reportName);

                // Kept on the instance because ValidateInputParameter and SetParameters read the
                // caller's values from this field, not from arguments.
                _parameters = parameters;
                //Validate the input parameters
                if (_gobalSettings.ValidateParameters == "true" && !ValidateInputParameter(ref errorList))
                {
                    throw new ApplicationException("ReportGenerator Exception : " + errorList.ToString());
                }

                //Load the report
                _reportDocument = Assembly.LoadFile(
                    GetRptDllPath()).CreateInstance(_reportSettings.Class)
                    as ReportDocument;
                
                //Load the data
                if (dataSource == null)
                    dataSource = GetDataSource(_reportSettings);

                // A DataSet passed in through the public SetDataSource replaces the query for one
                // report only; clearing it here makes the next report query the database again.
                SetDataSource(_reportDocument, ref dataSource);
                dataSource = null;

                //Now configure the subreports
                ConfigureReport(_reportDocument);
            }
            catch (Exception)
            {
                throw;
            }
            return _reportDocument;
        }

        public void SetDataSource(DataSet datasource)
        {
            dataSource = datasource;
        }

        /// <summary>
        /// Loads the BatchSummary report and attaches it to the viewer without showing it, so the
        /// report engine and viewer are set up before the first real request.
        /// </summary>
        public bool InitializeReporting()
        {
            //Hack to create the first report so as to avoid crystal report thick client which 
            //crashes the application running as a WebService (IIS);
            //The ProdunctionRunID is not a valid parameter and it is not going to be used anywhere
            Hashtable parameters = new Hashtable();
            parameters.Add("ProductionRunID", 0);
            GetReports(parameters, "BatchSummary");

            if (viewer == null || !viewer.isInitialized)
            {
                initializeViewer();
            }
          

            viewer.crystalReportViewer1.ReportSource = _reportDocument;
            viewer.crystalReportViewer1.Zoom(1);
            return true;

        }


        /// <summary>
        /// The toolbar is reached by position: Controls[3] is cast to ToolStrip, so a viewer with a
        /// different child order throws InvalidCastException here.
        /// </summary>
        private void initializeViewer()
        {
            viewer = new OptiReportViewer();
            viewer.crystalReportViewer1.ShowRefreshButton = false;
            viewer.crystalReportViewer1.ShowCloseButton = false;
            viewer.crystalReportViewer1.ShowGroupTreeButton = false;
            ToolStrip toolStrip = (ToolStrip)viewer.crystalReportViewer1.Controls[3];
            toolStrip.Items[toolStrip.Items.Count - 1].Visible = false; //Hides the "Close Report" button
        }

        /// <summary>
        /// A single result table is bound directly; several result tables are bound as the whole
        /// DataSet.
        /// </summary>
        private void SetDataSource(ReportDocument reportDocument, ref DataSet dataSource)
        {
            if (dataSource.Tables.Count == 1)
            {
                reportDocument.SetDataSource(dataSource.Tables[0]);
            }
            else
            {
                reportDocument.SetDataSource(dataSource);
            }
        }

        /// <summary>
        /// Only checks that names are present. Example: settings list A and B, caller supplies only
        /// A; the method returns false and the text reads "The following parameters B ,has to be
        /// supplied for the report X". The text is also built on success, but only used on failure.
        /// </summary>
        private bool ValidateInputParameter(ref StringBuilder errorList)
        {
            bool isValid = true;
            errorList.Append("The following parameters ");
            // Validate the parameters
                foreach (Parameter param in _reportSettings.Parameters)
                {
                    if (!_parameters.ContainsKey(param.name))
                    {
                        errorList.Append(param.name + " ,");
                        isValid = false;
                    }
                }
            errorList.Append("has to be supplied for the report " + _reportSettings.Name);
            return isValid;
        }

        /// <summary>
        /// Subreports are matched by position to names in the main report's SubReports list: the
        /// first subreport gets the first name, and so on. Each subreport runs its own query with
        /// the caller's parameters, but its command type still comes from the main report through
        /// GetCommandType.
        /// </summary>
        private void ConfigureReport(ReportDocument reportDocument)
        {
            if (reportDocument.Subreports.Count > 0)
            {
                int count = 0;
                foreach (ReportDocument report in reportDocument.Subreports)
                {
                    Report subReportSettings = Utility.GetReportSettings(_reportSettings.SubReports[count]);
                    count++;
                    DataSet subDataSource = GetDataSource(subReportSettings);
                    SetDataSource(report, ref subDataSource);
                }
            }
        }

        //Loads the report
        private string GetRptDllPath()
        {
            //If the path has already been resolved then dont try again!
            if (string.IsNullOrEmpty(_currentDLLPath))
            {
                //The report path is either configured in the report settings
                //or in a glabal settings
                string dllPath = !string.IsNullOrEmpty(_reportSettings.RptDllPath) ? _reportSettings.RptDllPath : _gobalSettings.ReportDllPath;

                //Check if the dll's path is to be obtained relative to the directory
                //the application is running from 
                if (!dllPath.Contains("\\"))
                {
                    //Prefix with currently exuecuting dir
                    _currentDLLPath = Application.StartupPath + "\\" + dllPath;
                }
                else
                {
                    // A path that already contains a backslash is used unchanged; a bare name such
                    // as Reports.dll gets the startup folder prefixed.
                    _currentDLLPath = dllPath;
                }
            }
            // Resolved once per instance, so every later report on this generator gets the first
            // resolved path, even if its settings name another DLL.
            return _currentDLLPath;
        }

        /// <summary>
        /// Order matters: the connection must be open before SetCommand attaches it, and the
        /// command must exist before SetParameters adds to it. The finally block closes and
        /// disposes the connection whether or not the fill succeeded.
        /// </summary>
        private DataSet GetDataSource(Report settings)
        {
            try
            {
                SetConnection();

                DataSet dataset = new DataSet();

                SetCommand(settings);
                SetParameters(settings);
                SqlDataAdapter adapter = new SqlDataAdapter(command);
                adapter.Fill(dataset);

                ConfigureTableNames(ref dataset);
                

                return dataset;
            }
            catch (Exception ex)
            {
                Debug.Write(ex.Message);
                throw;
            }
            finally
            {
                _connection.Close();
                _connection.Dispose();
            }
        }

        private void ConfigureTableNames(ref DataSet ds)
        {
        }

        /// <summary>
        /// When the report has configured parameters and UseConfigParameter is exactly "true", the
        /// configured values are sent and the caller's table is ignored. Otherwise only caller keys
        /// found in the configured list are sent. A null caller value fails on ToString and
        /// surfaces as this method's ApplicationException.
        /// </summary>
        private void SetParameters(Report settings)
        {
            try
            {
                if (settings.Parameters.Count > 0 && settings.UseConfigParameter == "true")
                {
                    foreach (Parameter param in settings.Parameters)
                    {
                        CreateParameter(param.name, param.value);
                    }
                }
                else
                {
                    command.Parameters.Clear();
                    foreach (DictionaryEntry de in _parameters)
                    {
                        //The requested parameter exists in the counfig file
                        //so add it to the parameter collection
                        if (settings.Parameters.Contains(de.Key.ToString()))
                        {
                            CreateParameter((string)de.Key, de.Value.ToString());
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw new ApplicationException("ReportGenerator Exception : Unable to set the parameter for the command object", ex);
            }
        }

        /// <summary>
        /// Every parameter goes out as DbType.String with its text value, so numbers and dates
        /// reach the query as strings.
        /// </summary>
        private void CreateParameter(string parameterName, string parameterValue)
        {
            SqlParameter p = new SqlParameter();
            p.DbType = DbType.String;
            p.Value = parameterValue;
            p.ParameterName = parameterName;
            command.Parameters.Add(p);

        }

        /// <summary>
        /// The timeout is in seconds, 100 when the setting is empty. Text that Convert.ToInt32
        /// rejects, or a bad command type, surfaces wrapped in this method's ApplicationException.
        /// </summary>
        private void SetCommand(Report settings)
        {
            try
            {
                command = new SqlCommand();
                command.CommandType = GetCommandType();
                command.CommandText = settings.CommandString;
                command.Connection = _connection;
                //Set the timeout value.Default it at 100 secs, that should do the trick
                command.CommandTimeout = string.IsNullOrEmpty(_gobalSettings.ConnectionTimeOut) ? 100 : Convert.ToInt32(_gobalSettings.ConnectionTimeOut);
            }
            catch (Exception ex)
            {
                throw new ApplicationException("ReportGenerator Exception : Unable to created the command object", ex);
            }
        }

        /// <summary>
        /// Parses the main report's CommandType text case-sensitively against the enum names, such
        /// as "StoredProcedure" or "Text".
        /// </summary>
        private CommandType GetCommandType()
        {
            CommandType cmdType;
            try
            {
               cmdType = (CommandType)Enum.Parse(typeof(CommandType), _reportSettings.CommandType);
            }
            catch (Exception ex)
            {
                throw new ApplicationException("ReportGenerator Exception : Invalid CommandType in  the report settings", ex);
            }

            return cmdType;
        }

        /// <summary>
        /// Matches by name: a printer paper named "A4" maps to the Crystal value named PaperA4. The
        /// comparison is case-sensitive, and anything without a match falls back to
        /// DefaultPaperSize.
        /// </summary>
        private PaperSize GetPaperSize(System.Drawing.Printing.PaperSize pSize)
        {
            foreach (PaperSize cPSize in Enum.GetValues(typeof(PaperSize)))
            {
                if (string.Compare(Enum.GetName(typeof(PaperSize), cPSize), "Paper" + pSize.PaperName) == 0)
                    return cPSize;
            }
            return PaperSize.DefaultPaperSize;
        }

        private PaperOrientation GetPaperOrienation(bool isLandscape)
        {
            if (isLandscape)
                return PaperOrientation.Landscape;
            else
                return PaperOrientation.Portrait;
        }

        /// <summary>
        /// Reads the configuration file anew, not Utility's cache, so reports added since the cache
        /// was built are listed too.
        /// </summary>
        public ArrayList GetAllReportNames()
        {
            ArrayList reportNames = new ArrayList();
            foreach (Report report in Utility.GetSettings().Reports)
            {
                reportNames.Add(report.Name);
            }
            return reportNames;
        }
   }
}
