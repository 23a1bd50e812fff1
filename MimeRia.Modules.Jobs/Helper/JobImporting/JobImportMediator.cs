/*
 * Runs a whole import from a selected tree node. A file dialog collects one or more files;
 * multiple files are allowed only when the node is a multiple selection. The node is then locked,
 * and each file goes through a single shared ImportMultipleMaterialLists. MLX files are first
 * converted to PMD through an adapter. Errors are reported per file and the loop goes on, the last
 * directory used is saved to config after every file, and the lock is released at the end. Entity
 * must be set before Import.
 */
using System;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Modules.Jobs.Interface.Services;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using MimeRia.Modules.Jobs.Adapters;
using System.IO;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class JobImportMediator 
    {
        private const String errMsg = " is not a valid file format. Import cannot be completed.";

        PSJBase _node;
        IJobDataService _jobservice;
        IWorkflowService workflowService;
        RenvoRaConfigService cutConfigService;
        bool _multiSelection;
        MLXPMDAdapter adapter;
        JobCollection jc;

        IiLevelMessageBoxService messageBoxService;
        private JobsWorkItem jobsWorkItem;

        /// <summary>
        /// Each mediator gets its own JobCollection, which collects the jobs imported through it.
        /// </summary>
        protected JobImportMediator()
        {
            jc = new JobCollection();
        }

        public static JobImportMediator GetInstance()
        {
            return new JobImportMediator();
        }

        public JobCollection Jobs
        {
            get { return jc; }
        }
        
        public IiLevelMessageBoxService MessageBoxService
        {
            set { this.messageBoxService = value; }
        }       

        public PSJBase Entity
        {
            set
            {
                _node = value;
                // A multiple-selection node turns on multi-file selection and one new job per
                // file.
                _multiSelection = (_node.NodeType == PSJNodeType.MultipleSelection) ? true : false;
            }

            get
            { 
                return _node;
            }
        }

        public IJobDataService JobService
        {
            get { return _jobservice; }
            set { _jobservice = value; }
        }

        /// <summary>
        /// The attribute lets the CompositeUI object builder inject the service; an instance made
        /// with GetInstance gets it only through this setter.
        /// </summary>
        [ServiceDependency]
        public IWorkflowService WorkflowService
        {
            set { this.workflowService = value; }
            get { return this.workflowService; }
        }

        public JobsWorkItem JobsWorkItem
        {
            get { return this.jobsWorkItem; }
            set { this.jobsWorkItem = value; }
        }

        public bool MultiSelection
        {
            get { return _multiSelection; }
        }

        public RenvoRaConfigService CutService
        {
            get { return cutConfigService; }
            set { cutConfigService = value; }
        }

        #region IJobImport Members

        public void Import()
        {
            OpenDesignDrawingFile odd = OpenDesignDrawingFile.GetInstance();
            odd.ConfigService = cutConfigService;

            string[] fileNames = null;
            // If the dialog is cancelled, the method returns before any lock is taken.
            if (!odd.Open(out fileNames, _multiSelection))
            {
                return;
            }
            // One importer is used for all files and shares jc, so every imported job ends up in
            // Jobs.
            ImportMultipleMaterialLists imml = new ImportMultipleMaterialLists();

            imml.Node = _node;
            imml.JobsWorkItem = this.JobsWorkItem;
            imml.JobService = _jobservice;
            imml.WorkflowService = workflowService;
            imml.MessageBoxService = messageBoxService;
            imml.ConfigService = cutConfigService;
            imml.Jobs = jc;
            JobPersistenceManager jpm = new JobPersistenceManager();
            // The lock covers the whole batch; if it cannot be taken, the message is shown and no
            // file is imported.
            OptifabLock opLock = jpm.GetLock(_node);
            if (!opLock.Success)
            {
                this.messageBoxService.ShowDialog(opLock.Message, Infrastructure.Interface.Constants.DisplayOption.OK, "Import Job");
                return;

            }
            try
            {
                foreach (string file in fileNames)
                {
                    // Each file has its own try, so a failing file shows a message and the loop
                    // continues.
                    try
                    {

                        imml.ImportAFileStrategy(GetPMDFilePath(file), _multiSelection);

                        // Once an MLX conversion has created the adapter, its exporter's
                        // CleanUpFile runs after each successful file.
                        if (adapter != null)
                        {
                            adapter.Exporter.CleanUpFile();
                        }
                    }
                    catch (FormatException)
                    {
                        string fileName = Path.GetFileNameWithoutExtension(file);
                        messageBoxService.ShowDialog(fileName + "  is not a valid file format. Import cannot be completed", Infrastructure.Interface.Constants.DisplayOption.OK, "Import Job");
                    }
                    catch (IndexOutOfRangeException)
                    {
                        string fileName = Path.GetFileNameWithoutExtension(file);
                        messageBoxService.ShowDialog(fileName + "  is not a valid file format. Import cannot be completed", Infrastructure.Interface.Constants.DisplayOption.OK, "Import Job");
                    }
                    catch (Exception exc)
                    {
                        // GetImportType's message begins with a space, so this reads as "plan is
                        // not a valid file format..." for a file named plan.pmd.
                        string fileName = Path.GetFileNameWithoutExtension(file);
                        messageBoxService.ShowDialog(fileName + exc.Message, Infrastructure.Interface.Constants.DisplayOption.OK, "Import Job");
                    }
                    // Saved after every file, even a failed one, so the next dialog can start
                    // there when directory restore is on.
                    string currDir = System.IO.Directory.GetParent(file).FullName;
                    cutConfigService.GetConfigValue(Infrastructure.Interface.Constants.Configs.OpenDesignDrawingCurrentDirectory.Name).NewValue = currDir;
                    cutConfigService.SaveAllConfigs();

                }
            }
            finally
            {
                // Releases the lock in finally, whether the loop ends normally or throws.
                if (opLock.Success)
                    jpm.ReleaseLock(_node, opLock);
            }

        }

        
        private string GetPMDFilePath(string filePath)
        {
            string pmdFilePath = filePath;
            // The check is case-insensitive, so "plan.mlx" is converted and the PMD path is
            // returned; other files pass through unchanged.
            if (Path.GetExtension(filePath).ToUpper() == ".MLX")
            {
                adapter = new MLXPMDAdapter();
                pmdFilePath = adapter.ConvertToPMD(filePath);
            }

            return pmdFilePath;
        }

        #endregion
    }
}
