/*
 * Shows the batch detail view as a tab in the tabbed MDI workspace named RightWorkspace. Both the
 * explorer-bar group command and ModuleController.AddViews reach SetTabWorkSpace. That method
 * fills one shared tab info object, hides whatever part is active, and shows the part registered
 * as BatchDetailSpace.
 */
using System;
using Infragistics.Practices.CompositeUI.WinForms;
using Infragistics.Win.UltraWinTabbedMdi;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Modules.CutOptimizer.Constants;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.CutOptimizer.Properties;

namespace MimeRia.Modules.CutOptimizer
{
    public class CutOptimizerWorkItem : bribeLioWorkItem
    {
        /// <summary>
        /// One instance is reused for every SetTabWorkSpace call, and its title, image and group
        /// are overwritten each time.
        /// </summary>
        UltraMdiTabSmartPartInfo tabSmartPartInfo = new UltraMdiTabSmartPartInfo();

        #region Constructor
        public CutOptimizerWorkItem()
        {
        }
        #endregion

        #region Properties
        public UltraMdiTabWorkspace TabWorkspace
        {
            // The cast fails if the workspace under this name is not an UltraMdiTabWorkspace.
            get { return (UltraMdiTabWorkspace)this.Workspaces["RightWorkspace"]; }
        }
        public UltraMdiTabSmartPartInfo TabSmartPartInfo
        {
            get { return tabSmartPartInfo; }
            set { tabSmartPartInfo = value; }
        }
        #endregion

        #region Commands
        [CommandHandler(CommandNames.CutOptimizerClick)]
        public void workSpace_GroupClick(object sender, EventArgs e)
        {
            TopMostDisplayed = false;
            // Exact, case-sensitive match on the group caption; a click in any other group only
            // sets TopMostDisplayed to false.
            if (ShellService.ActiveGroupText == "Cut Optimizer")
            {
                SetTabWorkSpace("Cut Optimizer");
            }
        }
        #endregion

        #region Utility
        internal void SetTabWorkSpace(string title)
        {
            this.TabSmartPartInfo.Title = title;
            this.TabSmartPartInfo.Image = Resources.CutOptimizer;
            this.TabSmartPartInfo.PreferredGroup = "Cut Optimizer";
            // Null on the first show, when no part is active yet.
            if (this.TabWorkspace.ActiveSmartPart != null)
            {
                this.TabWorkspace.Hide(this.TabWorkspace.ActiveSmartPart);
            }
            this.TabWorkspace.TabSettings.TabWidth = 100;
            this.ShowTab(this.SmartParts.Get("BatchDetailSpace"), this.TabSmartPartInfo);
        }
        #endregion
    }
}
