using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace MimeRia.Infrastructure.Library.UI.SharedSmartParts
{
    /// <summary>The schedule of sites, their jobs and each job's processes, as one grid of three bands.</summary>
    [SmartPart]
    public class SiteCollectionScheduleGridView : UserControl
    {
        private readonly UltraGrid siteScheduleGrid = new UltraGrid();
        private readonly BindingSource siteCollectionBindingSource = new BindingSource();
        private SiteCollection siteCollection = new SiteCollection();

        // Each band's shown columns as Key=Caption, in order; the other bands (products, process links) stay hidden.
        private static readonly Dictionary<string, string[]> shownColumns = new Dictionary<string, string[]>
        {
            { "Band 0", new[] { "SiteName=Site" } },
            { "JobCollection", new[] { "JobName=Job", "JobGroup=Job Group", "WorkflowJobType=Job Type", "ShipDate=Ship Date", "Status=Status" } },
            { "JobProcessCollection", new[] { "ProcessGroup=Process Group", "Process=Process", "ProcessStatusName=Status", "StartDate=Start Date", "EndDate=End Date" } },
        };

        public SiteCollectionScheduleGridView()
        {
            siteScheduleGrid.Dock = DockStyle.Fill;
            Controls.Add(siteScheduleGrid);
            TypeFilterList = new ArrayList();
            siteScheduleGrid.InitializeLayout += SiteScheduleGrid_InitializeLayout;
            siteScheduleGrid.InitializeRow += SiteScheduleGrid_InitializeRow;
            siteScheduleGrid.AfterCellUpdate += SiteScheduleGrid_AfterCellUpdate;
        }

        /// <summary>The process statuses that a process's status may be set to; without them the schedule is read-only.</summary>
        public ValueList ProcessStatusList { get; set; }

        private void SiteScheduleGrid_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            foreach (UltraGridBand band in e.Layout.Bands)
            {
                string[] shown;
                // A hidden band's columns are hidden too, so that they take no room in the grid.
                band.Hidden = !shownColumns.TryGetValue(band.Key, out shown);
                shown = shown ?? new string[0];
                if (band.Key == "JobProcessCollection" && !band.Columns.Exists("ProcessStatusName"))
                    band.Columns.Add("ProcessStatusName").DataType = typeof(string);
                List<string> keys = new List<string>();
                foreach (string column in shown) keys.Add(column.Split('=')[0]);
                foreach (UltraGridColumn column in band.Columns)
                {
                    int at = keys.IndexOf(column.Key);
                    // Only hides, so that a column that the owner hid stays hidden.
                    if (at < 0) { column.Hidden = true; continue; }
                    column.Header.Caption = shown[at].Split('=')[1];
                    column.Header.VisiblePosition = at;
                    column.CellActivation = column.Key == "ProcessStatusName" && ProcessStatusList != null ? Activation.AllowEdit : Activation.NoEdit;
                    if (column.Key == "ProcessStatusName") column.ValueList = ProcessStatusList;
                }
            }
        }

        private void SiteScheduleGrid_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            JobProcess process = e.Row.ListObject as JobProcess;
            if (process != null) e.Row.Cells["ProcessStatusName"].Value = process.ProcessStatus.ProcessStatusName;
        }

        /// <summary>A status picked for a process is the process's new status, marked for saving.</summary>
        private void SiteScheduleGrid_AfterCellUpdate(object sender, CellEventArgs e)
        {
            JobProcess process = e.Cell.Row.ListObject as JobProcess;
            if (process == null || e.Cell.Column.Key != "ProcessStatusName" || Equals(e.Cell.Value, process.ProcessStatus.ProcessStatusName)) return;
            process.ProcessStatus = new ProcessStatus();
            process.ProcessStatus.ProcessStatusName = (string)e.Cell.Value;
            process.EntityAction = EntityAction.Update;
        }

        /// <summary>Before its owner edits again, processes added or changed here and not yet saved are handed on for saving.</summary>
        [EventSubscription(EventTopicNames.CheckForDirtyJobProcesses)]
        public void OnCheckForDirtyJobProcesses(object sender, EventArgs e)
        {
            foreach (Site site in siteCollection)
                foreach (Job job in site.JobCollection ?? new JobCollection())
                    if (job.JobProcessCollection != null && job.JobProcessCollection.Exists(p => p.EntityAction != EntityAction.UnChanged))
                    {
                        if (SaveJobProcessCollection != null) SaveJobProcessCollection(this, EventArgs.Empty);
                        return;
                    }
        }

        [EventPublication(EventTopicNames.SaveJobProcessCollection, PublicationScope.Global)]
        public event EventHandler SaveJobProcessCollection;

        public bribeLioWorkItem bribeLioWorkItem { get; set; }
        public Status CurrentFilterStatus { get; set; }
        public ArrayList TypeFilterList { get; set; }
        public UltraGrid SiteScheduleGrid { get { return siteScheduleGrid; } }
        public BindingSource SiteCollectionBindingSource { get { return siteCollectionBindingSource; } }

        public SiteCollection SiteCollection
        {
            get { return siteCollection; }
            set
            {
                siteCollection = value;
                siteCollectionBindingSource.DataSource = value;
                siteScheduleGrid.DataSource = siteCollectionBindingSource;
            }
        }

        /// <summary>Shows the job alone, under a site named as its parent node.</summary>
        public void PopulateDataForJob(Job job, PSJData jobNode)
        {
            Site site = new Site();
            site.SiteName = jobNode != null && jobNode.Parent != null ? jobNode.Parent.Description : string.Empty;
            site.JobCollection = new JobCollection();
            site.JobCollection.Add(job);
            SiteCollection sites = new SiteCollection();
            sites.Add(site);
            SiteCollection = sites;
        }

        /// <summary>Shows the site with those of its jobs that have the status (All shows every job).</summary>
        public void PopulateDataForSite(Site site, Status status)
        {
            CurrentFilterStatus = status;
            Site shown = new Site();
            shown.SiteName = site.SiteName;
            shown.JobCollection = new JobCollection();
            if (site.JobCollection != null)
                foreach (Job job in site.JobCollection)
                    if (status == Status.All || job.Status == status)
                        shown.JobCollection.Add(job);
            SiteCollection sites = new SiteCollection();
            sites.Add(shown);
            SiteCollection = sites;
        }
    }
}
