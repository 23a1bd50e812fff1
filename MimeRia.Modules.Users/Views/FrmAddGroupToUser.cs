/*
 * Lets the user pick groups from the list the work item holds, and hands the picks back through
 * that same property. On Load the grid is filled from UserManagerWorkItem.GroupCollection. OK
 * replaces that collection with only the chosen groups, closes the form, and publishes
 * UserGroupsAltered within the work item. So GroupCollection must be set before the form is shown.
 */
using System;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>Offers the work item's GroupCollection; OK leaves the chosen groups there and tells the user dialog.</summary>
    public class FrmAddGroupToUser : bribeLioViewBase
    {
        public CntrlGroupDetailsGrid cntrlGroupDetailsGrid1 = new CntrlGroupDetailsGrid { Dock = DockStyle.Fill };

        [EventPublication("topic://bribeLioEventBroker/UserGroupsAltered", PublicationScope.WorkItem)]
        public event EventHandler UserGroupsAltered;

        public FrmAddGroupToUser()
        {
            Text = "Add User to Groups";
            ListDialog.Build(this, cntrlGroupDetailsGrid1, btOK_Click);
            // Filling waits for Load because the work item is injected after construction.
            Load += delegate
            {
                cntrlGroupDetailsGrid1.GroupCollection = UserManagerWorkItem.GroupCollection;
                cntrlGroupDetailsGrid1.PopulateData();
            };
        }

        [ServiceDependency]
        public UserManagerWorkItem UserManagerWorkItem { get; set; }

        private void btOK_Click(object sender, EventArgs e)
        {
            PermissionGroupCollection chosen = new PermissionGroupCollection();
            // Rows are matched to groups by name, so two groups with the same name would both be
            // taken for one row.
            foreach (UltraGridRow row in ListDialog.ChosenRows(cntrlGroupDetailsGrid1.GroupGrid))
                foreach (PermissionGroup group in UserManagerWorkItem.GroupCollection)
                    if (group.PermissionGroupName == row.Cells[0].Text)
                        chosen.Add(group);
            UserManagerWorkItem.GroupCollection = chosen;
            Close();
            // Nothing is published when no row was chosen, but the collection has still been
            // replaced by the empty list.
            if (chosen.Count > 0 && UserGroupsAltered != null)
                UserGroupsAltered(this, EventArgs.Empty);
        }
    }
}
