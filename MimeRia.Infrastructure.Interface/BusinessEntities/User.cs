/*
 * Wraps a persisted user record as an editable business object: it loads the record by ID or by
 * user name, fills its own fields and permission groups from it, and writes changes back through
 * the data manager. Loading goes PopulateOrmUser, then PopulateData, which also loads the groups.
 * Saving goes through Save, which acts only when a setter has marked the object dirty;
 * SaveUserGroupRelation then syncs the group assignments. Every query first clears the data
 * manager's shared QueryCriteria, because criteria added with And pile up across calls.
 */
using System;
using System.Collections.Generic;
using System.Text;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using System.Data.SqlTypes;
using OrmLib;
using System.Collections;
using System.Data;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class User : UserManagerBase
    {
        /// <summary>
        /// Zero means no ID is known, so PopulateOrmUser falls back to looking the user up by
        /// _userName.
        /// </summary>
        int _userID;
        string _password=string.Empty;
        string _firstName=string.Empty;
        string _lastName=string.Empty;
        string _initials=string.Empty;
        string _userName=string.Empty;
        bool _isActive=true;
        string _displayName=string.Empty;
        private ContactAddress _contactAddress;
        private UserRoleCollection _roles;
        private PermissionGroupCollection _groups;
        private MimeRia.Infrastructure.JalriTo.User ormUser;
        /// <summary>
        /// -1 means no organisation was chosen through OrgId; Save then gives a new user the
        /// default configuration instead of copying one.
        /// </summary>
        int orgId = -1;

        #region Constructor
        public User()
        { }

        /// <summary>
        /// Write-only, and it does not mark the object dirty; it only affects how Save seeds
        /// UserConfig for a user that does not exist yet.
        /// </summary>
        public int OrgId
        {
            set 
            {
                orgId = value;
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Clears any criteria left by an earlier query before filtering on user name, so the
        /// result matches this name alone.
        /// </summary>
        public static MimeRia.Infrastructure.JalriTo.User GetUser(string userName)
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.User.Columns.UserName, userName);
            return EntityHelper.GetDataManager().GetUser();
        }

        /// <summary>
        /// Same as the name lookup, but filters on the numeric user ID.
        /// </summary>
        public static MimeRia.Infrastructure.JalriTo.User GetUser(int userId)
        {
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.User.Columns.UserID, userId);
            return EntityHelper.GetDataManager().GetUser();
        }
        private void Load()
        {
            PopulateOrmUser();
            PopulateData(ormUser);
            if (ormUser != null)
            {
                _groups = LoadGroupsforUser();
            }
        }

        /// <summary>
        /// The ID wins over the name: with _userID set to 5 the name is ignored. If the ID is 0 and
        /// the name is empty, no query runs and ormUser keeps whatever it held before. Both lookups
        /// also fetch the user's role assignments.
        /// </summary>
        private void PopulateOrmUser()
        {
            DataManager.QueryCriteria.Clear();
            if (_userID != 0)
            {   
                DataManager.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.User.Columns.UserID, _userID);
                ormUser = DataManager.GetUser(FetchPath.UserRoleAssignment);
                return;
            }
            if (!String.IsNullOrEmpty(_userName))
            {
                DataManager.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.User.Columns.UserName, _userName);
                ormUser = DataManager.GetUser(FetchPath.UserRoleAssignment);
                return;
            }
        }
        /// <summary>
        /// This Method is to extract the result of the search made based on the serach criteria
        /// stored into the members of the IUser object
        /// </summary>
        /// <param name="user">ormUser(which contains search results) is passed </param>
        public void PopulateData(MimeRia.Infrastructure.JalriTo.User ormUser)
        {if (ormUser != null)
            {
                _displayName = ormUser.DisplayName;
                _firstName = ormUser.FirstName;
                _initials = ormUser.Initials;
                _lastName = ormUser.LastName;
                _userName = ormUser.UserName;
                _userID = ormUser.UserID;
                _password = ormUser.Password;
                // Copies the loaded record's active flag through an explicit cast to bool.
                _isActive = (bool)ormUser.IsActive;
                // The groups depend on _userID, which was assigned just above, so this call must
                // come after it.
                _groups = LoadGroupsforUser();
            }
        }
        /// <summary>
        /// This Method is to load the user's Permission groups
        /// based on the user id
        /// </summary>
        /// <returns> a Permission Group Collection</returns>
        private PermissionGroupCollection LoadGroupsforUser()
        {
            // Builds a fresh collection on every call, with one PermissionGroup wrapper per
            // assignment row of the current _userID.
            PermissionGroupCollection col = new PermissionGroupCollection();
            DataManager.QueryCriteria.Clear();
            DataManager.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.UserID, _userID);
            foreach (UserPermissionGroupAssignment grpAsg in DataManager.GetUserPermissionGroupAssignmentCollection(FetchPath.UserPermissionGroupAssignment.PermissionGroup))
            {
                MimeRia.Infrastructure.JalriTo.PermissionGroup group = grpAsg.PermissionGroup;
                PermissionGroup newGroup = new PermissionGroup();
                newGroup.PopulateData(group);
                col.Add(newGroup);
            }
            return col;
        }
        /// <summary>
        /// This Method is to delete the user and it's relations from db
        /// </summary>
        private void Delete()
        {
            // The assignments are copied into lists first and deleted afterwards, so the deletes
            // do not run while the user's own assignment collections are being enumerated.
            List<UserRoleAssignment> roleAssignmentCol = new List<UserRoleAssignment>();
            List<UserPermissionGroupAssignment> UserPermissNGrpAssgColl = new List<UserPermissionGroupAssignment>();
            PopulateOrmUser();
            if (ormUser != null)
            {
                foreach (UserRoleAssignment rleAssgn in ormUser.UserRoleAssignments)
                {
                    roleAssignmentCol.Add(rleAssgn);
                }
                foreach (UserPermissionGroupAssignment usrGrpAssgn in ormUser.UserPermissionGroupAssignments)
                {
                    UserPermissNGrpAssgColl.Add(usrGrpAssgn);
                }
            }

            foreach(OrmLib.BusinessBase b in roleAssignmentCol)
            {
                b.Delete();
            }
            foreach (OrmLib.BusinessBase b in UserPermissNGrpAssgColl)
            {
                b.Delete();
            }
            // The user record is deleted only after its role and permission group assignments.
            ormUser.Delete();
        }

        /// <summary>
        /// This Method is to save the user details into the DB
        /// </summary>
        private void Save()
        {
            if (IsDirty)
            {
                PopulateOrmUser();
                if (ormUser == null)
                {
                    // Runs only when no record matched the ID or name, so a new record is created
                    // with the current name and password.
                    ormUser = DataManager.NewUser(_userName, PassWord, true);
                    ormUser.Initials = _initials;
                    //always set the password to username for a new user
                    ormUser.Password = UserName;
                    DataSet _DS = DataManager.DataSet;
                    DataTable _tableOrganization = _DS.Tables["User"];
                    // Finds the newly added row in the data manager's DataSet. Single quotes are
                    // doubled so the name stays one literal in the filter; the name ab'c becomes
                    // userName='ab''c'.
                    DataRow[] _rows = _tableOrganization.Select("userName='" + _userName.Replace("'","''") + "'");
                    foreach (DataRow row in _rows)
                    {
                        if (orgId == -1)
                        {
                            // No organisation was given, so the XML built by GetDefaultSetting is
                            // used.
                            row["UserConfig"] = GetDefaultSetting();

                        }
                        else
                        {
                            // A separate DataManager reads the user whose UserID equals orgId. The
                            // shared criteria of the main data manager are left alone, and that
                            // user's UserConfig is copied only when it is not null.
                            DataManager oDirectorDataMgr = new DataManager(Config.Dsn);
                            oDirectorDataMgr.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.User.Columns.UserID, orgId);
                            oDirectorDataMgr.GetUser();
                            if (oDirectorDataMgr.DataSet.Tables["User"].Rows[0]["UserConfig"] != DBNull.Value)
                            {
                                row["UserConfig"] = oDirectorDataMgr.DataSet.Tables["User"].Rows[0]["UserConfig"];
                            }
                        }
                    }
                }
                ormUser.DisplayName = _displayName;
                ormUser.FirstName = _firstName;
                ormUser.Initials = _initials;
                ormUser.LastName = _lastName;
                ormUser.IsActive = _isActive;

                // An empty _password leaves the stored password unchanged. For a new user that
                // means it stays equal to the user name.
                if (!string.IsNullOrEmpty(_password))
                {
                    ormUser.Password = _password;
                }
                // A new user picks up its ID here, which SaveUserGroupRelation later relies on.
                _userID = ormUser.UserID;
            }
        }
        #endregion

        /// <summary>
        /// This will save the relation between user and permission group associated with it.
        /// </summary>
        public void SaveUserGroupRelation()
        {
            // Adds an assignment only for a group the user does not already have, so calling this
            // twice creates no duplicates.
            foreach (PermissionGroup grp in _groups)
            {
                EntityHelper.GetDataManager().QueryCriteria.Clear();
                EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.UserID, UserID);
                EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.PermissionGroupID, grp.PermissionGroupID);

                if (DataManager.GetUserPermissionGroupAssignmentCollection(FetchPath.PermissionGroupRoleAssignment).Count == 0)
                {
                    DataManager.NewUserPermissionGroupAssignment(PermissionGroup.GetPermissionGroup(grp.PermissionGroupID), ormUser);
                }
            }
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.UserID, UserID);
            UserPermissionGroupAssignmentCollection coll = EntityHelper.GetDataManager().GetUserPermissionGroupAssignmentCollection(FetchPath.PermissionGroupRoleAssignment);
            // Stale assignments are removed only when the stored ones outnumber the local groups.
            // With 2 local groups and 3 stored, the one whose group is not in _groups is deleted;
            // with equal counts nothing is deleted.
            if (_groups.Count < coll.Count)
            {
                // Collected first and deleted afterwards, so coll is not changed while it is being
                // enumerated.
                ArrayList permList = new ArrayList();
                foreach (UserPermissionGroupAssignment ugroupAssn in coll)
                {
                    if (!AssignmentGroupIsInGroupCollection(ugroupAssn))
                        permList.Add(ugroupAssn);
                }

                foreach (UserPermissionGroupAssignment a in permList)
                {
                    a.Delete();
                }
            }
        }
        /// <summary>
        /// A linear match on PermissionGroupID against the local groups.
        /// </summary>
        private bool AssignmentGroupIsInGroupCollection(UserPermissionGroupAssignment assg)
        {
            foreach (PermissionGroup grp in _groups)
            {
                if (grp.PermissionGroupID == assg.PermissionGroupID)
                {
                    return true;
                }
            }
            return false;
        }

        #region Properties
        /// <summary>
        /// Unlike the other editable properties, setting the ID does not call SetDirty.
        /// </summary>
        public int UserID
        {
            get { return _userID; }
            set { _userID = value; }
        }
        public string PassWord
        {
            get { return _password; }
            set { 
                _password = value;
                SetDirty();
            }
        }

        public string FirstName
        {
            get { return _firstName; }
            set { 
                _firstName = value;
                SetDirty();
            }
        }

        public string LastName
        {
            get { return _lastName; }
            set { 
                _lastName = value;
                SetDirty();
            }
        }

        public string UserName
        {
            get { return _userName; }
            set { 
                _userName = value;
                SetDirty();
            }
        }

        public bool IsActive
        {
            get { return _isActive; }
            set { 
                _isActive = value;
                SetDirty();
            }
        }

        public string Initials
        {
            get { return _initials; }
            set { 
                _initials = value;
                SetDirty();
            }
        }

        /// <summary>
        /// Declared with new, so it hides the base class member of the same name; code holding a
        /// base-typed reference reads the base member instead.
        /// </summary>
        public new string DisplayName 
        { 
            get { return _displayName; }
            set
            {
                _displayName = value;
                SetDirty();
            }
        }

        public ContactAddress ContactAddress
        {
            get { return _contactAddress; }
            set { _contactAddress = value; }
        }

        public UserRoleCollection Roles
        {
            get { return _roles; }
            set { _roles = value; }
        }

        public PermissionGroupCollection PermissionGroups
        {
            get { return _groups; }
            set { _groups = value; }
        }
        #endregion
        /// <summary>
        /// Builds one ConfigValue element per prototype from Configs.ISFT. Its Name becomes Key,
        /// and its Tag fills both Value and DefaultValue. With no prototypes the result is just the
        /// empty ConfigValues wrapper.
        /// </summary>
        private static string GetDefaultSetting()
        {
            StringBuilder _value = new StringBuilder();
            _value.Append("<ConfigValues>\n");
            IEnumerator _enumerator = Configs.ISFT.Enumerator();
            while (_enumerator.MoveNext())
            {
                _value.Append("<ConfigValue>\n");
                MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype _proto = (MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype)_enumerator.Current;
                _value.Append("<Key>" + _proto.Name + "</Key>\n");
                _value.Append("<Value>" + _proto.Tag + "</Value>\n");
                _value.Append("<DefaultValue>" + _proto.Tag + "</DefaultValue>\n");
                _value.Append("</ConfigValue>\n");
            }
            _value.Append("</ConfigValues>\n");
            return _value.ToString();
        }
    }
}
