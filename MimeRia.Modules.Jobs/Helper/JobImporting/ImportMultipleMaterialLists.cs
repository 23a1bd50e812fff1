/*
 * Imports one design drawing file into a job after the user confirms it in a dialog. The caller
 * must set Node, JobsWorkItem and the services and Jobs before calling ImportAFileStrategy.
 * VerifyImportFile picks the import type from the file extension and stores it in ImportType, and
 * the drawing loader then reads that value. The loaded rows are shown in ImportJobView beside the
 * job properties. On OK, the job header values are appended to the drawing XML, the job's
 * processes are sent with it to the job service, and the reloaded job is added to Jobs. Node's
 * Description holds the job name while the dialog and import run.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.JalriTo;
using JobLocation = MimeRia.Infrastructure.Interface.BusinessEntities.JobLocation;
using WorkflowJobGroup = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobGroup;
using WorkflowJobType = MimeRia.Infrastructure.Interface.BusinessEntities.WorkflowJobType;
using OutfeedOptimization = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using System;
using System.Data;
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;
using System.Xml;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class ImportMultipleMaterialLists
    {
        /// <summary>
        /// Message suffix thrown by GetImportType; the mediator puts the file name in front of it.
        /// </summary>
        private const String errMsg = " is not a valid file format. Import cannot be completed.";

        /// <summary>
        /// Set by VerifyImportFile and read when the drawing loader is configured, so verification
        /// must run first in each call.
        /// </summary>
        private IMPORT_TYPE ImportType;
        /// <summary>
        /// Becomes true only after the user confirms the dialog and is cleared after the import
        /// attempt, so it gates the import step.
        /// </summary>
        private bool OKtoImport = false;

        private IiLevelMessageBoxService messageBoxService;
        private JobCollection jc;
        private IJobDataService _jobService;
        private IWorkflowService workflowService;
        private PSJBase _node;
        private RenvoRaConfigService configService;

        private Modules.Jobs.JobsWorkItem jobsWorkItem;


        public RenvoRaConfigService ConfigService
        {
            set { configService = value; }
        }

        public IiLevelMessageBoxService MessageBoxService
        {
            set { messageBoxService = value; }
        }

        public JobCollection Jobs
        {
            get { return jc; }
            set { jc = value; }
        }

        public IJobDataService JobService
        {
            get { return _jobService; }
            set { _jobService = value; }
        }

        public IWorkflowService WorkflowService
        {
            get { return workflowService; }
            set { workflowService = value; }
        }

        public Modules.Jobs.JobsWorkItem JobsWorkItem
        {
            get { return jobsWorkItem; }
            set { jobsWorkItem = value; }
        }
        public PSJBase Node
        {
            get { return _node; }
            set { _node = value; }
        }


        public ImportMultipleMaterialLists()
        {
        }

        /// <summary>
        /// Returns a fresh instance each time; no state is shared between instances.
        /// </summary>
        public static ImportMultipleMaterialLists GetInstance()
        {
            return new ImportMultipleMaterialLists();
        }

        /// <summary>
        /// When mAllowMultipleImports is true, a new scheduled job is created for the file;
        /// otherwise the selected node itself is the job. The method returns quietly if the file
        /// fails verification or the user cancels.
        /// </summary>
        public void ImportAFileStrategy(string file, bool mAllowMultipleImports)
        {
            if (VerifyImportFile(file))
            {
                Job job = null;
                // Saved because _node.Description is overwritten with the job name during the
                // dialog and import, and it is put back after the import attempt.
                string origDescription = _node.Description;
                string jobName = string.Empty;

                ImportADesignDrawing importDrawing = ImportADesignDrawing.GetInstance();
                importDrawing.DrawingImportType = this.ImportType;
                importDrawing.DrawingFilename = file;
                if (importDrawing.LoadDesignDrawingIntoCompressedTable())
                {
                    
                    // Reuses the view registered under the ID "ImportJobView" in the work item's
                    // smart parts.
                    ImportJobView view = JobsWorkItem.SmartParts.Get<ImportJobView>("ImportJobView");
                    
                    ImportJobViewPresenter presenter = new ImportJobViewPresenter();
                    presenter.View = view;

                    view.OnImportOK += new ImportOK(presenter.OKHandler);

                    presenter.Title = "Verify Correct Material List Import";
                    presenter.FileName = importDrawing.DrawingFilename;
                    presenter.GridSource = importDrawing.CompressedDataTable;
                    //sort the length column by decimal value
                    presenter.View.ultraGrid1.Rows.Band.SortedColumns.Clear();
                    // PlotLabel is shown ascending, and LengthDescription, which holds foot-inch
                    // text, sorts through LengthColumnComparer rather than by plain string order.
                    presenter.View.ultraGrid1.Rows.Band.Columns["PlotLabel"].SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending;
                    presenter.View.ultraGrid1.Rows.Band.Columns["LengthDescription"].SortComparer = new Infrastructure.Library.LengthColumnComparer();
                    // Fills LengthDescription from decimalLength before the dialog shows the grid.
                    SycnDecimalLength(presenter.GridSource);
                    if (mAllowMultipleImports)
                    {
                        // The job name is the file name without its extension, for example "House
                        // A" for "C:\plans\House A.pmd", and is then made unique through
                        // JobEntity.GetUniqueName with the node's ChildID.
                        jobName = Path.GetFileNameWithoutExtension(importDrawing.DrawingFilename);
                      
                        job = new Job();
                        job.CreationDate = DateTime.Now;
                        job.JobName = JobEntity.GetUniqueName(jobName, _node.ChildID.ToString(), Config.Dsn);
                        // Outfeed optimization is off, and group, type and location names come
                        // from the default config values.
                        job.OutfeedOptimization = OutfeedOptimization.No;
                        job.JobGroup = new WorkflowJobGroup();
                        job.JobGroup.JobGroupName = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.DefaultJobGroup.Name).NewValue.ToString();
                        job.WorkflowJobType = new WorkflowJobType();
                        job.WorkflowJobType.JobTypeName = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.DefaultJobType.Name).NewValue.ToString();
                        job.JobLocation = new JobLocation();
                        job.JobLocation.JobLocationName = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.DefaultJobLocation.Name).NewValue.ToString();
                        job.Notes = string.Empty;
                        job.Status = Infrastructure.Interface.BusinessEntities.Constants.Status.New;
                        // The node shows the new job's name while the dialog is open.
                        _node.Description = job.JobName;
                        // Fills the ship date and schedules the job against its workflow
                        // processes; InvalidShipmentDateException leaves this method.
                        job = ScheduleJob(job);
                    }
                    else
                    {
                        // In single-import mode the node must be a Job; any other node type fails
                        // the cast with InvalidCastException.
                        job = (Job)_node;
                    }
                    view.JobProperty.PopulateData(job);
                    presenter.Job = job;
                    view.EnableJobProperties();
                    
                    (view).ShowDialog();
                    // On cancel nothing is written, and the caller moves on to the next file.
                    if (!presenter.OK)
                    {
                        return;//stopping here to continue new file
                    }
                    // Copies any edits the user made in the property controls back into the job.
                    view.JobProperty.PopulateDataFromControl(job);
                    _node.Description = job.JobName;
                    
                    OKtoImport = presenter.OK;
                }
                // If the drawing did not load, the flag is still false here and no import happens.
                if (OKtoImport)
                {
                    // The job header values must be in the XML before it is passed to the job
                    // service.
                    AddJobInformation(job, importDrawing.UnCompressedXmlDataSet.XmlDataDoc);

                    CutConfigValue ccv = configService.GetConfigValue(Infrastructure.Interface.Constants.Configs.ImportReconcileReport.Name);
                    // A blank setting falls back to the default; Boolean.Parse accepts only "true"
                    // or "false" (any case) and throws FormatException otherwise.
                    if (ccv.NewValue == null || ccv.NewValue.Trim().Length == 0)
                    {
                        ccv.NewValue = ccv.NewDefaultValue;
                    }

                    if (Boolean.Parse(ccv.NewValue))
                    {
                        //Reconcile report house cleaning
                        ImportReconcileReport.GetInstance().CreateReport(job.JobName);
                    }


                    // Each JobProcess becomes a ProcessEntity carrying its dates, template ID,
                    // process ID and status ID for the import call.
                    List<ProcessEntity> processes = new List<ProcessEntity>();
                    foreach (JobProcess jp in (List<JobProcess>)job.JobProcessCollection)
                    {

                        ProcessEntity p = new ProcessEntity();

                        p.StartDate = jp.StartDate;
                        p.EndDate = jp.EndDate;

                        p.TemplateId = jp.TemplateWorkflowProcessID;
                        p.JobProcessId = jp.JobProcessID;
                        p.StatusId = jp.ProcessStatus.ProcessStatusID;

                        processes.Add(p);

                    }

                    JobImportResult importReport;

                    // Sends the processes, the node and the drawing XML to the service; on success
                    // importReport carries the new identifiers.
                    UpdateResult importResult = _jobService.Import(processes, (PSJBase)_node, importDrawing.UnCompressedXmlDataSet.XmlDataDoc, out importReport);
                    if (!importResult.Result)
                    {
                        // On failure only the service message is shown, and no job is added to
                        // Jobs.
                        messageBoxService.ShowDialog(importResult.Message, DisplayOption.OK, "Job Manager");
                    }
                    else
                    {
                        // Copies the stored identifiers onto the job so that a PSJData key can be
                        // built for reloading it.
                        job.UID = importReport.Uid;
                        job.ParentID = importReport.ParentId;
                        job.ChildID = importReport.ChildId;
                        job.ParentVersion = importReport.ParentVersion;
                        job.Version = importReport.Version;
                        job.Description = importReport.Description;

                        PSJData d = new PSJData();
                        d.Description = job.JobName;
                        d.UID = job.UID;
                        d.ParentID = job.ParentID;
                        d.Version = job.Version;
                        d.NodeType = PSJNodeType.Job;
                        d.PrimaryKey = job.ChildID;

                        // The job reloaded from the service, not the local copy, is what goes into
                        // Jobs.
                        job = _jobService.GetJob(d);
                        jc.Add(job);
                    }
                    
                    // Rolls the dataset back to the state accepted at the start of
                    // AddJobInformation.
                    importDrawing.UnCompressedXmlDataSet.XmlDataDoc.DataSet.RejectChanges();
                    // Restores the node text saved at the start, whether the service call
                    // succeeded or not.
                    _node.Description = origDescription;
                    OKtoImport = false;
                }
            }
        }

        private Job ScheduleJob(Job job )
        {
            // The workflow processes for the job's group and type determine the default ship date
            // and are then used for scheduling.
            WorkflowProcessCollection processes = workflowService.GetWorkflowProcesses(job.JobGroup, job.WorkflowJobType);
            job.ShipDate = workflowService.GetDefaultShipmentDate(processes);
            try
            {
                job = workflowService.ScheduleJob(job, processes);
            }
            catch (InvalidShipmentDateException)
            {
                // Rethrown unchanged, so the shipment-date error reaches the caller of
                // ImportAFileStrategy.
                throw;
            }
            return job;
        }

        /// <summary>
        /// Needs at least one materialListHeader element; with none, headers[0] is null and the
        /// first insert throws. Eight elements are appended to the end of the first header in the
        /// order written.
        /// </summary>
        public void AddJobInformation(Job job, XmlDataDocument xmlDataDocument)
        {

            // Marks the current dataset state as the baseline that RejectChanges returns to after
            // the import.
            xmlDataDocument.DataSet.AcceptChanges();

            XmlNodeList headers = xmlDataDocument.GetElementsByTagName("materialListHeader");
            XmlNode header = headers[0];

            InsertElement(header, xmlDataDocument, "status", job.Status.ToString());
            InsertElement(header, xmlDataDocument, "outfeedOpt", EntityHelper.ConvertToOpfeedOptimization(job.OutfeedOptimization));
            InsertElement(header, xmlDataDocument, "shipmentDate", job.ShipDate.ToString());
            InsertElement(header, xmlDataDocument, "notes", job.Notes);
            InsertElement(header, xmlDataDocument, "altNo", job.JobNumber);
            InsertElement(header, xmlDataDocument, "Workflow_Group_Id", job.JobGroup.JobGroupId.ToString());
            InsertElement(header, xmlDataDocument, "Workflow_Job_Type_Id", job.WorkflowJobType.JobTypeId.ToString());
            InsertElement(header, xmlDataDocument, "Workflow_Job_Location_Id", job.JobLocation.JobLocationId.ToString());
           
        }

        private static void InsertElement(XmlNode header,
                                          XmlDataDocument xmlDataDocument,
                                          string tagName,
                                          string content)
        {
            // XmlNode.InsertAfter with a null reference node inserts at the start, so an empty
            // header still gets the element, and otherwise each one goes after the last child.
            XmlElement xmlElement = xmlDataDocument.CreateElement(tagName);
            xmlElement.InnerText = content;
            header.InsertAfter(xmlElement, header.LastChild);
        }

        /// <summary>
        /// OpenRead throws if the file is missing or cannot be read. The extension is the text
        /// after the last '.' anywhere in the path, for example "PMD" for "C:\jobs\plan.pmd", and
        /// it is upper-cased before the lookup.
        /// </summary>
        public bool VerifyImportFile(String File)
        {
            char[] splitter = { '.' };
            //Split off the file extension if there
            FileInfo f = new FileInfo(File);
            FileStream fs = f.OpenRead();
            if (fs != null)
            {
                try
                {
                    String[] filename = File.Split(splitter);
                    String ext = filename[filename.Length - 1];
                    // An unknown extension makes GetImportType throw. That exception goes on to
                    // the caller, which reports the file as not a valid file format.
                    ImportType = GetImportType(ext.ToUpper());
                    if (ImportType == null)
                        return false;
                }
                finally
                {
                    // The stream is closed even when GetImportType throws.
                    fs.Close();
                }
                return true;
            }
            return true;
        }

        /** 
 * Return the import type based on user provided file extension.
 * <p>
 * @param Ext		User provided file extension to match import type.
 * @return		Returns matching Import type.
 */
        public IMPORT_TYPE GetImportType(String Ext)
        {
            // The upper-case extension is mapped through the application config to an import type
            // ID, which MatchStr then finds; a null result raises errMsg.
            IMPORT_TYPE R = IMPORT_TYPE.MatchStr(AppConfig.GetInstance().ImportFileExtensions.Get(Ext));
            if (R == null)
                throw new Exception(errMsg);

            return R;
        }


        /// <summary>
        /// decimalLength is read in millimetres with invariant culture, converted to inches and
        /// formatted as feet, inches and sixteenths; for example 304.8 mm becomes 12 inches before
        /// formatting.
        /// </summary>
        private void SycnDecimalLength(DataTable dt)
        {
            foreach (DataRow dr in dt.Rows)
            {
                decimal length = Convert.ToDecimal(dr["decimalLength"], System.Globalization.CultureInfo.InvariantCulture);
                dr["LengthDescription"] = Infrastructure.bribeLioSharedServices.UOM.StringDimenConvert.GetInstance().
                                                                          FormatInchesToFootInchSixteenths(Infrastructure.bribeLioSharedServices.UOM.UnitConversion.GetInstance().
                                                                          Convert((double)length, Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name, Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Name).ToString());

            }
        }
    }
}
