/*
 * Holds one role's name and id for a permission group, together with its read, create, update and
 * delete flags. It also offers static helpers that look up roles and give a group its default
 * guest role. Load fills RoleName from the ORM role found by RoleID. SaveAllRole uses
 * IsGroupMapped to act only on groups with no role assignments, and then creates a read-only
 * assignment for the guest role.
 */
using System;
using OrmLib;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Holds the permissions a permission group has on a role
    /// </summary>

    public class PermissionGroupRole : bribeLioBusinessEntityBase
    {
        private string _roleName = string.Empty;
        /// <summary>
        /// The group and role ids are kept as strings; PermissionGroupRoleCollection converts them
        /// to and from int.
        /// </summary>
        private string _groupID = string.Empty;
        private string _roleID = string.Empty;
        private bool _canRead;
        private bool _canCreate;
        private bool _canUpdate;
        private bool _canDelete;
        /// <summary>
        /// The last ORM role fetched by Load; only its name is copied out.
        /// </summary>
        private JalriTo.Role ormRole;

        #region Constructor

        public PermissionGroupRole()
            : base()
        {
        }

        #endregion

        #region Properties

        public string PermissionGroupID
        {
            get
            {
                return _groupID;
            }
            set
            {
                _groupID = value;
            }
        }
        public string RoleName
        {
            get
            {
                return _roleName;
            }
            set
            {
                _roleName = value;
            }
        }
        public string RoleID
        {
            get
            {
                return _roleID;
            }
            set
            {
                _roleID = value;
            }
        }

        public bool CanRead
        {
            get
            {
                return _canRead;
            }
            set
            {
                _canRead = value;
            }
        }

        public bool CanCreate
        {
            get
            {
                return _canCreate;
            }
            set
            {
                _canCreate = value;
            }
        }

        public bool CanUpdate
        {
            get
            {
                return _canUpdate;
            }
            set
            {
                _canUpdate = value;
            }
        }

        public bool CanDelete
        {
            get
            {
                return _canDelete;
            }
            set
            {
                _canDelete = value;
            }
        }

        #endregion

        #region Public Methods

        public void Load()
        {
            PopulateOrmRole();
        }

        /// <summary>
        /// Gets the Role Object by RoleId
        /// </summary>
        public static JalriTo.Role GetRole(string roleId)
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            // The filter uses the RoleID column on Role itself.
            EntityHelper.GetDataManager().QueryCriteria.And(JalriTo.JoinPath.Role.Columns.RoleID, roleId);
            return EntityHelper.GetDataManager().GetRole();
        }

        /// <summary>
        /// Populates the data. at object Level
        /// </summary>
        public void PopulateData(JalriTo.Role role)
        {
            // A null role, meaning no match, leaves RoleName unchanged.
            if (role != null)
            {
                RoleName = role.RoleName;
            }
        }

        /// <summary>
        /// Assigns the guest role to the group with GroupID when it has no role assignments yet
        /// </summary>
        public static void SaveAllRole(int groupId)
        {
            // IsGroupMapped returns true when the group has no role assignment at all, so a group
            // that already has any role is skipped.
            if (IsGroupMapped(groupId))
            {
                EntityHelper.GetDataManager().QueryCriteria.Clear();

                // Scans every role and picks those named GUEST in any letter case, for example
                // "Guest" or "guest".
                foreach (JalriTo.Role role in EntityHelper.GetDataManager().GetRoleCollection())
                {
                    // Each lookup below clears the criteria and sets its own filter. This clear
                    // keeps the loop body from starting with leftover criteria.
                    EntityHelper.GetDataManager().QueryCriteria.Clear();

                    if (role.RoleName.ToUpper() == "GUEST")
                    {
                        // The arguments are read, create, update, delete, group and role, so the
                        // guest assignment grants read access only.
                        EntityHelper.GetDataManager().NewPermissionGroupRoleAssignment(true, false, false, false,PermissionGroup.GetPermissionGroup(groupId),GetRole(role.RoleID.ToString())); 
                    }

                }
            }
        }

        /// <summary>
        /// Returns true when the GroupID is not yet mapped with any Roles in RoleAssignment Table
        /// </summary>
        private static bool IsGroupMapped(int groupId)
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            
            // Any single existing assignment for the group makes the fetch non-null and the result
            // false.
            EntityHelper.GetDataManager().QueryCriteria.And(JalriTo.JoinPath.PermissionGroupRoleAssignment.Columns.PermissionGroupID, groupId);
            return (EntityHelper.GetDataManager().GetPermissionGroupRoleAssignment() == null);
        }

        #endregion

        #region Private methods
        /// <summary>
        /// Populates the Orm Role for the current RoleID
        /// </summary>
        private void PopulateOrmRole()
        {
            // RoleID starts as an empty string, so this check passes unless a caller has set it to
            // null.
            if (RoleID != null)
            {
                ormRole = GetRole(RoleID);
                PopulateData(ormRole);
            }
        }
        #endregion

    }
}
