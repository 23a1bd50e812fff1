using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Modules.Users.Services;
using MimeRia.Modules.Users;
using MimeRia.Modules.Users.Views;


namespace MimeRia.Modules.Users
{   
    public class GroupPropertiesPresenter : bribeLioPresenterBase<IGroupProperties>
    {
        private UserManagerService userService = null;
        private PermissionGroup group = null;

        /// <summary>
        /// Subscribers in the same work item are notified through the event broker topic whenever a
        /// group is saved or deleted, so they can refresh their views.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/GroupAltered", PublicationScope.WorkItem)]
        public event EventHandler GroupAltered;

        public GroupPropertiesPresenter() { }

        [ServiceDependency]
        public UserManagerService UserService
        {
            get { return userService; }
            set { userService = value; }
        }

        public PermissionGroup Group
        {
            get { return group; }
            set { group = value; }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();
        }

        public void OnCloseView()
        {
            base.CloseView();
        }

        public PermissionGroup GetGroup(string groupName)
        {
            // The fetched group replaces the cached one, so later calls to SaveGroup,
            // SetUpAddUserToGroup and SaveNewUserGroupAssignments act on this group.
            group = UserService.GetPermissionGroup(groupName);
            return group;
        }

        private void RaiseGroupAlteredEvent()
        {
            // There are no subscribers when the event is null, so raising is skipped.
            if (GroupAltered != null)
            {
                GroupAltered(this, System.EventArgs.Empty);
            }
        }

        public UserManagerWorkItem UserManagerWorkItem
        {
            // Looks up the child work item registered under the id "UserManagerWorkItem" in this
            // presenter's work item.
            get { return (UserManagerWorkItem)this.bribeLioWorkItem.WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem"); }
        }

        internal void SaveGroup()
        {
            // Saves whatever the Group property currently holds, then notifies listeners.
            UserService.SavePermissionGroup(this.Group);
            RaiseGroupAlteredEvent();
        }

        public bool DeleteGroups(ArrayList groupIds)
        {
            bool FlagSuccess;
            FlagSuccess = userService.DeleteGroups(groupIds);
            // The event is raised whether or not the delete succeeded; callers learn the outcome
            // only from the returned flag.
            RaiseGroupAlteredEvent();
            return FlagSuccess;
        }

        /// <summary>
        ///  Fetches a list of all existing users from the db that are not members of the current group
        /// </summary>
        internal void SetUpAddUserToGroup()
        {
            // First retrieve all users from the db
            UserCollection users = userService.GetUserCollection();
            // Now compare the resulting user collection with the members of the selected group.  We only want to show
            // users who aren't already a member of this group.
            if (group.PermissionGroupUsers != null)
            {
                foreach (User _user in group.PermissionGroupUsers)
                {
                    // Each existing member is removed from the full list by UserID, leaving only
                    // candidates not yet in the group.
                    users.Remove(_user.UserID);
                }
            }
            else
            {
                // An empty collection is attached so the group always has a member list for the
                // add dialog and SaveNewUserGroupAssignments to use.
                group.PermissionGroupUsers = new UserCollection();
            }

            // The filtered list is handed to the work item so the add-user form can read it.
            UserManagerWorkItem.UserCollection = (UserCollection)users;
            // Now get a reference to the form and make it visible.
            IList<FrmAddUserToGroup> greatlistoffrmaddusertogroup = this.UserManagerWorkItem.SmartParts.FindByType<FrmAddUserToGroup>();
            // Takes the first registered add-user form; indexing throws if none is registered.
            FrmAddUserToGroup frmAdd = greatlistoffrmaddusertogroup[0];
            // Blocks until the modal dialog closes.
            frmAdd.ShowDialog();
        }

        public void SaveNewUserGroupAssignments()
        {
            // Permissions are merged for every current member, including users who were already in
            // the group.
            foreach (User _user in group.PermissionGroupUsers)
                UserManagerWorkItem.mergePermissions(group, _user);
        }
    }
}
