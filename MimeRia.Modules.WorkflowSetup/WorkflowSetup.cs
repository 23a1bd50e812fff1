/*
 * Edits a workflow's process list in a grid and keeps a Gantt chart of those processes in step
 * with it. The injected presenter owns the workflow, saving, delete confirmation and the
 * collection lock, and this view hands it the grid's bound WorkflowProcess objects. Cell edits
 * write straight into those objects and mark them EntityAction.Update. Row moves, deletions,
 * duration edits and process picks all rebuild the chart from the grid rows through dataAdapter.
 * The title holds a "[JobType]" placeholder that LoadWorkflow swaps for the job type name and
 * closing puts back.
 */
using System;
using System.Data;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI;
using Infragistics.UltraChart.Data;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.SharedServices.Services.Interface.Constants;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;
using MimeRia.Modules.SharedServices.Services.Interface;
using Infragistics.UltraChart.Shared.Events;


namespace MimeRia.Modules.WorkflowSetup
{
    [SmartPart]
    public partial class WorkflowSetup : bribeLioViewBase, IWorkflowSetup
    {
        #region Column Constants
        /// <summary>
        /// These keys must match the band and column keys built in InitializeComponent; renaming
        /// one here without the designer makes the Bands and Columns lookups fail.
        /// </summary>
        public const string WorkflowProcessBand = "WorkflowProcess";
        public const string ProcessColumn = "Process";
        public const string ProcessGroupColumn = "ProcessGroup";
        /// <summary>
        /// Unbound column that shows the starting status as a value-list entry, since the bound
        /// StartingStatus object cannot be picked from a list directly.
        /// </summary>
        public const string unboundStartingStatusColumn = "unboundStartingStatus";
        public const string durationColumn = "ProcessDuration";
        #endregion
        /// <summary>
        /// One adapter instance serves every chart rebuild, both for the chart and for the Gantt
        /// binding source.
        /// </summary>
        MimeRia.Modules.WorkflowSetup.Views.WorkflowSetup.GanttDataSourceAdapter dataAdapter = new MimeRia.Modules.WorkflowSetup.Views.WorkflowSetup.GanttDataSourceAdapter();
        /// <summary>
        /// Set only through the Presenter property and disposed in Dispose.
        /// </summary>
        WorkflowSetupPresenter _presenter;
        /// <summary>
        /// Empty collection and workflow give the bindings an object to bind to before LoadWorkflow
        /// supplies the real one.
        /// </summary>
        public WorkflowSetup()
        {
            InitializeComponent();
            workflowProcessCollectionBindingSource.DataSource = new WorkflowProcessCollection();
            workflowBindingSource.DataSource = new Workflow();
        }

        /// <summary>
        /// CreateNew asks ObjectBuilder for a fresh presenter, and the setter links it back to this
        /// view so the presenter can call the IWorkflowSetup members.
        /// </summary>
        [CreateNew]
        public WorkflowSetupPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        /// <summary>
        /// The presenter is readied before selectFirstRow so the grid already holds rows to select;
        /// the empty context menu means a right click on the grid offers no items.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            grdWorkflowProcessCollection.ContextMenu = new System.Windows.Forms.ContextMenu();
            selectFirstRow();
        }

        /// <summary>
        /// Restoring the placeholder lets a later LoadWorkflow find "[JobType]" again. This needs
        /// _presenter.Workflow and its job type to be set.
        /// </summary>
        private void WorkflowSetup_FormClosing(object sender, FormClosingEventArgs e)
        {
            Text = Text.Replace(_presenter.Workflow.WorkflowJobType.JobTypeName, "[JobType]");
            _presenter.ReleaseWorkflowCollectionLock();
        }

        /// <summary>
        /// With no rows, calling the selection handler directly still runs its rules: nothing is
        /// selected, so delete, up and down all end up disabled.
        /// </summary>
        private void selectFirstRow()
        {
            if (grdWorkflowProcessCollection.Rows.Count > 0)
            {
                grdWorkflowProcessCollection.Rows[0].Selected = true;
            }
            else
            {
                grdWorkflowProcessCollection_AfterSelectChange(null, null);
            }
        }

