/*
 * Holds the role permissions of one permission group and writes them back through the ORM.
 * PopulateOrmGroup fetches the group's existing role assignments into ormRoles. Load turns those
 * assignments into PermissionGroupRole objects, while LoadPermissionGroupRole instead lists every
 * role with no permissions set. Save updates or creates an assignment for each entry, using the
 * fetched ormRoles as its lookup table. GroupID must be set before any of these are called, since
 * every query filters on it.
 */
using System;
using System.Collections.Generic;
using OrmLib;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PermissionGroupRoleCollection : bribeLioCollectionBase<PermissionGroupRole>
    {

        #region Constructors
        public PermissionGroupRoleCollection()
        {
        }
        #endregion

        #region Private Variables
        /// <summary>
        /// Cache of the group's assignments filled by PopulateOrmGroup. Save and GetRoleAssgn read
        /// it, so it reflects the store only as of the last PopulateOrmGroup call.
        /// </summary>
        private JalriTo.PermissionGroupRoleAssignmentCollection ormRoles;
        private int _groupId;
        private string _groupName = string.Empty;
        #endregion

        #region Public Properties
        public int GroupID
        {
            get
            {
                return _groupId;
            }
            set
            {
                _groupId = value;
            }
        }

        public string GroupName
        {
            get
            {
                return _groupName;
            }
            set
            {
                _groupName = value;
            }
        }

        #endregion
      
        #region Private methods

        /// <summary>
        /// Call thw PopulateorMGroup popilates the OrmRole Collection and Splitting the Role Collection to Oject Level and persent in a Object Reference Collection
        /// </summary>
        private void Load()
        {
            PopulateOrmGroup();
            
            foreach (JalriTo.PermissionGroupRoleAssignment assgn in ormRoles)
            {
                PermissionGroupRole objRole = new PermissionGroupRole();
                // The permission flags, role id and group id are copied from the assignment, with
                // the ids turned into strings to fit PermissionGroupRole.
                objRole.CanCreate =  (bool)assgn.PermissionCreate;
                objRole.CanDelete = (bool)assgn.PermissionDelete;
                objRole.CanRead = (bool)assgn.PermissionRead;
                objRole.CanUpdate = (bool)assgn.PermissionUpdate;
                objRole.RoleID = assgn.RoleID.ToString();
                objRole.PermissionGroupID = assgn.PermissionGroup.PermissionGroupID.ToString();
                // Looks up the role by RoleID to fill in RoleName, which is not copied from the
                // assignment here.
                objRole.Load();   

                Add(objRole);
            }
        }

        /// <summary>
        /// Populates the PermissionGroupAssignments
        /// </summary>
        private void PopulateOrmGroup()
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(JalriTo.JoinPath.PermissionGroupRoleAssignment.Columns.PermissionGroupID, _groupId);
            ormRoles = EntityHelper.GetDataManager().GetPermissionGroupRoleAssignmentCollection(JalriTo.FetchPath.Role);
        }
        #endregion

        #region Public Methods
        /// <summary>
        /// Loads the Complete List Of Roles in the System
        /// </summary>
        public void LoadPermissionGroupRole()
        {

            // Every role is added with all four flags false and no group id; a caller sets the
            // flags before calling Save.
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            foreach (JalriTo.Role role in EntityHelper.GetDataManager().GetRoleCollection())
            {
                PermissionGroupRole permRole = new PermissionGroupRole();
                permRole.RoleName = role.RoleName;
                permRole.RoleID =  role.RoleID.ToString();

                Add(permRole);
            }
        }

        /// <summary>
        /// Saves the PermissionGroupRole Object Collection
        /// </summary>
        private void Save()
        {
            // Refreshes ormRoles first so that GetRoleAssgn sees the assignments that already
            // exist for the group.
            PopulateOrmGroup();
            foreach (PermissionGroupRole perm in this)
            {
                // Guest roles are skipped here, because SaveAllRole in PermissionGroupRole creates
                // their assignment.
                if (perm.RoleName.ToUpper() != "GUEST")
                {
                    JalriTo.PermissionGroupRoleAssignment assgn = GetRoleAssgn(GroupID, perm.RoleID);
                    // When no assignment exists for this group and role, a new one is created with
                    // the entry's flags, and the group id is then set explicitly.
                    if (assgn == null)
                    {
                        assgn = EntityHelper.GetDataManager().NewPermissionGroupRoleAssignment(perm.CanRead, perm.CanCreate, perm.CanUpdate, perm.CanDelete, PermissionGroup.GetPermissionGroup(_groupId), PermissionGroupRole.GetRole(perm.RoleID));
                        assgn.PermissionGroupID = _groupId;

                    }
                    // The flags are written on both paths, so an existing assignment takes the
                    // entry's current values, for example read true and delete false.
                    assgn.PermissionCreate = perm.CanCreate;
                    assgn.PermissionDelete = perm.CanDelete;
                    assgn.PermissionRead = perm.CanRead;
                    assgn.PermissionUpdate = perm.CanUpdate;

                }
            }
        }

        /// <summary>
        /// Gets the GroupAssignment Entity by GroupID and RoleID
        /// </summary>
        private JalriTo.PermissionGroupRoleAssignment GetRoleAssgn(int groupId, string roleID)
        {
            JalriTo.PermissionGroupRoleAssignment assgn = null;
            foreach (JalriTo.PermissionGroupRoleAssignment groupAssignment in this.ormRoles)
            {
                // roleID must parse as an int, or Convert.ToInt32 throws. The first assignment
                // matching both ids is returned, or null when none matches.
                if (groupAssignment.RoleID == Convert.ToInt32(roleID) && groupAssignment.PermissionGroupID == groupId)
                {
                    assgn = groupAssignment;
                    break;
                }
            }
            return assgn;
        }

        /// <summary>
        /// Calls the Orm.CommitAll();to Save data to DBase
        /// </summary>
        private void CommitAll()
        {
            EntityHelper.GetDataManager().CommitAll();

        }
        #endregion
    }
}
