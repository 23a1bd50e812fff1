/*
 * Holds the roles of one user, each with its read, create, update and delete flags. Load reads the
 * user's role assignments for UserID and turns each into a UserRole, which then loads its own role
 * name. Save writes the flags back: it updates an existing assignment or creates one, skipping the
 * Guest role. LoadRoleForNewUser instead lists every role except Guest with no flags set, as
 * choices for a user who has none yet. UserID and UserName must both be set before Save, which
 * uses the ID to match assignments and the name to look up the user.
 */
using System;
using MimeRia.Infrastructure.Interface;
using System.Data.SqlTypes;
using OrmLib;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class UserRoleCollection : bribeLioCollectionBase<UserRole>
    {
        #region Private Members
        /// <summary>
        /// Filled by PopulateOrmRoleCollection; both Load and Save refill it before using it.
        /// </summary>
        private MimeRia.Infrastructure.JalriTo.UserRoleAssignmentCollection ormRoles;
        private int _userId;
        private string _userName = string.Empty;
        #endregion

        #region Constructor
        public UserRoleCollection() : base()
        { }
        #endregion
        #region Properties
        public int UserID
        {
            get { return _userId; }
            set { _userId = value; }
        }
        public string UserName
        {
            get { return _userName; }
            set { _userName = value; }
        }
        #endregion
        #region Methods
        private void Load()
        {
            PopulateOrmRoleCollection();
            foreach (MimeRia.Infrastructure.JalriTo.UserRoleAssignment ormRole in ormRoles)
            {
                UserRole role = new UserRole();

                role.CanCreate = (bool)ormRole.PermissionCreate;
                role.CanDelete = (bool)ormRole.PermissionDelete;
                role.CanRead = (bool)ormRole.PermissionRead;
                role.CanUpdate = (bool)ormRole.PersmissionUpdate;
                role.RoleID = ormRole.RoleID.ToString();
                // The role's UserID receives the assignment's user name, not its numeric ID.
                role.UserID = ormRole.User.UserName;
                // Loads the role name by RoleID, which Save then checks against Guest.
                role.Load();
                this.Add(role);
            }
        }

        public void LoadRoleForNewUser()
        {
            //this is a result returned to the GUI
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            foreach (MimeRia.Infrastructure.JalriTo.Role role in EntityHelper.GetDataManager().GetRoleCollection())
            {
                // Upper-casing first makes the Guest check case-insensitive, so guest and GUEST
                // are both skipped.
                if ((role.RoleName.ToUpper()) != "GUEST")
                {
                    UserRole newRl = new UserRole();
                    newRl.RoleName = role.RoleName;
                    newRl.RoleID = role.RoleID.ToString();
                    this.Add(newRl);
                }
            }
        }
        private void PopulateOrmRoleCollection()
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserRoleAssignment.Columns.UserID, _userId);
            ormRoles = EntityHelper.GetDataManager().GetUserRoleAssignmentCollection(FetchPath.Role);
        }

        private void Save()
        {
            PopulateOrmRoleCollection();
            foreach (UserRole role in this)
            {
                if (role.RoleName.ToUpper() != "GUEST")
                {
                    // Reuses a stored assignment if one exists, so saving twice does not create a
                    // second assignment for the same role.
                    UserRoleAssignment rle = GetRoleAssgn(UserID, role.RoleID);
                    if (rle == null)
                    {
                        rle = EntityHelper.GetDataManager().NewUserRoleAssignment(role.CanRead, role.CanCreate, role.CanUpdate, role.CanDelete, UserRole.GetRole(role.RoleID), User.GetUser(UserName));
                        rle.UserID = UserID;
                    }
                    // The flags are set in both cases, so an existing assignment takes the current
                    // values from the UserRole.
                    rle.PermissionCreate = role.CanCreate;
                    rle.PermissionDelete = role.CanDelete;
                    rle.PermissionRead = role.CanRead;
                    rle.PersmissionUpdate = role.CanUpdate;
                }
            }
       }

        /// <summary>
        /// Returns the first assignment whose role and user both match, or null. Convert.ToInt32
        /// throws if roleID is not numeric.
        /// </summary>
        private UserRoleAssignment GetRoleAssgn(int userId, string roleID)
        {
            UserRoleAssignment rle = null;
            foreach (UserRoleAssignment roleAssg in ormRoles)
            {
                SqlBoolean isFound = (roleAssg.RoleID == Convert.ToInt32(roleID));
                if (isFound)
                {
                    // The user check is applied only after the role matched, and is combined into
                    // the same SqlBoolean.
                    isFound = isFound & (roleAssg.UserID == userId);
                }
                if (isFound)
                {
                    rle = roleAssg;
                    break;
                }
            }
            return rle;
        }

        /// <summary>
        /// Commits the pending changes held by the shared data manager, including those made by
        /// Save.
        /// </summary>
        private void CommitAll()
        {
            EntityHelper.GetDataManager().CommitAll();
        }
        #endregion
    }
}