        /// <summary>
        /// Read-only also removes the fixed add row, so no new process can be entered.
        /// </summary>
        public void SetReadOnlyStatus(bool readOnly)
        {
            grdWorkflowProcessCollection.Enabled = !readOnly;
            deleteProcessesButton.Enabled = !readOnly;
            grdWorkflowProcessCollection.DisplayLayout.Override.AllowAddNew = readOnly ? AllowAddNew.No : AllowAddNew.FixedAddRowOnTop;
        }

        /// <summary>
        /// Value lists are set before the data binding because InitializeRow looks up each row's
        /// status text in the status list. The Process list stays null until a process group is
        /// picked in CellListSelect. The title replace only works once, while the placeholder is
        /// still present.
        /// </summary>
        public void LoadWorkflow(Workflow workflow)
        {
            _presenter.Workflow = workflow;
            grdWorkflowProcessCollection.DisplayLayout.Bands[WorkflowProcessBand].Columns[unboundStartingStatusColumn].ValueList = bribeLioUIControlHelper.GetValueListForEnum(typeof(ProcessStatusEnum));
            grdWorkflowProcessCollection.DisplayLayout.Bands[WorkflowProcessBand].Columns[ProcessGroupColumn].ValueList = bribeLioUIControlHelper.GetValueListForCollection(_presenter.GetProcessGroups(), "ProcessGroupName");
            grdWorkflowProcessCollection.DisplayLayout.Bands[WorkflowProcessBand].Columns[ProcessColumn].ValueList = null;
            workflowBindingSource.DataSource = workflow;
            // A workflow without a process collection gets an empty one, so the grid binds to an
            // empty list.
            workflowProcessCollectionBindingSource.DataSource = workflow.WorkflowProcessCollection != null ? workflow.WorkflowProcessCollection : new WorkflowProcessCollection();
            Text = Text.Replace("[JobType]", workflow.WorkflowJobType.JobTypeName);
        }

        /// <summary>
        /// Rows come back in displayed order, so after up or down moves the result follows the
        /// user's order, not the original list order.
        /// </summary>
        private WorkflowProcessCollection GetAllProcessesFromGrid(RowsCollection rowsCollection)
        {
            WorkflowProcessCollection processes = new WorkflowProcessCollection();
            foreach (UltraGridRow r in rowsCollection)
            {
                processes.Add((WorkflowProcess)r.ListObject);
            }
            return processes;
        }

        private WorkflowProcessCollection GetSelectedProcessesFromGrid(SelectedRowsCollection rowsCollection)
        {
            WorkflowProcessCollection processes = new WorkflowProcessCollection();
            foreach (UltraGridRow r in rowsCollection)
            {
                processes.Add((WorkflowProcess)r.ListObject);
            }
            return processes;
        }

        /// <summary>
        /// True only when the grid has a selection with at least one row.
        /// </summary>
        private bool SelectedRowsNotEmpty()
        {
            bool isNotEmpty = false;
            if (grdWorkflowProcessCollection.Selected.Rows != null && grdWorkflowProcessCollection.Selected.Rows.Count != 0)
            {
                isNotEmpty = true;
            }
            return isNotEmpty;
        }

        /// <summary>
        /// Only the first selected row is checked.
        /// </summary>
        private bool templateRowSelected()
        {
            bool isTemplateRow = false;
            if (SelectedRowsNotEmpty())
            {
                isTemplateRow = (grdWorkflowProcessCollection.Selected.Rows[0].IsAddRow || grdWorkflowProcessCollection.Selected.Rows[0].IsTemplateAddRow);
            }
            return isTemplateRow;
        }

