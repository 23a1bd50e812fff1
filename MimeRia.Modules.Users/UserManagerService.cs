/*
 * Reads and writes users and permission groups by invoking each entity's own parameterless Load,
 * Save or Delete method through reflection, then committing on the data manager. Role rights come
 * from direct queries on the assignment tables, matched to roles by id text. A save runs in two
 * passes: the entity is saved and committed, its database id is read back by name, then it and its
 * contact, rights and members are saved with that id before a final commit.
 */
using System.Collections;
using System.Reflection;
using System.Threading;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Constants;
using Orm = MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Modules.Users
{
    /// <summary>
    /// Loads, saves and deletes users and permission groups through the business entities' own
    /// Load, Save and Delete steps on the shared data manager, committing each change.
    /// </summary>
    public class UserManagerService
    {
        /// <summary>
        /// DeleteUser compares against this exactly and case-sensitively, so only this spelling is
        /// shielded from deletion.
        /// </summary>
        private const string Administrator = "Administrator";

        /// <summary>
        /// Looks up a public or non-public instance method of that name with no parameters and
        /// invokes it; an unknown name leaves GetMethod null, and an exception inside the step
        /// arrives wrapped in TargetInvocationException.
        /// </summary>
        private static void Call(object entity, string step)
        {
            entity.GetType().GetMethod(step, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public, null, System.Type.EmptyTypes, null).Invoke(entity, null);
        }

        /// <summary>
        /// Asks EntityHelper for the data manager on every read; the queries below set criteria and
        /// fetch in separate reads.
        /// </summary>
        private static Orm.DataManager Data
        {
            get { return EntityHelper.GetDataManager(); }
        }

        public UserCollection GetUserCollection()
        {
            UserCollection users = new UserCollection();
            Call(users, bribeLioConstants.Load);
            return users;
        }

        public bool DoesUserExist(string userName)
        {
            return User.GetUser(userName) != null;
        }

        /// <summary>The stored user of that name with roles, contact and groups; an empty name gives a new user.</summary>
        public User GetUser(string userName)
        {
            // A null or empty name skips the load and returns an unsaved user.
            User user = new User();
            if (!string.IsNullOrEmpty(userName))
            {
                user.UserName = userName;
                Call(user, bribeLioConstants.Load);
            }
            user.Roles = GetUserRoles(user.UserID, user.UserName);
            user.ContactAddress = new ContactAddress();
            // The contact is loaded only for a stored user; otherwise it stays an empty
            // ContactAddress.
            if (user.UserID != 0)
            {
                user.ContactAddress.UserID = user.UserID;
                Call(user.ContactAddress, bribeLioConstants.Load);
            }
            if (user.PermissionGroups == null)
                user.PermissionGroups = new PermissionGroupCollection();
            return user;
        }

        /// <summary>Every role but Guest, with the rights that the user holds in it.</summary>
        public UserRoleCollection GetUserRoles(int userId, string userName)
        {
            UserRoleCollection roles = new UserRoleCollection();
            // Starts from the full role list and overlays the stored rights; a role with no
            // assignment row keeps the rights LoadRoleForNewUser gave it.
            roles.LoadRoleForNewUser();
            roles.UserID = userId;
            roles.UserName = userName;
            // Clearing first drops criteria left from an earlier query before filtering by this
            // user's id.
            Data.QueryCriteria.Clear();
            Data.QueryCriteria.And(Orm.JoinPath.UserRoleAssignment.Columns.UserID, userId);
            foreach (Orm.UserRoleAssignment assignment in Data.GetUserRoleAssignmentCollection())
                foreach (UserRole role in roles)
                    if (role.RoleID == assignment.RoleID.ToString())
                    {
                        role.CanRead = (bool)assignment.PermissionRead;
                        role.CanCreate = (bool)assignment.PermissionCreate;
                        role.CanUpdate = (bool)assignment.PersmissionUpdate;
                        role.CanDelete = (bool)assignment.PermissionDelete;
                    }
            return roles;
        }

        public void SaveUserRoles(int userId, string userName, UserRoleCollection roles)
        {
            roles.UserID = userId;
            roles.UserName = userName;
            Call(roles, bribeLioConstants.Save);
            Data.CommitAll();
        }

        /// <summary>Saves the user, then (with the id that the database gave) his contact, rights and groups.</summary>
        public bool SaveUser(User user)
        {
            Call(user, bribeLioConstants.Save);
            // This first commit writes the user row so that the lookup by name below can read the
            // id the database gave it.
            Data.CommitAll();
            user.UserID = (int)User.GetUser(user.UserName).UserID;
            // The user is saved a second time once UserID holds that id, before the contact,
            // rights and groups are keyed to it.
            Call(user, bribeLioConstants.Save);
            if (user.ContactAddress != null)
            {
                user.ContactAddress.UserID = user.UserID;
                Call(user.ContactAddress, bribeLioConstants.Save);
            }
            if (user.Roles != null)
            {
                user.Roles.UserID = user.UserID;
                user.Roles.UserName = user.UserName;
                Call(user.Roles, bribeLioConstants.Save);
            }
            if (user.PermissionGroups != null)
                user.SaveUserGroupRelation();
            Data.CommitAll();
            return true;
        }

        /// <summary>Deletes the user with his contact; never Administrator nor the last user.</summary>
        public bool DeleteUser(string userName)
        {
            // Refuses Administrator, any delete that would leave no users (a count of one or
            // none), and a name that isn't stored; each check loads from the store.
            if (userName == Administrator || GetUserCollection().Count <= 1 || !DoesUserExist(userName))
                return false;
            User user = new User();
            user.UserName = userName;
            Call(user, bribeLioConstants.Load);
            ContactAddress contact = new ContactAddress();
            contact.UserID = user.UserID;
            // The contact is found by the user id just loaded and deleted before the user, both in
            // one commit.
            Call(contact, bribeLioConstants.Delete);
            Call(user, bribeLioConstants.Delete);
            Data.CommitAll();
            return true;
        }

        public bool DeleteUsers(ArrayList userNames)
        {
            bool success = true;
            // Every name is tried even after a failure; e.g. ["Administrator", "ann"] may still
            // delete ann but returns false.
            foreach (string userName in userNames)
                success &= DeleteUser(userName);
            return success;
        }

        public PermissionGroupCollection GetPermissionGroupCollection()
        {
            PermissionGroupCollection groups = new PermissionGroupCollection();
            Call(groups, bribeLioConstants.Load);
            return groups;
        }

        /// <summary>The stored group of that name with its members and rights.</summary>
        public PermissionGroup GetPermissionGroup(string groupName)
        {
            PermissionGroup group = new PermissionGroup();
            group.PermissionGroupName = groupName;
            Call(group, bribeLioConstants.Load);
            if (group.PermissionGroupUsers == null)
                group.PermissionGroupUsers = new UserCollection();
            group.Roles = GetGroupRoles(group.PermissionGroupID);
            return group;
        }

        /// <summary>Every role but Guest, with the rights that the group gives in it.</summary>
        public PermissionGroupRoleCollection GetGroupRoles(int groupId)
        {
            PermissionGroupRoleCollection roles = new PermissionGroupRoleCollection();
            roles.LoadPermissionGroupRole();
            roles.GroupID = groupId;
            Data.QueryCriteria.Clear();
            Data.QueryCriteria.And(Orm.JoinPath.PermissionGroupRoleAssignment.Columns.PermissionGroupID, groupId);
            Orm.PermissionGroupRoleAssignmentCollection assignments = Data.GetPermissionGroupRoleAssignmentCollection();
            // Walks backwards so removing a role at index i doesn't shift the ones still to visit;
            // e.g. with [Admin, Guest, Sales], Sales (2) is done, Guest (1) is removed, Admin (0)
            // is still at 0. Upper-casing drops "guest" in any case.
            for (int i = roles.Count - 1; i >= 0; i--)
            {
                PermissionGroupRole role = roles[i];
                if (role.RoleName.ToUpper() == "GUEST")
                {
                    roles.Remove(role);
                    continue;
                }
                foreach (Orm.PermissionGroupRoleAssignment assignment in assignments)
                    if (role.RoleID == assignment.RoleID.ToString())
                    {
                        role.CanRead = (bool)assignment.PermissionRead;
                        role.CanCreate = (bool)assignment.PermissionCreate;
                        role.CanUpdate = (bool)assignment.PermissionUpdate;
                        role.CanDelete = (bool)assignment.PermissionDelete;
                    }
            }
            return roles;
        }

        /// <summary>Saves the group (owned by the logged-in user when new), then its rights and members.</summary>
        public void SavePermissionGroup(PermissionGroup group)
        {
            if (group.PermissionGroupOwner == 0)
                group.PermissionGroupOwner = ((bribeLioIdentity)Thread.CurrentPrincipal.Identity).UserID;
            Call(group, bribeLioConstants.Save);
            Data.CommitAll();
            Data.QueryCriteria.Clear();
            Data.QueryCriteria.And(Orm.JoinPath.PermissionGroup.Columns.PermissionGroupName, group.PermissionGroupName);
            // After the commit the group is read back by name to learn its database id, which the
            // second Save and the rights then use.
            group.PermissionGroupID = (int)Data.GetPermissionGroup().PermissionGroupID;
            Call(group, bribeLioConstants.Save);
            if (group.Roles != null)
            {
                group.Roles.GroupID = group.PermissionGroupID;
                Call(group.Roles, bribeLioConstants.Save);
            }
            if (group.PermissionGroupUsers != null)
                group.SaveGroupUserRelation();
            Data.CommitAll();
        }

        public bool DeleteGroups(ArrayList groupNames)
        {
            // Each group is deleted by name alone; one CommitAll after the loop writes all the
            // deletes together, and the method returns true whenever nothing throws.
            foreach (string groupName in groupNames)
            {
                PermissionGroup group = new PermissionGroup();
                group.PermissionGroupName = groupName;
                Call(group, bribeLioConstants.Delete);
            }
            Data.CommitAll();
            return true;
        }
    }
}
