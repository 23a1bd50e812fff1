/*
 * Shows tracked jobs in a grid grouped by process group and then by process, with an image in the
 * column that matches each job's status. RefreshProcessGrid builds a new DataTable, fills it from
 * the presenter's process groups, applies a row filter and binds it to the grid. The filter is a
 * DataView expression built from the unchecked nodes of two tree collections held by the work
 * item. ProcessTreeNodeClicked rebuilds that filter without reloading the data. The presenter must
 * be injected before OnLoad or any refresh, because every path uses it.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Data;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Commands;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.JobTracking.Helper;
using MimeRia.Modules.JobTracking.Properties;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.JobTracking
{
    [SmartPart]
    public partial class ProcessTrackingView : UserControl, IProcessTrackingView
    {
        private DataTable processTable;
        /// <summary>
        /// Holds the current row filter expression. PopulateProcessGrid rebuilds it only when it is
        /// empty, so a filter set earlier stays in force across refreshes.
        /// </summary>
        private StringBuilder queryString = new StringBuilder();
        public StringBuilder QueryString
        {
            get { return queryString; }
            set { queryString = value; }
        }
        public DataTable ProcessTable
        {
            get { return processTable; }
            set { processTable = value; }
        }
        public ProcessTrackingView()
        {
            InitializeComponent();
        }
        private ProcessTrackingViewPresenter _presenter;

        /// <summary>
        /// ObjectBuilder supplies a new presenter here, and the setter points it back at this view.
        /// </summary>
        [CreateNew]
        public ProcessTrackingViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        /// <summary>
        /// Rebuilds the whole table on each call. LinFtg holds formatted strings, so it gets its
        /// own comparer to sort by length rather than by text.
        /// </summary>
        public void RefreshProcessGrid()
        {
            CreateTable();
            PopulateProcessGrid();
            ProcessGrid.DisplayLayout.Bands[0].Columns["LinFtg"].SortComparer = new LengthColumnComparer();
            BuildContextMenu();
        }
        /// <summary>
        /// Adds one row per job for each process in each group. Processes whose job collection is
        /// null add no rows.
        /// </summary>
        protected void PopulateProcessGrid()
        {
            string linealFeetJobLength;

            ProcessGroupCollection ProcessGroups = _presenter.ProcessGroupCollection;
            foreach (ProcessGroup processGroup in ProcessGroups)
            {
                foreach (Process process in processGroup.ProcessCollection)
                {
                    if (process.JobTrackingCollection != null)
                    {
                        foreach (TrackingJob job in process.JobTrackingCollection)
                        {
                            DataRow row = ProcessTable.NewRow();
                            row["ProcessGroupID"] = processGroup.ProcessGroupID;
                            row["ProcessGroupName"] = processGroup.ProcessGroupName;
                            row["ProcessName"] = process.ProcessName;
                            row["Job"] = job.SiteName + " : " + job.JobName;
                            linealFeetJobLength = StringDimenConvert.GetInstance().GetLinealFeet(job.JobLength);
                            row["LinFtg"] = linealFeetJobLength;

                            // The status name, with its spaces removed, picks the column, so "In
                            // Progress" maps to InProgress. A name that matches no column makes
                            // the DataRow indexer throw.
                            AddImageAccordingtoProcessStatus(job.ProcessStatus.ProcessStatusName, row);
                            ProcessTable.Rows.Add(row);
                        }
                    }
                }
            }
            // An empty expression means no filter. When every tree node is checked, the rebuilt
            // query is still empty, so it is rebuilt again on each refresh.
            if (queryString.Length == 0)
            {
                createProcessQuery();
            }
            DataView view = ProcessTable.DefaultView;
            view.Sort = "ProcessGroupID";
            view.RowFilter = queryString.ToString();
            // Binding the DataTable displays its DefaultView, which is why the sort and filter are
            // set on that view first.
            ProcessGrid.DataSource = ProcessTable;
        }

        /// <summary>
        /// Re-filters the rows already loaded after the tree selection changes. The table is not
        /// rebuilt.
        /// </summary>
        public void ProcessTreeNodeClicked()
        {
            DataView view = ProcessTable.DefaultView;
            createProcessQuery();
            view.RowFilter = queryString.ToString();
            ProcessGrid.DataSource = ProcessTable;
        }
        /// <summary>
        /// Excludes every unchecked group and process by name. For example, unchecked group "Cut"
        /// and unchecked process "Polish" give "ProcessGroupName NOT LIKE 'Cut' AND ProcessName NOT
        /// LIKE 'Polish'".
        /// </summary>
        protected void createProcessQuery()
        {

            queryString = new StringBuilder();
            List<ProcessBase> processGroupTreeCollection = _presenter.JobTrackingWorkItem.ProcessGroupTreeCollection;
            List<ProcessBase> UnCheckedorIndeterminatePGTreeCollection = processGroupTreeCollection.FindAll(FilterPT);
            queryString.Append(CreateQueryStringForProcess(UnCheckedorIndeterminatePGTreeCollection, "ProcessGroupName"));
            List<ProcessBase> processTreeCollection = _presenter.JobTrackingWorkItem.ProcessTreeCollection;
            List<ProcessBase> UnCheckedorIndeterminatePTreeCollection = processTreeCollection.FindAll(FilterPT);
            string processUnCheckedQuery = CreateQueryStringForProcess(UnCheckedorIndeterminatePTreeCollection, "ProcessName");
            // The AND is added only when both parts are non-empty, so the expression never starts
            // or ends with a bare AND.
            if (queryString.Length > 0 && !processUnCheckedQuery.Equals(string.Empty))
                queryString.Append(" AND " + processUnCheckedQuery);
            else
                queryString.Append(processUnCheckedQuery);
        }

        protected override void OnLoad(EventArgs e)
        {
            // The presenter is told when the view loads, so it can load its data and call back
            // into this view.
            _presenter.OnViewReady(); 
        }
        private void BuildContextMenu()
        {
            (ProcessGrid).ContextMenu = _presenter.bribeLioWorkItem.ShellService.BuildContextMenu("ProcessTrackingGrid");
        }
        private void CreateTable()
        {
            string[] columns =
            {
               "Job",
               "ProcessGroupID",
               "ProcessGroupName",
               "ProcessName",
               "LinFtg",
               "NotStarted",
               "Waiting",
               "InProgress",
               "Completed"
            };
            // All columns come back from the helper with the same default type. The four status
            // columns are then switched to Image, and ProcessGroupID to int so that it sorts
            // numerically and can be unboxed as int in the group-by handler.
            ProcessTable = bribeLioUtility.CreateDataTable(columns);
            //Because we want to show image in the grid, changed the data type of the columns: NotStarted, Waiting, InProgress and completed to Image
            ProcessTable.Columns["NotStarted"].DataType = typeof(System.Drawing.Image);
            ProcessTable.Columns["Waiting"].DataType = typeof(System.Drawing.Image);
            ProcessTable.Columns["InProgress"].DataType = typeof(System.Drawing.Image);
            ProcessTable.Columns["Completed"].DataType = typeof(System.Drawing.Image);
            ProcessTable.Columns["ProcessGroupID"].DataType = typeof(int);
        }

        private void AddImageAccordingtoProcessStatus(string processStatus, DataRow row)
        {
            string colName = processStatus.Replace(" ", "");
            row[colName] = Resource.Diamond;
        }
        /// <summary>
        /// Passes only fully unchecked nodes. A partly checked node counts as selected and stays
        /// visible.
        /// </summary>
        private bool FilterPT(ProcessBase pt)
        {
            return (pt.State != CheckState.Checked && pt.State!=CheckState.Indeterminate);
        }

        /// <summary>
        /// Joins one NOT LIKE clause per node with AND, and leaves no trailing AND after the last
        /// clause. An empty list returns an empty string.
        /// </summary>
        private string CreateQueryStringForProcess(List<ProcessBase> ProcessTreeCollection, string columnName)
        {
            int CheckBoxIndex = 0;
            StringBuilder QueryStringPG = new StringBuilder();
            foreach (ProcessBase pt in ProcessTreeCollection)
            {
                CheckBoxIndex = CheckBoxIndex + 1;
                string PG_TreeNode_String = columnName + " NOT LIKE '" + EscapeFilterValue(pt.Name) + "'";
                if (CheckBoxIndex < ProcessTreeCollection.Count)
                {
                    QueryStringPG.Append(PG_TreeNode_String + " AND ");
                }
                else
                {
                    QueryStringPG.Append(PG_TreeNode_String);
                }
            }
            return QueryStringPG.ToString();
        }

        /// <summary>
        /// Makes a name match literally inside a LIKE pattern. Wildcard and bracket characters are
        /// wrapped in brackets, and single quotes are doubled, so "A*B's" becomes "A[*]B''s". Null
        /// becomes empty.
        /// </summary>
        private static string EscapeFilterValue(string value)
        {
            if (value == null)
                return string.Empty;
            StringBuilder escaped = new StringBuilder();
            foreach (char c in value)
            {
                if (c == '*' || c == '%' || c == '[' || c == ']')
                    escaped.Append('[').Append(c).Append(']');
                else if (c == '\'')
                    escaped.Append("''");
                else
                    escaped.Append(c);
            }
            return escaped.ToString();
        }
       
        /// <summary>
        /// Sets the caption of each group-by row. At the group level, Rows.Count counts the nested
        /// process group rows. At the process level, it counts job rows, as in "Process Cut (3
        /// Jobs)".
        /// </summary>
        private void ProcessGrid_InitializeGroupByRow(object sender, InitializeGroupByRowEventArgs e)
        {
            if (e.Row.Column.Key == "ProcessGroupID")
            {
                
                string processGroupName = _presenter.FindProcessGroupByProcessId((int)e.Row.Value);
                e.Row.Description = "Process Group " + processGroupName + " (" + e.Row.Rows.Count + " Processes)";
            }
            if (e.Row.Column.Key == "ProcessName")
            {
                e.Row.Description = "Process " + e.Row.Value +" ("+ e.Row.Rows.Count + " Jobs)";
            }
        }

        /// <summary>
        /// The true argument also expands the nested group rows, not only the top level.
        /// </summary>
        [CommandHandler("ProcessTrackingGridExpandAll")]
        public void ExpandAll_Click(object sender, EventArgs e)
        {
            (ProcessGrid).DisplayLayout.Rows.ExpandAll(true);
        }

        [CommandHandler("ProcessTrackingGridCollapseAll")]
        public void CollapseAll_Click(object sender, EventArgs e)
        {
            (ProcessGrid).DisplayLayout.Rows.CollapseAll(true);

        }
        /// <summary>
        /// Disposes the injected presenter along with the designer's components.
        /// </summary>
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
