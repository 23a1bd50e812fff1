/*
 * Lets the user pick users from the work item's UserCollection and hands the picks back through
 * that same property. On Load the grid is filled from it. OK keeps only the chosen users there,
 * closes the form, and publishes GroupUsersAltered within the work item. So UserCollection must be
 * set before the form is shown.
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
    /// <summary>Offers the work item's UserCollection; OK leaves the chosen users there and tells the group dialog.</summary>
    public class FrmAddUserToGroup : bribeLioViewBase
    {
        public CntrlUserDetailsGrid cntrlUserDetailsGrid1 = new CntrlUserDetailsGrid { Dock = DockStyle.Fill };

        [EventPublication("topic://bribeLioEventBroker/GroupUsersAltered", PublicationScope.WorkItem)]
        public event EventHandler GroupUsersAltered;

        public FrmAddUserToGroup()
        {
            Text = "Add Users to Group";
            ListDialog.Build(this, cntrlUserDetailsGrid1, btOK_Click);
            // Filling waits for Load because the work item is injected after construction.
            Load += delegate
            {
                cntrlUserDetailsGrid1.UserCollection = UserManagerWorkItem.UserCollection;
                cntrlUserDetailsGrid1.PopulateData();
            };
        }

        [ServiceDependency]
        public UserManagerWorkItem UserManagerWorkItem { get; set; }

        private void btOK_Click(object sender, EventArgs e)
        {
            UserCollection chosen = new UserCollection();
            // Rows are matched to users by user name, so every user sharing that name is taken.
            foreach (UltraGridRow row in ListDialog.ChosenRows(cntrlUserDetailsGrid1.UserGrid))
                foreach (User user in UserManagerWorkItem.UserCollection)
                    if (user.UserName == row.Cells[0].Text)
                        chosen.Add(user);
            UserManagerWorkItem.UserCollection = chosen;
            Close();
            // With no row chosen, no event fires, yet UserCollection is already the empty list.
            if (chosen.Count > 0 && GroupUsersAltered != null)
                GroupUsersAltered(this, EventArgs.Empty);
        }
    }
}
