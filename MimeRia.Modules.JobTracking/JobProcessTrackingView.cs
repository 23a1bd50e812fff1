/*
 * Shows sites and their job processes in a schedule grid, lets the user pick each process's
 * status, and saves the whole collection through the presenter after every cell edit. The
 * presenter is injected through the Presenter setter, which also wires the view back to it. When
 * the event broker reports a click on the site/job tree, the clicked sites are sorted by ID and
 * rebound to the grid with every row expanded.
 */
using System;
using MimeRia.Modules.JobTracking.Interface;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.UI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Collections;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI.SharedSmartParts;
using Infragistics.Win;
using Infragistics.Win.Misc;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Modules.SharedServices.Services.Interface.Constants;

namespace MimeRia.Modules.JobTracking
{
    [SmartPart]
    public partial class JobProcessTrackingView : bribeLioUserControlBase, IJobProcessTrackingView
    {
        private JobProcessTrackingViewPresenter _presenter;


        public JobProcessTrackingView()
        {
            InitializeComponent();
            // Starts with an empty collection so the grid has something bound before the first
            // tree click.
            siteCollectionScheduleGridView1.SiteCollection = new SiteCollection();
            // A process's status is picked in the schedule, and each pick is saved once the edit ends.
            ValueList statuses = new ValueList();
            // Both the stored value and the shown text are the enum's description, so a cell holds
            // the description string, not the enum member.
            foreach (ProcessStatusEnum status in Enum.GetValues(typeof(ProcessStatusEnum)))
                statuses.ValueListItems.Add(bribeLioUtility.GetEnumDescription(status), bribeLioUtility.GetEnumDescription(status));
            siteCollectionScheduleGridView1.ProcessStatusList = statuses;
            siteCollectionScheduleGridView1.SiteScheduleGrid.AfterCellUpdate += delegate
            {
                // BeginInvoke defers the save until the grid has finished the current edit; the
                // handler reads _presenter, which the Presenter setter fills after construction.
                BeginInvoke((MethodInvoker)delegate { _presenter.SaveProcesses(siteCollectionScheduleGridView1.SiteCollection); });
            };
        }

        [CreateNew]
        public JobProcessTrackingViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();
        }

        [EventSubscription("topic://bribeLioEventBroker/SiteJobTreeNodeClicked")]
        public void SiteJobTreeClick(object sender, EventArgs e)
        {
            // The publisher passes the selected sites as the sender, so any other sender type
            // makes this cast throw.
            SiteCollection ColSite = (SiteCollection)sender;
            siteCollectionScheduleGridView1.Refresh();
            // Clears the binding before the sorted collection is assigned.
            siteCollectionScheduleGridView1.SiteCollectionBindingSource.DataSource = new SiteCollection();
            siteCollectionScheduleGridView1.SiteCollection = SortSiteCollection(ColSite);
            siteCollectionScheduleGridView1.SiteScheduleGrid.DisplayLayout.Rows.ExpandAll(true);
        }

        private SiteCollection SortSiteCollection(SiteCollection UnSortedSiteCollection )
        {
            // Orders sites by ascending SiteID, e.g. IDs 7, 3, 5 give 3, 5, 7; each sorted ID is
            // matched back to its site by scanning the unsorted collection.
            ArrayList alist = new ArrayList();
            SiteCollection newSiteCollection = new SiteCollection();

            foreach (Site tempSite in UnSortedSiteCollection)
                alist.Add(tempSite.SiteID);

            alist.Sort();

            foreach (int SiteId in alist)
            {
                foreach (Site site in UnSortedSiteCollection)
                {
                    if (SiteId == site.SiteID)
                    {
                        newSiteCollection.Add(site);
                    }
                }
            }
            return newSiteCollection;
        }
    }
}
