/*
 * Shows the job types dialog. It binds a grid to the presenter's workflow collection, and new rows
 * pick a job group and then a job type from drop-down lists. Rows can be deleted or opened in
 * workflow setup, and OK saves the collection through the presenter. The presenter must be
 * injected through the Presenter setter before OnLoad, because every handler calls it. Closing the
 * form releases the collection lock and empties the presenter's deleted-workflow list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win.Misc;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;

using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using Infragistics.Win.UltraWinChart;
using ContextMenu = System.Windows.Forms.ContextMenu;

namespace MimeRia.Modules.WorkflowSetup
{
    [SmartPart]
    public partial class JobTypesView : bribeLioViewBase, IJobTypesView
    {
        /// <summary>
        /// These keys must match the band and column keys in the designer layout and the bound
        /// Workflow property names, or the lookups below fail.
        /// </summary>
        private const string WorkflowJobGroupColumn = "WorkflowJobGroup";
        private const string WorkflowJobTypeColumn = "WorkflowJobType";
        private const string WorkflowBand = "Workflow";

        private JobTypesViewPresenter _presenter;

        public JobTypesView()
        {
            InitializeComponent();
            // Gives the binding source an empty typed list until OnLoad replaces it with the
            // presenter's collection.
            workflowBindingSource.DataSource = new WorkflowCollection();
        }

        /// <summary>
        /// ObjectBuilder builds a new presenter and passes it in here, and the setter links the
        /// presenter back to this view.
        /// </summary>
        [CreateNew]
        public JobTypesViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            // OnViewReady runs before the collection and the job groups are fetched.
            _presenter.OnViewReady();
            grdWorkflowKeys.ContextMenu = new ContextMenu();

            workflowBindingSource.DataSource = _presenter.GetWorkflowColletion();

            // Initialize the value list for job groups
            this.grdWorkflowKeys.DisplayLayout.Bands[WorkflowBand].Columns[WorkflowJobGroupColumn].ValueList = bribeLioUIControlHelper.GetValueListForCollection(_presenter.GetJobGroups(),
                                                                                                                                                              "JobGroupName");
            // The job type list stays empty until a group is chosen, because CellListSelect builds
            // it for the chosen group.
            this.grdWorkflowKeys.DisplayLayout.Bands[WorkflowBand].Columns[WorkflowJobTypeColumn].ValueList = null;
            selectFirstRow();
        }

        // Release the ref of workflow collection so EntityLockManager will release the lock.
        private void JobTypesView_FormClosed(object sender, FormClosedEventArgs e)
        {
            _presenter.ReleaseWorkflowCollectionLock();
            _presenter.DeletedWorkflows.Clear();
        }

        private void selectFirstRow()
        {
            // An empty grid raises no selection change, so the handler is called directly to
            // disable the buttons; it ignores its arguments, so nulls are fine.
            if (grdWorkflowKeys.Rows.Count > 0)
                this.grdWorkflowKeys.Rows[0].Selected = true;
            else
                grdWorkflowKeys_AfterSelectChange(null, null);
        }

        private bool SelectedRowsNotEmpty()
        {
            return (this.grdWorkflowKeys.Selected.Rows != null && this.grdWorkflowKeys.Selected.Rows.Count != 0);
        }

        private void grdWorkflowKeys_InitializeTemplateAddRow(object sender, InitializeTemplateAddRowEventArgs e)
        {
            // The designer disables both columns, and these cells bypass that so a new workflow's
            // group and type can be chosen.
            e.TemplateAddRow.Cells[WorkflowJobGroupColumn].IgnoreRowColActivation = true;
            e.TemplateAddRow.Cells[WorkflowJobGroupColumn].Activation = Activation.AllowEdit;
            e.TemplateAddRow.Cells[WorkflowJobTypeColumn].IgnoreRowColActivation = true;
            e.TemplateAddRow.Cells[WorkflowJobTypeColumn].Activation = Activation.AllowEdit;
        }

        private void DisableEdit(UltraGridRow ultraGridRow)
        {
            // Existing rows go back to the column's Disabled activation and become read-only. The
            // add row is skipped so it stays editable while it is filled in.
            if (!ultraGridRow.IsAddRow)
            {
                ultraGridRow.Cells[WorkflowJobGroupColumn].IgnoreRowColActivation = false;
                ultraGridRow.Cells[WorkflowJobTypeColumn].IgnoreRowColActivation = false;
            }
        }

        private void grdWorkflowKeys_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            // Delete and Workflow Setup need exactly one real workflow row, and a template or add
            // row never qualifies.
            if (templateRowSelected())
            {
                BtnDelete.Enabled = false;
                BtnWorkflowSetup.Enabled = false;
            }
            else
            {
                BtnDelete.Enabled = (this.grdWorkflowKeys.Selected.Rows.Count == 1);
                BtnWorkflowSetup.Enabled = (this.grdWorkflowKeys.Selected.Rows.Count == 1);
            }
        }

        private void grdWorkflowKeys_CellListSelect(object sender, CellEventArgs e)
        {
            int index = 0;
            // Turns the cell's display text back into the list object it stands for.
            object selectedObject = e.Cell.Column.ValueList.GetValue(e.Cell.Text, ref index);

            switch(e.Cell.Column.Key)
            {
                case WorkflowJobGroupColumn:
                    WorkflowJobGroup group = (WorkflowJobGroup)selectedObject;
                    ((Workflow)e.Cell.Row.ListObject).WorkflowJobGroup = group;

                    // A fresh collection is fetched each time because FilterJobTypes removes items
                    // from it. For example, if the group has types A, B and C and a workflow
                    // already uses A, the list offers only B and C.
                    WorkflowJobTypeCollection jobTypes = _presenter.GetWorkflowJobTypes();
                    FilterJobTypes(group, jobTypes);
                    // The value list belongs to the whole column, so it changes the choices for
                    // every row.
                    this.grdWorkflowKeys.DisplayLayout.Bands[WorkflowBand].Columns[WorkflowJobTypeColumn].ValueList = bribeLioUIControlHelper.GetValueListForCollection(jobTypes,
                                                                                                                                                                    "JobTypeName");
                    break;
                case WorkflowJobTypeColumn:
                    WorkflowJobType jobType = (WorkflowJobType)selectedObject;
                    ((Workflow)e.Cell.Row.ListObject).WorkflowJobType = jobType;
                    break;
                default:
                    break;
            }
        }

        private void grdWorkflowKeys_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Only top-band workflow rows are locked; the hidden child bands are left alone.
            if (e.Row.Band.Key.Equals(WorkflowBand))
                DisableEdit(e.Row);
        }

        private bool templateRowSelected()
        {
            bool rtn = false;
            // Only the first selected row is checked, since selection is single-row.
            if (SelectedRowsNotEmpty())
            {
                rtn = (this.grdWorkflowKeys.Selected.Rows[0].IsAddRow || this.grdWorkflowKeys.Selected.Rows[0].IsTemplateAddRow);
            }
            return rtn;
        }

        private void BtnDelete_Click(object sender, EventArgs e)
        {
            // Nothing happens when the presenter reports that this is the last workflow.
            if (!_presenter.DeletingLastWorkflow((WorkflowCollection)workflowBindingSource.DataSource))
            {
                Workflow deletedWorkflow = (Workflow)this.grdWorkflowKeys.Selected.Rows[0].ListObject;
                string deletedWorkflowName;
                // The name shown for confirmation is "group/type" with a space for a missing part,
                // so a null group with type Print gives " /Print".
                deletedWorkflowName = (deletedWorkflow.WorkflowJobGroup == null) ? " " : deletedWorkflow.WorkflowJobGroup.JobGroupName;
                deletedWorkflowName += "/";
                deletedWorkflowName += (deletedWorkflow.WorkflowJobType == null) ? " " : deletedWorkflow.WorkflowJobType.JobTypeName;
                // An unsaved workflow (ID 0) leaves the grid after confirmation only. A saved one
                // must first pass CanWorkflowBeDeleted.
                if (deletedWorkflow.WorkflowID == 0)
                {
                    // remove added workflow directly.
                    if (_presenter.ConfirmDeleteWorkflow(deletedWorkflowName))
                        this.grdWorkflowKeys.Selected.Rows[0].Delete(false);
                }
                else if (_presenter.CanWorkflowBeDeleted(deletedWorkflow))
                {
                    if (_presenter.ConfirmDeleteWorkflow(deletedWorkflowName))
                    {
                        // The row disappears from the bound collection, so the deleted workflow is
                        // marked and kept in the presenter's list. Delete(false) skips the grid's
                        // own prompt because the presenter has already confirmed.
                        deletedWorkflow.EntityAction = EntityAction.Delete;
                        _presenter.DeletedWorkflows.Add(deletedWorkflow);
                        this.grdWorkflowKeys.Selected.Rows[0].Delete(false);
                    }
                }
                // Reselects a row so the button states match the new contents.
                selectFirstRow();
            }
        }

        private void BtnWorkflowSetup_Click(object sender, EventArgs e)
        {
            // Relies on this button being enabled only while exactly one non-template row is
            // selected.
            _presenter.ShowWorkflow((Workflow)this.grdWorkflowKeys.Selected.Rows[0].ListObject);
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            // The dialog stays open with its edits when the save returns false.
            if (_presenter.SaveWorkflowCollection((WorkflowCollection)workflowBindingSource.DataSource))
                Close();
        }

        internal void SetReadOnlyStatusForWorkflowCollection(bool readOnly)
        {
            // Read-only mode disables the grid and both buttons and removes the add row. Clearing
            // it restores the designer's TemplateOnBottom.
            grdWorkflowKeys.Enabled = !readOnly;
            BtnDelete.Enabled = !readOnly;
            BtnWorkflowSetup.Enabled = !readOnly;
            grdWorkflowKeys.DisplayLayout.Override.AllowAddNew = readOnly ? AllowAddNew.No : AllowAddNew.TemplateOnBottom;
        }

        private void FilterJobTypes(WorkflowJobGroup group, WorkflowJobTypeCollection jobTypes)
        {
            // Finds the workflows already in this group. Each removal uses the matching element
            // from jobTypes, found by JobTypeId, not the workflow's own job type object.
            WorkflowCollection wColl = (WorkflowCollection)((WorkflowCollection)workflowBindingSource.DataSource).FindBy(WorkflowJobGroupColumn, group);
            foreach(Workflow w in wColl)
            {
                if (w.WorkflowJobType != null)
                    jobTypes.Remove(bribeLioUtility.FindObject<WorkflowJobType>("JobTypeId", w.WorkflowJobType.JobTypeId, jobTypes));
            }
        }

        private void BtnManageJobTypes_Click(object sender, EventArgs e)
        {
            // Use WorkflowWorkItem.OpenManageLookUpTables instead of Presenter.ShowManageLookUpTables to
            // prevent the memory leak caused by deleting this window from rootworkitem.Items
            _presenter.WorkflowWorkItem.OpenManageLookUpTables(null, null);
        }

        private void grdWorkflowKeys_KeyDown(object sender, KeyEventArgs e)
        {
            // Every key press in the grid is dropped, so cell values change only through list
            // selection.
            e.SuppressKeyPress = true;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The presenter is disposed together with the designer components.
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

    }
}
