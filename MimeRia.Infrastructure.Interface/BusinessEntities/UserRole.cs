using System;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using System.Data.SqlTypes;
using OrmLib;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class UserRole : UserManagerBase
    {
        #region Private Members
        private string _roleName = string.Empty;
        private string _userId= string.Empty;
        private string _roleID = string.Empty;
        private bool _canRead;
        private bool _canCreate;
        private bool _canUpdate;
        private bool _canDelete;
        private MimeRia.Infrastructure.JalriTo.Role ormRole;
        #endregion
        public UserRole()
        { }
       
        #region Properties
        /// <summary>
        /// User ID
        /// </summary>
        public string UserID
        {
            get { return _userId; }
            set { _userId = value; }
        }
        /// <summary>
        /// Role Name
        /// </summary>
        public string RoleName
        {
            get { return _roleName; }
            set { _roleName = value; }
        }
        /// <summary>
        /// Role ID
        /// </summary>
        public string RoleID
        {
            get { return _roleID; }
            set { _roleID = value; }
        }
        /// <summary>
        /// Can Read Property
        /// </summary>
        public bool CanRead
        {
            get { return _canRead; }
            set {
                _canRead = value;
            }
        }
        /// <summary>
        /// Can Create Property
        /// </summary>
        public bool CanCreate
        {
            get { return _canCreate; }
            set
            {
                _canCreate = value;
            }
        }
        /// <summary>
        /// Can Update Property
        /// </summary>
        public bool CanUpdate
        {
            get { return _canUpdate; }
            set
            {
                _canUpdate = value;
            }
        }
        /// <summary>
        /// Can Delete property
        /// </summary>
        public bool CanDelete
        {
            get { return _canDelete; }
            set
            {
                _canDelete = value;
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Load Method to get data from the database basedon role ID
        /// </summary>
        public void Load()
        {
            PopulateOrmRole();
        }
        /// <summary>
        /// Will return a role based on roleId given
        /// </summary>
        /// <param name="roleId"></param>
        /// <returns></returns>
        public static MimeRia.Infrastructure.JalriTo.Role GetRole(string roleId)
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.Role.Columns.RoleID, roleId);
            return EntityHelper.GetDataManager().GetRole();
        }
        /// <summary>
        /// PopulateData Method is used to retrieve the data and populate the UserRole business Entity
        /// </summary>
        /// <param name="role">ormRole (the search results) is passed</param>
        public void PopulateData(MimeRia.Infrastructure.JalriTo.Role role)
        {if(role!=null)
            {
                RoleName = role.RoleName;
            }
        }

        /// <summary>
        /// Will create user-role relationship
        /// </summary>
        /// <param name="userId"></param>
        public static void SaveAllRole(int userId)
        {
            if (IsUserMapped(userId))
            {
                EntityHelper.GetDataManager().QueryCriteria.Clear();

                foreach (Role role in EntityHelper.GetDataManager().GetRoleCollection().FilterByRoleName("Guest"))
                {
                    EntityHelper.GetDataManager().QueryCriteria.Clear();
                    if (role.RoleName.ToUpper() == "GUEST")
                    {
                        EntityHelper.GetDataManager().NewUserRoleAssignment(true, false, false, false, GetRole(role.RoleID.ToString()), User.GetUser(userId));
                    }
                }
            }
        }
        /// <summary>
        /// Will check if the user has been mapped with role or not
        /// </summary>
        /// <param name="userId"></param>
        /// <returns></returns>
        private static bool IsUserMapped(int userId)
        {
            
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserRoleAssignment.Columns.UserID, userId);
            return EntityHelper.GetDataManager().GetUserRoleAssignment() == null ? true : false;
        }
        /// <summary>
        /// This function will calll the outside function to bring back the role from the database 
        /// </summary>
        private void PopulateOrmRole()
        {
            if (RoleID != null)
            {
                ormRole = GetRole(RoleID);
                PopulateData(ormRole);
            }
        }
        #endregion
    }
}
