/*
 * Edits one permission group, with a members tab and a permissions tab, and saves it through its
 * presenter. Load decides where the group comes from and fills both tabs from Presenter.Group;
 * after that, every edit changes that one object. OK validates the name, copies the text boxes and
 * permission grid into the object, then saves the group and its new members. Closing sets
 * Presenter.Group back to null, the state Load reads as not a duplicate.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.Users.Views
{
    /// <summary>
    /// Add, duplicate or edit one permission group: its name, description, members and rights.
    /// A duplicate comes in through Presenter.Group, an edit by name through the work item's Group;
    /// add and duplicate leave the name box enabled, edit doesn't.
    /// </summary>
    public class FrmGroupProperties : bribeLioViewBase
    {
        /// <summary>
        /// Load and OK read this box's Enabled state as the mode: disabled means an existing group
        /// is edited by name.
        /// </summary>
        public UltraTextEditor txtGroupName = new UltraTextEditor { Location = new Point(100, 10), Size = new Size(300, 21), MaxLength = 100 };
        private UltraTextEditor txtDescription = new UltraTextEditor { Location = new Point(100, 38), Size = new Size(300, 21), MaxLength = 500 };
        public CntrlUserDetailsGrid cntrlUserDetailsGrid1 = new CntrlUserDetailsGrid { Location = new Point(6, 6), Size = new Size(440, 200) };
        public CntrlPermissions cntrlPermissions1 = new CntrlPermissions { Dock = DockStyle.Fill };

        public FrmGroupProperties()
        {
            TabControl tabs = new TabControl { Location = new Point(6, 70), Size = new Size(460, 270) };
            TabPage members = new TabPage("Members");
            TabPage permissions = new TabPage("Permissions");
            Button btnAdd = new Button { Text = "Add...", Location = new Point(290, 212) };
            Button btnRemove = new Button { Text = "Remove", Location = new Point(370, 212) };
            Button btOK = new Button { Text = "OK", Location = new Point(306, 350) };
            Button btCancel = new Button { Text = "Cancel", Location = new Point(390, 350), DialogResult = DialogResult.Cancel };
            btnAdd.Click += delegate { Presenter.SetUpAddUserToGroup(); };
            btnRemove.Click += btnRemove_Click;
            btOK.Click += btOK_Click;
            members.Controls.AddRange(new Control[] { cntrlUserDetailsGrid1, btnAdd, btnRemove });
            permissions.Controls.Add(cntrlPermissions1);
            tabs.TabPages.AddRange(new TabPage[] { members, permissions });
            Controls.AddRange(new Control[] { new UltraLabel { Text = "Group Name", Location = new Point(10, 12), AutoSize = true }, txtGroupName,
                new UltraLabel { Text = "Description", Location = new Point(10, 40), AutoSize = true }, txtDescription, tabs, btOK, btCancel });
            ClientSize = new Size(472, 382);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = false;
            StartPosition = FormStartPosition.CenterParent;
            CancelButton = btCancel;
            Text = "Edit Group";
            Load += FrmGroupProperties_Load;
        }

        [CreateNew]
        public GroupPropertiesPresenter Presenter { get; set; }

        [ServiceDependency]
        public UserManagerWorkItem UserManagerWorkItem { get; set; }

        private void FrmGroupProperties_Load(object sender, EventArgs e)
        {
            // The name is read and the work item's Group cleared first, so the hand-off is used
            // once and its getter later returns a new, empty group.
            string groupName = UserManagerWorkItem.Group.PermissionGroupName;
            UserManagerWorkItem.Group = null;
            // A group already on the presenter is a duplicate. A disabled name box with a name
            // means an edit loaded by that name. Anything else, including an edit with no name,
            // becomes a new group.
            if (Presenter.Group != null)
                Presenter.Group.PermissionGroupID = 0;      // a duplicate is saved as a new group
            else if (!txtGroupName.Enabled && !string.IsNullOrEmpty(groupName))
                Presenter.GetGroup(groupName);
            else
            {
                Presenter.Group = new PermissionGroup();
                Presenter.Group.PermissionGroupUsers = new UserCollection();
                // A new group still needs a role list for the permissions grid, so one is fetched
                // with ID 0 rather than left null.
                Presenter.Group.Roles = Presenter.UserService.GetGroupRoles(0);
            }
            txtGroupName.Text = Presenter.Group.PermissionGroupName;
            txtDescription.Text = Presenter.Group.PermissionGroupDescription;
            // Only GroupRoles is set, so the grid uses group mode as long as its Roles stays null.
            cntrlPermissions1.GroupRoles = Presenter.Group.Roles;
            cntrlPermissions1.PopulateData();
            PopulateMembers();
        }

        private void PopulateMembers()
        {
            cntrlUserDetailsGrid1.UserCollection = Presenter.Group.PermissionGroupUsers;
            cntrlUserDetailsGrid1.PopulateData();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            base.OnFormClosed(e);
            Presenter.Group = null;
        }

        /// <summary>Adds the users chosen in the add-user dialog to the members.</summary>
        [EventSubscription("topic://bribeLioEventBroker/GroupUsersAltered", ThreadOption.UserInterface)]
        public void OnGroupUsersAltered(object sender, EventArgs e)
        {
            // The work item's UserCollection holds the users the add-user dialog kept, since that
            // dialog replaces it just before publishing.
            foreach (User user in UserManagerWorkItem.UserCollection)
                Presenter.Group.PermissionGroupUsers.Add(user);
            PopulateMembers();
        }

        private void btnRemove_Click(object sender, EventArgs e)
        {
            foreach (UltraGridRow row in ListDialog.ChosenRows(cntrlUserDetailsGrid1.UserGrid))
                Presenter.Group.PermissionGroupUsers.Remove(row.Cells[0].Text);
            PopulateMembers();
        }

        private void btOK_Click(object sender, EventArgs e)
        {
            string name = txtGroupName.Text.Trim();
            if (!Presenter.ValidationService.Validate(name, "VD_0001", "Group Name"))
                return;
            // The existence check runs only when the name box is enabled, and a lookup returning
            // ID 0 is taken as no such group.
            if (txtGroupName.Enabled && Presenter.UserService.GetPermissionGroup(name).PermissionGroupID != 0)
            {
                Presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("The group " + name + " already exists.", DisplayOption.OK, "Information");
                return;
            }
            Presenter.Group.PermissionGroupName = name;
            Presenter.Group.PermissionGroupDescription = txtDescription.Text;
            // Rights are read back from the grid into Presenter.Group.Roles before saving, so
            // ticks made since Load are kept.
            cntrlPermissions1.PopulateEntity();
            Presenter.SaveGroup();
            Presenter.SaveNewUserGroupAssignments();
            Close();
        }
    }
}
