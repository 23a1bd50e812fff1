/*
 * Loads production-run, job and product data for the report screens. It also shows or prints named
 * reports through the shared ReportGenerator instance, setting that instance's connection string
 * to the configured DSN before each use. The constructor starts a background worker that
 * initializes reporting. GetProductList must run before GetProductionRunListByProduct, because it
 * builds the product-to-run table that method reads. Show and print requests are packed into an
 * ArrayList in a fixed slot order and passed to launchReports or printReports, mostly on a new
 * foreground STA thread. The print paths read printer settings from a PrintDialog held in a field.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;
using System.Threading;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.UIElements; 

using MimeRia.Infrastructure.Interface;

using MimeRia.Infrastructure.Interface.BusinessEntities;

using ReportingFramework;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;

namespace MimeRia.Modules.Reports.Services
{
    public class ReportsService : Infrastructure.Library.Services.bribeLioBusinessService
    {
        /// <summary>
        /// Callback types that travel inside the thread parameter lists; DELEGATE_LaunchReport
        /// matches LaunchReport, whose int result is the step to the next report.
        /// </summary>
        delegate void DELEGATE_CloseProgress();
        delegate int DELEGATE_LaunchReport(Hashtable parameters, String reportName, bool isFirst, bool isLast, bool hideProgress, DELEGATE_CloseProgress hideProgressDel);
        delegate void DELEGATE_UpdateProgress(int currentIndex, int totalIndex, String text);

        /// <summary>
        /// Started once by the constructor to run InitializeReporting off the calling thread.
        /// </summary>
        BackgroundWorker pBackGroundLoader;
        /// <summary>
        /// Replaced with a new DataManager by each data method that creates one.
        /// </summary>
        MimeRia.Infrastructure.JalriTo.DataManager pDataManager = null;
        /// <summary>
        /// Created by each print entry point; GetPrintParameters reads its settings, so it must be
        /// assigned before that call.
        /// </summary>
        private System.Windows.Forms.PrintDialog pDlgPrintReports;
        /// <summary>
        /// Maps product ID text to an ArrayList of ProductionRun objects; it is built by
        /// GetProductList and read by GetProductionRunListByProduct, so GetProductList must run
        /// first.
        /// </summary>
        private System.Collections.Hashtable productionRunHt;

        #region ctor
        public ReportsService()
        {
            pBackGroundLoader= new BackgroundWorker();
            pBackGroundLoader.WorkerSupportsCancellation = true;
            pBackGroundLoader.DoWork += new System.ComponentModel.DoWorkEventHandler(pBackGroundLoader_DoWork);
            // Runs pBackGroundLoader_DoWork on a worker thread, so construction does not wait for
            // reporting to initialize.
            pBackGroundLoader.RunWorkerAsync();
           
        }
        #endregion

        #region data Retrieval Methods
        public ProductionRunCollection GetProductionRunList()
        {
            pDataManager = new DataManager(MimeRia.Infrastructure.JalriTo.Config.Dsn);
            pDataManager.GetWorkOrderCollection();
            return pDataManager.GetProductionRunCollection();
        }

        public DataTable GetProductionRunListByProduct(string productID)
        {
            DataTable dtProdRun = new DataTable();
            dtProdRun.Columns.Add("ProductionRunID", System.Type.GetType("System.Int32"));
            dtProdRun.Columns.Add("ProductionRunName", System.Type.GetType("System.String"));
            dtProdRun.Columns.Add("ProductionDateTime", System.Type.GetType("System.DateTime"));
            dtProdRun.Columns.Add("ProductionRunStatus", System.Type.GetType("System.Int32"));

            // An unknown product ID gives a null list, and the table comes back with its four
            // columns but no rows.
            ArrayList list = (ArrayList)productionRunHt[productID];
            if (list != null)
            {
                foreach (ProductionRun pr in list)
                {
                    DataRow dr = dtProdRun.NewRow();
                    dr["ProductionRunID"] = pr.ProductionRunID;
                    dr["ProductionRunName"] = pr.ProductionRunName;
                    dr["ProductionDateTime"] = pr.ProductionDateTime.Value;
                    dr["ProductionRunStatus"] = pr.ProductionStatus.Value;
                    dtProdRun.Rows.Add(dr);
                }
            }

            return dtProdRun;
        }

        public JobEntityCollection GetJobList()
        {
            pDataManager = new DataManager(MimeRia.Infrastructure.JalriTo.Config.Dsn);
            JobEntityCollection jec = new JobEntityCollection("All", MimeRia.Infrastructure.JalriTo.Config.Dsn);
            // The cutoff is 100 × 365 = 36,500 days before now, slightly under a hundred calendar
            // years because leap days are not counted.
            jec.CutOffDate = DateTime.Now - new TimeSpan(100*365, 0, 0, 0);
            
            jec.PopulateDataForReport();
            return jec;
        }

        public DataTable GetJobsForProductionRun(string prodRun)
        {
           
            // Int32.Parse throws on text that is not a whole number; only the first result table
            // is returned.
            DataSet ds = StoredProcedures.usp_GetJobsByProductionRun(Int32.Parse(prodRun));
            return ds.Tables[0];
        }

        public DataTable GetProductList()
        {
          
            ArrayList productSet = new ArrayList();
            DataTable dataTable = new DataTable();
            // Columns added by name alone are typed as string.
            dataTable.Columns.Add("productID");
            dataTable.Columns.Add("description");

            // BeginLoadData suspends notifications and constraints while rows are added;
            // EndLoadData further down turns them back on.
            dataTable.BeginLoadData();

            pDataManager = new DataManager(MimeRia.Infrastructure.JalriTo.Config.Dsn);
          
            // SortDirection is set to Descending so that the most recent would appear first

            pDataManager.QueryCriteria.Clear();
            // Only runs whose ProductionStatus equals 2 are fetched.
            pDataManager.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.ProductionRun.Columns.ProductionStatus, 2);

            // The fetch path loads each run together with its work orders and their drop stagings,
            // which both loops below walk.
            ProductionRunCollection pc = pDataManager.GetProductionRunCollection(FetchPath.ProductionRun.WorkOrder.DropStaging).SortByProductionDateTime(OrmLib.SortDirection.Descending);
          
             //to get products for dropdown
            productionRunHt = new Hashtable();
            // First pass: one row for each distinct product ID across every drop staging, in the
            // order first met, so products from more recent runs come first; productSet tracks IDs
            // already added, and the run table is rebuilt from scratch on each call.
            foreach (ProductionRun pr in pc)
            {
                foreach (WorkOrder wo in pr.WorkOrders)
                {
                    foreach (DropStaging drop in wo.DropStagings)
                    {
                        if (!productSet.Contains(drop.ProductID))
                        {
                            DataRow dr = dataTable.NewRow();
                            dr["productID"] = drop.ProductID;
                            dr["description"] = drop.ProductDescription;
                            dataTable.Rows.Add(dr);
                            productSet.Add(drop.ProductID);
                        }
                          
                    }
                    
                }
                      
            }
            dataTable.EndLoadData();

            // to get all production run lists for a product
            foreach (ProductionRun pr in pc)
            {
                foreach (WorkOrder wo in pr.WorkOrders)
                {
                    foreach (DataRow dr2 in dataTable.Rows) 
                    {
                        // Every product gets a key, even with no matching run, so a later lookup
                        // for a listed product returns an empty list rather than null.
                        if (!productionRunHt.Contains(dr2["productID"].ToString()))
                        {
                            ArrayList list = new ArrayList();
                            productionRunHt.Add(dr2["productID"].ToString(), list);
                        }

                        ArrayList pList =(ArrayList) productionRunHt[dr2["productID"].ToString()];

                        // A run is filed under a product when one of its work order names contains
                        // the product description as a substring, and each run appears at most
                        // once per product; for example, a work order named "Widget Batch 7" files
                        // its run under a product described as "Widget".
                        if (wo.WorkOrderName.IndexOf(dr2["description"].ToString())!=-1 && !pList.Contains(pr))
                        {
                            pList.Add(pr);
                        }
                    }    
                }

            }

            return dataTable;
        }


        #endregion

        #region ReportingFrameworkMethods
        /// <summary>
        /// The same parameter table is used for every report; the thread is started and true is
        /// returned before any report is shown.
        /// </summary>
        public bool ShowReports(Hashtable parameters, ArrayList reportsToShow)
        {
            StartReportThread(BuildParameterArray(parameters, reportsToShow.Count), reportsToShow);
            return true;
        }

        /// <summary>
        /// The caller supplies one parameter Hashtable per report, matched by index.
        /// </summary>
        public bool ShowReports(ArrayList parameters, ArrayList reportsToShow)
        {
            
            StartReportThread(parameters, reportsToShow);
            return true;
        }


        public bool PrintReports(Hashtable parameters, ArrayList reportsToPrint)
        {
            pDlgPrintReports = new System.Windows.Forms.PrintDialog();
            pDlgPrintReports.PrinterSettings.DefaultPageSettings.Landscape = false;

            // An empty list prints nothing and opens no dialog.
            if (reportsToPrint.Count > 0)
            {
                // Only the first report's name decides orientation: a ProductionStats report in
                // first place switches the whole batch to landscape.
                if (reportsToPrint[0].ToString() == "ProductionStats")
                {
                    pDlgPrintReports.PrinterSettings.DefaultPageSettings.Landscape = true;
                }
                // Printing starts only if the user confirms the dialog; cancelling still returns
                // true.
                if (pDlgPrintReports.ShowDialog() == DialogResult.OK)
                {
                    // The report list is passed a second time as the names list.
                    StartPrintThread(BuildParameterArray(parameters, reportsToPrint.Count), reportsToPrint, reportsToPrint);
                }
            }
            return true;
        }

        public bool PrintReportsBypass(ArrayList parameters, ArrayList reportsToPrint, string printerName)
        {
            pDlgPrintReports = new System.Windows.Forms.PrintDialog();
            pDlgPrintReports.PrinterSettings.DefaultPageSettings.Landscape=false;

            // Without a name the PrintDialog's default printer settings stay in place; no dialog
            // is shown on this path.
            if (printerName != null)
            {
                pDlgPrintReports.PrinterSettings.PrinterName = printerName;
            }
           
            // Prints on the calling thread, so this returns only after the whole batch has been
            // handled.
            StartPrint(parameters, reportsToPrint, reportsToPrint);
            return true;
        }


        public bool PrintReports(ArrayList parameters, ArrayList reportsToPrint)
        {
            pDlgPrintReports = new System.Windows.Forms.PrintDialog();
            pDlgPrintReports.PrinterSettings.DefaultPageSettings.Landscape = false;
           // Unlike the Hashtable overload, this one shows the dialog even for an empty list and
           // always prints in portrait.
           if (pDlgPrintReports.ShowDialog() == DialogResult.OK)
           {
                StartPrintThread(parameters, reportsToPrint, reportsToPrint);
            }
            return true;
        }

        #region utilityMethods

        /// <summary>
        /// Adds the same Hashtable reference reportCount times, so every slot shares one table: for
        /// a table P and a count of 3 the result is [P, P, P], and a count of 0 gives an empty
        /// list.
        /// </summary>
        public ArrayList BuildParameterArray(Hashtable parms, int reportCount)
        {
            ArrayList parmsWrap = new ArrayList();
            // This looks inefficient, let's keep an eye on it.
            for (int i = 0; i < reportCount; i++)
            {
                parmsWrap.Add(parms);
            }

            return parmsWrap;
        }

        /// <summary>        
        /// Prints report requests on the calling thread.    
        /// </summary>        
        private void StartPrint(ArrayList parameters, ArrayList reportsToPrint, ArrayList reportNames)
        {

            
            // Slot order 0–5 (parameters, reports, names, print settings, progress update,
            // progress close) is the order printReports reads, so the two must change together.
            ArrayList thrdParms = new ArrayList();
            thrdParms.Add(parameters);
            thrdParms.Add(reportsToPrint);
            thrdParms.Add(reportNames);
            // Print settings are read now from pDlgPrintReports, which the calling entry point has
            // just set up.
            thrdParms.Add(GetPrintParameters());
            thrdParms.Add(new DELEGATE_UpdateProgress(this.UpdateProgress));
            thrdParms.Add(new DELEGATE_CloseProgress(this.CloseProgress));

          
            printReports(thrdParms);
            

        }

        /// <summary>        
        /// Instantiates a thread that will print report requests.    
        /// </summary>        
        private void StartPrintThread(ArrayList parameters, ArrayList reportsToPrint, ArrayList reportNames)
        {
            ArrayList thrdParms = new ArrayList();
            thrdParms.Add(parameters);
            thrdParms.Add(reportsToPrint);
            thrdParms.Add(reportNames);
            thrdParms.Add(GetPrintParameters());
            thrdParms.Add(new DELEGATE_UpdateProgress(this.UpdateProgress));
            thrdParms.Add(new DELEGATE_CloseProgress(this.CloseProgress));

            // Exceptions from printReports are swallowed here, after its finally block has already
            // called the close-progress delegate.
            Thread thrdPrintReport = new Thread(new ParameterizedThreadStart(delegate(Object o)
            {
                try
                {
                    this.printReports(o);
                }
                catch (System.Exception)
                {
                    // A failed report ends the batch; the progress display is already closed.
                }
            }));
            thrdPrintReport.Name = "PrintReportThread";
            // A foreground STA thread, so the process keeps running until printing ends.
            thrdPrintReport.SetApartmentState(ApartmentState.STA);
            thrdPrintReport.IsBackground = false;

            thrdPrintReport.Start(thrdParms);
        }

        private void StartReportThread(ArrayList parameters, ArrayList reportsToShow)
        {

            // Slots are 0 parameters, 1 report names, 2 LaunchReport delegate and 3 CloseProgress
            // delegate; launchReports reads them at these indices.
            ArrayList thrdParms = new ArrayList();
            thrdParms.Add(parameters);
            thrdParms.Add(reportsToShow);
            thrdParms.Add(new DELEGATE_LaunchReport(this.LaunchReport));
            thrdParms.Add(new DELEGATE_CloseProgress(this.CloseProgress));  

            // Unlike the print thread, exceptions on this thread are handled inside launchReports
            // itself.
            Thread thrdPrintReport = new Thread(new ParameterizedThreadStart(this.launchReports));
            thrdPrintReport.Name = "ShowReportThread";
            thrdPrintReport.SetApartmentState(ApartmentState.STA);
            thrdPrintReport.IsBackground = false;

            thrdPrintReport.Start(thrdParms);
        }

         /// <summary>
        /// Method that builds a Hashtable of printer parameters.   
        /// </summary>  
        private Hashtable GetPrintParameters()
        {
            Hashtable parms = new Hashtable();

            // The keys built here reach ReportGenerator.PrintReport as printParms.
            parms.Add("Collate", pDlgPrintReports.PrinterSettings.Collate);
            parms.Add("PrinterName", pDlgPrintReports.PrinterSettings.PrinterName);
            parms.Add("Copies", pDlgPrintReports.PrinterSettings.Copies);
            parms.Add("Duplex", pDlgPrintReports.PrinterSettings.Duplex);
            // Orientation holds the Landscape flag, so true means landscape.
            parms.Add("Orientation", pDlgPrintReports.PrinterSettings.DefaultPageSettings.Landscape);
            parms.Add("PaperSize", pDlgPrintReports.PrinterSettings.DefaultPageSettings.PaperSize);
            parms.Add("PaperSource", pDlgPrintReports.PrinterSettings.DefaultPageSettings.PaperSource);

            return parms;

        }

        private void launchReports(Object obj)
        {
            //  for each report, launch it
            bool hideProgress = true;
            try
            {
                obj = (ArrayList)obj;
                int retCode = -2;
                int index = 0;
                DELEGATE_LaunchReport showDel = (DELEGATE_LaunchReport)((ArrayList)obj)[2];
                DELEGATE_CloseProgress hideDel = (DELEGATE_CloseProgress)((ArrayList)obj)[3];

                ArrayList parameters = (ArrayList)((ArrayList)obj)[0];
                ArrayList reports = (ArrayList)((ArrayList)obj)[1];

                // Each ShowReport result is a relative step through the list: zero ends the loop,
                // and any other value moves index by that amount. With three reports, results of
                // 1, 1, -1 and 0 show reports 0, 1, 2 and 1, then stop.
                do
                {
                    retCode = LaunchReport((Hashtable)parameters[index], (String)reports[index], IsFirstReport(reports, index), IsLastReport(reports, index), hideProgress, hideDel);
                    // hideProgress is true on every pass, so the close-progress delegate runs
                    // before each report.
                    hideProgress = true;
                    if (retCode != 0)
                    {
                        index += retCode;
                    }
                } while (retCode != 0);

            }
            catch (System.Exception)
            {
                // Reached by a step outside the list, a wrong slot type or a failing report; the
                // progress display is closed and the thread ends.
                DELEGATE_CloseProgress hideDel = (DELEGATE_CloseProgress)((ArrayList)obj)[3];
                hideDel();
            }
        }

        private void printReports(Object obj)
        {
            ArrayList parameters = (ArrayList)((ArrayList)obj)[0];
            ArrayList reportsToPrint = (ArrayList)((ArrayList)obj)[1];
            ArrayList reportNames = (ArrayList)((ArrayList)obj)[2];
            Hashtable printParams = (Hashtable)((ArrayList)obj)[3];
            DELEGATE_UpdateProgress updateDel = (DELEGATE_UpdateProgress)((ArrayList)obj)[4];
            DELEGATE_CloseProgress hideDel = (DELEGATE_CloseProgress)((ArrayList)obj)[5];


            try
            {
                // Reports print one after another, each with the parameter table at the same
                // index, so parameters needs at least as many entries as reportsToPrint; a false
                // result from PrintReport does not stop the batch.
                for (int i = 0; i < reportsToPrint.Count; i++)
                {
                    PrintReport((Hashtable)parameters[i], reportsToPrint[i].ToString(), printParams);
                }
            }
            finally
            {
                // Runs whether or not every report printed without throwing.
                hideDel();
            }
        }

        private int LaunchReport(Hashtable parameters,
                                      string reportName,
                                      bool isFirst,
                                      bool isLast,
                                      bool hideProgress,
                                      DELEGATE_CloseProgress hideProgessDel)
        {
            // The singleton generator is shared with printing and with the background initializer;
            // its connection string is reset to the configured DSN on every call.
            ReportGenerator reportGenerator = ReportGenerator.GetInstance();
            setConnectString(reportGenerator);

            if (hideProgress)
            {
                hideProgessDel();
            }
            // launchReports adds this return value to its index.
            return reportGenerator.ShowReport(parameters, reportName, isFirst, isLast);
        }

        private bool PrintReport(Hashtable parameters, string reportName, Hashtable printParms)
        {
            ReportGenerator reportGenerator = ReportGenerator.GetInstance();
            setConnectString(reportGenerator);
            return reportGenerator.PrintReport(parameters, reportName, printParms);
        }
        

        /// <summary>
        /// True only for index 0; together with IsLastReport this tells ShowReport where it stands
        /// in the batch, and a single report is both first and last.
        /// </summary>
        private bool IsFirstReport(ArrayList thisArray, int index)
        {
            return index.Equals(0);
        }
        

        private bool IsLastReport(ArrayList thisArray, int index)
        {
            // With three reports, only index 2 is last.
            return index.Equals(thisArray.Count - 1);
        }

        private void setConnectString(ReportGenerator reportGen)
        {
            reportGen.ConnectionString = MimeRia.Infrastructure.JalriTo.Config.Dsn;
        }
       

        private void CloseProgress()
        {
            
        }

        private void UpdateProgress(int currentIndex, int totalIndex, String text)
        {
            
        }
        #endregion
        #endregion

        void pBackGroundLoader_DoWork(object sender, DoWorkEventArgs e)
        {
            BackgroundWorker worker = (BackgroundWorker)sender;

            // Cancellation is checked once, before initialization starts.
            if (!worker.CancellationPending )
            {
                // The connection string is set before InitializeReporting so that it runs against
                // the configured DSN.
                ReportGenerator reportGenerator = ReportGenerator.GetInstance();
                setConnectString(reportGenerator);
                
                reportGenerator.InitializeReporting();
                
            }
           
        }
       
   }
}
