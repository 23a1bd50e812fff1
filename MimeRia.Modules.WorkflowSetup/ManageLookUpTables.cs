/*
 * Edits the workflow job types in a grid bound through jobTypeBindingSource to the presenter's
 * collection. The Presenter setter links presenter and view, OnLoad readies the presenter, and the
 * internal methods reload or lock the grid. Edits only mark entities: a renamed stored row becomes
 * Edit, and a deleted stored row becomes Delete and is kept in DeletedWorkFlowJobType. OK commits
 * the grid and the presenter saves.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.WorkflowSetup
{
    /// <summary>Maintains the workflow job types: add, rename and delete the ones no workflow uses.</summary>
    [SmartPart]
    public partial class ManageLookUpTables : bribeLioViewBase, IManageLookUpTables
    {
        private const string JobTypeNameColumn = "JobTypeName";

        private ManageLookUpTablesPresenter _presenter;

        public ManageLookUpTables()
        {
            InitializeComponent();
            // An empty collection keeps the grid bound until ShowJobtypes swaps in the presenter's
            // collection.
            jobTypeBindingSource.DataSource = new WorkflowJobTypeCollection();
        }

        /// <summary>
        /// The setter hands this view to the presenter, which OnLoad and every handler rely on, so
        /// it has to run before the form loads.
        /// </summary>
        [CreateNew]
        public ManageLookUpTablesPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            // An empty menu, so right-clicking the grid shows no items.
            grdJobTypes.ContextMenu = new ContextMenu();
            selectFirstRow();
        }

        /// <summary>Loads the job types afresh; deletions left unsaved by an earlier opening are dropped.</summary>
        internal void ShowJobtypes()
        {
            _presenter.DeletedWorkFlowJobType.Clear();
            // The presenter keeps the same collection the grid edits, so added and renamed rows
            // reach it without copying.
            _presenter.jobtypescollection = _presenter.GetWorkflowJobTypeCollection();
            jobTypeBindingSource.DataSource = _presenter.jobtypescollection;
        }

        /// <summary>
        /// True disables the grid, Delete and OK and removes the add row; false brings the add row
        /// back at the bottom. Cancel stays usable either way.
        /// </summary>
        internal void SetReadOnlyStatusforJobTypes(bool readOnly)
        {
            grdJobTypes.Enabled = !readOnly;
            BtnDelete.Enabled = !readOnly;
            BtnOK.Enabled = !readOnly;
            grdJobTypes.DisplayLayout.Override.AllowAddNew = readOnly ? AllowAddNew.No : AllowAddNew.TemplateOnBottom;
        }

        private void selectFirstRow()
        {
            if (grdJobTypes.Rows.Count > 0)
                grdJobTypes.Rows[0].Selected = true;
        }

        private void grdJobTypes_AfterCellUpdate(object sender, CellEventArgs e)
        {
            // A stored job type that is renamed is saved as an edit; new ones are marked on save.
            WorkflowJobType jobType = e.Cell.Row.ListObject as WorkflowJobType;
            if (jobType != null && jobType.JobTypeId != 0)
                jobType.EntityAction = EntityAction.Edit;
        }

        private void BtnDelete_Click(object sender, EventArgs e)
        {
            // The add row and template add row hold no stored job type, so deleting them is
            // ignored.
            if (grdJobTypes.Selected.Rows.Count == 0 || grdJobTypes.Selected.Rows[0].IsAddRow || grdJobTypes.Selected.Rows[0].IsTemplateAddRow)
                return;
            WorkflowJobType jobType = (WorkflowJobType)grdJobTypes.Selected.Rows[0].ListObject;
            string msg = string.Empty;
            // msg starts empty and is passed by ref; when validateJobtype returns true it has put
            // a reason in msg and the job type is kept.
            if (_presenter.validateJobtype(jobType, ref msg))
            {
                _presenter.msgBoxService.ShowDialog(msg, DisplayOption.OK, "Maintain Job Types");
            }
            else if (_presenter.ConfirmDeleteJobTypes(jobType))
            {
                // A job type never saved leaves the grid only; a stored one is deleted on save.
                if (jobType.JobTypeId != 0)
                {
                    jobType.EntityAction = EntityAction.Delete;
                    _presenter.DeletedWorkFlowJobType.Add(jobType);
                }
                // False skips the grid's own prompt, since ConfirmDeleteJobTypes has already
                // asked.
                grdJobTypes.Selected.Rows[0].Delete(false);
                selectFirstRow();
            }
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            // Commits a cell still being edited, so its value reaches the collection before
            // SaveJobType runs.
            grdJobTypes.UpdateData();
            if (_presenter.SaveJobType())
            {
                DialogResult = DialogResult.OK;
                Close();
            }
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void ManageLookUpTables_FormClosed(object sender, FormClosedEventArgs e)
        {
            _presenter.WorkflowService.ReleaseJobTypeCollectionLock();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                    _presenter.Dispose();
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