        /// <summary>
        /// Copies the bound objects into the list-backed cells and maps the status name to its
        /// value-list entry; a process with no starting status shows a single space. The index
        /// passed to GetValue is not used afterwards.
        /// </summary>
        private void grdWorkflowProcessCollection_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            if (e.Row.Band.Key.Equals(WorkflowProcessBand))
            {
                if (e.Row.Cells.Count > 0)
                {
                    WorkflowProcess process = (WorkflowProcess)e.Row.ListObject;
                    if (process != null)
                    {
                        e.Row.Cells[ProcessColumn].Value = process.Process;
                        e.Row.Cells[ProcessGroupColumn].Value = process.ProcessGroup;
                        int dummy = -1;
                        e.Row.Cells[unboundStartingStatusColumn].Value = process.StartingStatus != null ? e.Row.Band.Columns[unboundStartingStatusColumn].ValueList.GetValue(process.StartingStatus.ProcessStatusName, ref dummy) : " ";
                    }
                    DisableEdit(e.Row);
                }
            }
        }

        /// <summary>
        /// The designer disables the Process and ProcessGroup columns, so only the add row
        /// overrides that activation, letting a new process pick its group and process while
        /// existing rows stay locked.
        /// </summary>
        private void grdWorkflowProcessCollection_InitializeTemplateAddRow(object sender, InitializeTemplateAddRowEventArgs e)
        {
            e.TemplateAddRow.Cells[ProcessGroupColumn].IgnoreRowColActivation = true;
            e.TemplateAddRow.Cells[ProcessGroupColumn].Activation = Activation.AllowEdit;
            e.TemplateAddRow.Cells[ProcessColumn].IgnoreRowColActivation = true;
            e.TemplateAddRow.Cells[ProcessColumn].Activation = Activation.AllowEdit;
        }

        /// <summary>
        /// Once an add row is committed and initialised as a normal row, dropping the override lets
        /// the column's Disabled activation apply again.
        /// </summary>
        private void DisableEdit(UltraGridRow ultraGridRow)
        {
            if (!ultraGridRow.IsAddRow)
            {
                ultraGridRow.Cells[ProcessGroupColumn].IgnoreRowColActivation = false; ultraGridRow.Cells[ProcessColumn].IgnoreRowColActivation = false;
            }
        }
        /// <summary>
        /// Turns the picked text back into the list's object. A status pick builds a new
        /// ProcessStatus from the enum's description; a group pick reloads the Process list for the
        /// whole column with that group's processes; a process pick rebuilds the chart.
        /// </summary>
        private void grdWorkflowProcessCollection_CellListSelect(object sender, CellEventArgs e)
        {
            int index = 0;
            object valueObject = e.Cell.Column.ValueList.GetValue(e.Cell.Text, ref index);
            switch (e.Cell.Column.Key)
            {
                case unboundStartingStatusColumn:
                    ProcessStatus selectedStatus = new ProcessStatus();
                    selectedStatus.ProcessStatusName = bribeLioUtility.GetEnumDescription((ProcessStatusEnum)valueObject);
                    ((WorkflowProcess)e.Cell.Row.ListObject).StartingStatus = selectedStatus;
                    ((WorkflowProcess)e.Cell.Row.ListObject).EntityAction = EntityAction.Update;
                    break;
                case ProcessGroupColumn:
                    grdWorkflowProcessCollection.DisplayLayout.Bands[WorkflowProcessBand].Columns[ProcessColumn].ValueList = bribeLioUIControlHelper.GetValueListForCollection(((ProcessGroup)valueObject).ProcessCollection, "ProcessName");
                    ((WorkflowProcess)e.Cell.Row.ListObject).ProcessGroup = (ProcessGroup)valueObject;
                    break;
                case ProcessColumn:
                    ((WorkflowProcess)e.Cell.Row.ListObject).Process = (Process)valueObject;
                    workflowProcessCollectionBindingSource_DataSourceChanged(null, null);
                    break;
            }
        }

        /// <summary>
        /// Only digit keys in the duration column get through, and they mark the row's process as
        /// updated; every other key press in the grid is suppressed.
        /// </summary>
        private void grdWorkflowProcessCollection_KeyDown(object sender, KeyEventArgs e)
        {
            if (grdWorkflowProcessCollection.ActiveCell != null && grdWorkflowProcessCollection.ActiveCell.Column.Key.Equals(durationColumn) && IsNumber(e.KeyCode))
            {
                if (grdWorkflowProcessCollection.ActiveRow.ListObject != null)
                {
                    ((WorkflowProcess)(grdWorkflowProcessCollection.ActiveRow.ListObject)).EntityAction = EntityAction.Update;
                }
            }
            else
            {
                e.SuppressKeyPress = true;
            }
        }

        /// <summary>
        /// Accepts both the top-row digits and the numeric keypad, for example Keys.D7 or
        /// Keys.NumPad7.
        /// </summary>
        private bool IsNumber(Keys key)
        {
            bool isNumber = false;
            if (key >= Keys.D0 && key <= Keys.D9)
            {
                isNumber = true;
            }
            if (key >= Keys.NumPad0 && key <= Keys.NumPad9)
            {
                isNumber = true;
            }
            return isNumber;
        }

        /// <summary>
        /// Delete needs at least one selected row, while up and down need exactly one; with two
        /// rows selected, for example, only delete is enabled. A selected add row disables all
        /// three.
        /// </summary>
        private void grdWorkflowProcessCollection_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
        {
            if (templateRowSelected())
            {
                deleteProcessesButton.Enabled = false;
                downButton.Enabled = false;
                upButton.Enabled = false;
            }
            else
            {
                deleteProcessesButton.Enabled = grdWorkflowProcessCollection.Selected.Rows.Count > 0;
                downButton.Enabled = grdWorkflowProcessCollection.Selected.Rows.Count == 1;
                upButton.Enabled = grdWorkflowProcessCollection.Selected.Rows.Count == 1;
            }
        }

        /// <summary>
        /// The form closes only when the presenter reports a successful save; otherwise it stays
        /// open with the edits intact.
        /// </summary>
        private void okButton_Click(object sender, EventArgs e)
        {
            if (_presenter.SaveWorkflowProcesses(GetAllProcessesFromGrid(grdWorkflowProcessCollection.Rows)))
            {
                Close();
            }
        }

        private void cancelButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// A process with WorkflowProcessID 0 was never stored, so it just leaves the grid. Stored
        /// ones are marked Delete and kept in the presenter's DeletedProcesses list after their
        /// rows are removed without a further prompt.
        /// </summary>
        private void deleteProcessesButton_Click(object sender, EventArgs e)
        {
            if (SelectedRowsNotEmpty())
            {
                if (_presenter.ConfirmDeleteProcesses(GetSelectedProcessesFromGrid(grdWorkflowProcessCollection.Selected.Rows)))
                {
                    WorkflowProcessCollection processesToDelete = GetSelectedProcessesFromGrid(grdWorkflowProcessCollection.Selected.Rows);
                    foreach (WorkflowProcess process in processesToDelete)
                    {
                        if (process.WorkflowProcessID != 0)
                        {
                            process.EntityAction = EntityAction.Delete;
                            (_presenter.DeletedProcesses).Add(process);
                        }
                    }
                    grdWorkflowProcessCollection.DeleteSelectedRows(false);
                    workflowProcessCollectionBindingSource_DataSourceChanged(null, null);
                }
            }
        }

        /// <summary>
        /// Moves the first selected row one place up, for example from index 3 to 2. The top row is
        /// ignored, and OrderChanged tells the presenter the sequence changed.
        /// </summary>
        private void upButton_Click(object sender, EventArgs e)
        {
            if (SelectedRowsNotEmpty() && grdWorkflowProcessCollection.Selected.Rows[0].Index != 0)
            {
                _presenter.OrderChanged = true;
                grdWorkflowProcessCollection.Rows.Move(grdWorkflowProcessCollection.Selected.Rows[0], grdWorkflowProcessCollection.Selected.Rows[0].Index - 1);
                workflowProcessCollectionBindingSource_DataSourceChanged(null, null);
            }
        }

        /// <summary>
        /// Mirror of upButton_Click; the last row cannot move further down.
        /// </summary>
        private void downButton_Click(object sender, EventArgs e)
        {
            if (SelectedRowsNotEmpty() && grdWorkflowProcessCollection.Selected.Rows[0].Index != grdWorkflowProcessCollection.Rows.Count - 1)
            {
                _presenter.OrderChanged = true;
                grdWorkflowProcessCollection.Rows.Move(grdWorkflowProcessCollection.Selected.Rows[0], grdWorkflowProcessCollection.Selected.Rows[0].Index + 1);
                workflowProcessCollectionBindingSource_DataSourceChanged(null, null);
            }
        }

        /// <summary>
        /// Table only, through the grid's own print preview.
        /// </summary>
        private void tableToolStripMenuItem_Click(object sender, EventArgs e)
        {
            grdWorkflowProcessCollection.PrintPreview();
        }

        /// <summary>
        /// Previews the chart's print document in the form's preview dialog.
        /// </summary>
        private void chartToolStripMenuItem_Click(object sender, EventArgs e)
        {
            printPreviewDialog1.Document = workflowProcessesGanttChart.PrintDocument;
            printPreviewDialog1.ShowDialog();
        }

        /// <summary>
        /// Prints both straight away, with no preview.
        /// </summary>
        private void bothToolStripMenuItem_Click(object sender, EventArgs e)
        {
            workflowProcessesGanttChart.PrintChart();
            grdWorkflowProcessCollection.Print();
        }

        private void openToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Commits any pending cell edit into the bound objects first, so the modification
            // check sees it.
            grdWorkflowProcessCollection.UpdateData();
            if (_presenter.CurrentWorkflowModified())
            {
                DialogResult result = _presenter.ConfirmSaveWorkflowChanges();

                if (result == DialogResult.Yes)
                {
                    // Yes saves the processes. If the save fails the dialog stays open. Cancel does
                    // nothing and leaves the user here.
                    if (_presenter.SaveWorkflowProcesses(GetAllProcessesFromGrid(grdWorkflowProcessCollection.Rows)))
                    {
                        CloseMeAndOpenWorkflowPopup();
                    }
                }
                else if (result == DialogResult.No)
                {
                    CloseMeAndOpenWorkflowPopup();
                }
            }
            else
            {
                CloseMeAndOpenWorkflowPopup();
            }
        }

        /// <summary>
        /// Retry tells whoever showed this form that a different workflow should be opened.
        /// </summary>
        private void CloseMeAndOpenWorkflowPopup()
        {
            DialogResult = DialogResult.Retry;
            Close();
        }

        /// <summary>
        /// Feeds the Gantt binding source from the collection the binding reports.
        /// </summary>
        private void workflowProcessCollectionBindingSource_BindingComplete(object sender, BindingCompleteEventArgs e)
        {
            ganttDataSourceBindingSource.DataSource = dataAdapter.AdaptWorkflowProcessesToGanttData((WorkflowProcessCollection)e.Binding.DataSource);
        }

        /// <summary>
        /// Rebuilds the chart from the grid rows in displayed order. Other handlers call this
        /// directly with null arguments.
        /// </summary>
        private void workflowProcessCollectionBindingSource_DataSourceChanged(object sender, EventArgs e)
        {
            workflowProcessesGanttChart.DataSource = dataAdapter.AdaptWorkflowProcessesToGanttData(GetAllProcessesFromGrid(grdWorkflowProcessCollection.Rows));
        }

        /// <summary>
        /// Only duration edits change bar lengths, so only they trigger a rebuild here.
        /// </summary>
        private void grdWorkflowProcessCollection_AfterCellUpdate(object sender, CellEventArgs e)
        {
            if (e.Cell.Column.Key.Equals(durationColumn))
            {
                workflowProcessCollectionBindingSource_DataSourceChanged(null, null);
            }
        }

        /// <summary>
        /// Replaces the chart's invalid-data text and turns off best-fit font sizing for that
        /// message.
        /// </summary>
        private void workflowProcessesGanttChart_InvalidDataReceived(object sender, ChartDataInvalidEventArgs e)
        {
            e.LabelStyle.FontSizeBestFit = false;
            e.Text = "There is no data available to display.";
        }
    }
}
