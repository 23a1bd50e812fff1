using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.Users
{
    /// <summary>The user manager's work item: its dialogs, and the user, group and lists that they hand to each other.</summary>
    public class UserManagerWorkItem : WorkItem
    {
        private User user;
        private PermissionGroup group;

        [ServiceDependency]
        public UserManagerService UserService { get; set; }

        /// <summary>The user that the next properties dialog opens (an empty one when none is set).</summary>
        public User User
        {
            get { return user ?? (user = new User()); }
            set { user = value; }
        }

        /// <summary>The group that the next group dialog opens (an empty one when none is set).</summary>
        public PermissionGroup Group
        {
            get { return group ?? (group = new PermissionGroup()); }
            set { group = value; }
        }

        /// <summary>The users that the add-user dialog offers, then the ones it chose.</summary>
        public UserCollection UserCollection { get; set; }

        /// <summary>The groups that the add-group dialog offers, then the ones it chose.</summary>
        public PermissionGroupCollection GroupCollection { get; set; }

        /// <summary>Shows the next user properties dialog's permissions read-only.</summary>
        public bool DisableGrid { get; set; }

        /// <summary>Adds the group's rights to the user's rights, role by role; a stored user keeps them at once.</summary>
        public void mergePermissions(PermissionGroup group, User user)
        {
            if (group.Roles == null)
                group.Roles = UserService.GetGroupRoles(group.PermissionGroupID);
            if (user.Roles == null)
                user.Roles = UserService.GetUserRoles(user.UserID, user.UserName);
            foreach (PermissionGroupRole groupRole in group.Roles)
                foreach (UserRole role in user.Roles)
                    if (role.RoleID == groupRole.RoleID)
                    {
                        role.CanRead |= groupRole.CanRead;
                        role.CanCreate |= groupRole.CanCreate;
                        role.CanUpdate |= groupRole.CanUpdate;
                        role.CanDelete |= groupRole.CanDelete;
                    }
            if (user.UserID != 0)
                UserService.SaveUserRoles(user.UserID, user.UserName, user.Roles);
        }
    }
}
