using System.Collections;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace MimeRia.Infrastructure.Library.UI.SharedSmartParts
{
    /// <summary>The schedule of sites, their jobs and each job's processes, as one grid of three bands.</summary>
    public class SiteCollectionScheduleGridView : UserControl
    {
        private readonly UltraGrid siteScheduleGrid = new UltraGrid();
        private readonly BindingSource siteCollectionBindingSource = new BindingSource();
        private SiteCollection siteCollection = new SiteCollection();

        public SiteCollectionScheduleGridView()
        {
            siteScheduleGrid.Dock = DockStyle.Fill;
            Controls.Add(siteScheduleGrid);
            TypeFilterList = new ArrayList();
        }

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
