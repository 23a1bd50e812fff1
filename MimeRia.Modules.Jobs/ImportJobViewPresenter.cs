/*
 * Backs an import-job dialog: it holds the file name, title and grid data, and when the dialog
 * closes it copies the view's job-property controls into the job it was given. View must be set
 * before GridSource is assigned, and both View and Job before OKHandler runs, since these members
 * use them directly. OKHandler reports its result through the view's ValidationSuccess flag.
 */
using System.Windows.Forms;
using System.Data;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.Jobs.Interface.Constants;

namespace MimeRia.Modules.Jobs
{
    public class ImportJobViewPresenter
    {
        #region Data Members

        string _fileName;
        bool _OK;
        string title;

        protected ImportJobView pView;
        protected UltraGrid pGrid;

        protected Job job;

        private DataTable _gridSource;
        #endregion

        #region Public Members


        public string FileName
        {
            get { return _fileName; }
            set { _fileName = value; }
        }

        public Job Job
        {
            set { job = value; }
        }

        public bool OK
        {
            get { return _OK; }
            set { _OK = value; }
        }

        public DataTable GridSource
        {
            get { return _gridSource;}

            set {
                _gridSource = value;
                // Assigning the table also rebinds the view's grid, so the grid always shows the
                // current GridSource.
                pView.ultraGrid1.DataSource = value;
            }
        }


        public ImportJobView View
        {
            get { return pView; }
            set { pView = value; }
        }

        public string Title
        {
            get { return title; }
            set { title = value; }
        }

        #endregion

        #region Public Methods

        public void OKHandler(bool isOK)
        {
            this.OK = isOK;
            // Controls are copied in first, then the job group and type are overwritten from the
            // combo boxes, but only when an item is selected.
            pView.JobProperty.PopulateDataFromControl(job);

            if (pView.JobProperty.CBxJobGroup.SelectedItem != null)
                job.JobGroup = (WorkflowJobGroup)pView.JobProperty.CBxJobGroup.SelectedItem.ListObject;


            // A missing job type blocks only the "Ok" button; any other ButtonClicked value falls
            // through and ValidationSuccess becomes true.
            if (!ValidJobTypeJobLocation())
            {
                if (pView.ButtonClicked == "Ok")
                {
                    MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetiLevelWorkItem().MessageBoxService.ShowDialogForMessageId("JobTypeRequired", DisplayOption.Warning, "Import Error");
                    pView.ValidationSuccess = false;
                    return;
                }
            }
            pView.ValidationSuccess = true;
          


        }

     
        #endregion

        #region Private Methods

        /// <summary>
        /// Returns true only when a job type is selected, and in that case also writes the type and
        /// location into job. With no location chosen, or one whose value is "-1", the existing
        /// JobLocation is kept and reset to id 0 with an empty name.
        /// </summary>
        private bool ValidJobTypeJobLocation()
        {
            if (pView.JobProperty.CBxJobType.SelectedItem != null)
            {
                job.WorkflowJobType = (WorkflowJobType)pView.JobProperty.CBxJobType.SelectedItem.ListObject;

                if (pView.JobProperty.CBxJobLocation.SelectedItem != null && pView.JobProperty.CBxJobLocation.SelectedItem.DataValue.ToString() != "-1")
                    job.JobLocation = (JobLocation)pView.JobProperty.CBxJobLocation.SelectedItem.ListObject;
                else
                {
                    // Needs job.JobLocation to be non-null already.
                    job.JobLocation.JobLocationId = 0;
                    job.JobLocation.JobLocationName = string.Empty;
                }
                return true;
            }
            return false;
        }
        #endregion

    }


}
