/*
 * Work item holding the job tracking state and switching the right-hand tab workspace between the
 * Processes and Jobs views. A TrackingClick command, raised by the explorer bar group, shows
 * whichever view TrackingView names, and setTabWorkspace hides the active smart part before
 * showing the chosen one. The smart parts it looks up by name are added by the module controller,
 * so they must be registered before the first click.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Practices.CompositeUI.WinForms.Infragistics;
using MimeRia.Modules.JobTracking.Interface;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI.UIElements;
using MimeRia.Modules.JobTracking.Helper;

namespace MimeRia.Modules.JobTracking
{
    public class JobTrackingWorkItem : MimeRia.Infrastructure.Interface.bribeLioWorkItem
    {
        /// <summary>
        /// Unlike the two lists below, this one starts as null until set.
        /// </summary>
        private List<ProcessBase > siteTreeCollection;
        private List<ProcessBase > processGroupTreeCollection = new  List<ProcessBase>();
        private List<ProcessBase > processTreeCollection = new  List<ProcessBase>();
        /// <summary>
        /// Any value other than "Processes" selects the Jobs view.
        /// </summary>
        private System.String trackingView = "Processes";

        public JobTrackingWorkItem()
        { }

        public List<ProcessBase> ProcessGroupTreeCollection
        {
            get { return processGroupTreeCollection; }
            set { processGroupTreeCollection = value; }
        }

        public List<ProcessBase> ProcessTreeCollection
        {
            get { return processTreeCollection; }
            set { processTreeCollection = value; }
        }

        public List<ProcessBase> SiteTreeCollection
        {
            get { return siteTreeCollection; }
            set { siteTreeCollection = value; }
        }

        public UltraMdiTabWorkspace TabWorkspace
        {
            // The cast throws if the RightWorkspace workspace is not an UltraMdiTabWorkspace.
            get { return (UltraMdiTabWorkspace)Workspaces["RightWorkspace"]; }
        }

        public string TrackingView
        {
            get { return trackingView; }
            set { trackingView = value; }
        }

        [CommandHandler("TrackingClick")]
        public void workSpace_GroupClick(object sender, EventArgs e)
        {
            // Ignores the command unless the shell's active group is titled Tracking.
            if (ShellService.ActiveGroupText  == "Tracking")
            {
                if (TrackingView == "Processes")
                    setTabWorkspace("Processes", "ProcessTrackingView");
                else
                    setTabWorkspace("Jobs", "JobProcessTrackingView");
            }
        }

        public void setTabWorkspace(string TabTitle, string SmartPartName)
        {
            UltraMdiTabSmartPartInfo info = new UltraMdiTabSmartPartInfo();
            info.Title = TabTitle;
            info.PreferredGroup = "JobTracking";
            // The tab title doubles as the resource key, so "Jobs" loads the resource named Jobs;
            // a missing key gives a null image.
            info.Image = (Image)MimeRia.Modules.JobTracking.Properties.Resource.ResourceManager.GetObject(TabTitle);

            if (TabWorkspace.ActiveSmartPart != null)
            {
                // Hides the current part so the new one replaces it in the workspace.
                TabWorkspace.Hide(TabWorkspace.ActiveSmartPart);
            }
            TabWorkspace.TabSettings.TabWidth = 90;
            TabWorkspace.Show(SmartParts.Get(SmartPartName), info);
        }
    }
}
