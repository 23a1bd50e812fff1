/*
 * Represents a permission group and keeps it in step with the JalriTo ORM records: the group row,
 * its user assignments and its role assignments. PopulateOrmGroup finds the ORM group by id, or by
 * name when the id is 0. PopulateData copies that row into the fields, and Load, Save and Delete
 * all start from that lookup. Every query goes through the data manager's QueryCriteria, which is
 * cleared and refilled before each fetch so the fetch sees only the conditions set just before it.
 * The name, description and owner setters mark the object dirty, and Save checks that flag before
 * it touches the store.
 */
using System;
using System.Data.SqlTypes;
using System.Collections.Generic;
using System.Collections;
using OrmLib;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PermissionGroup : UserManagerBase
    {
        public PermissionGroup()
            : base()
        {
        }
        private string _groupName = string.Empty;
        private string _groupDescription = string.Empty;
        /// <summary>
        /// A value of 0 means no id is known, and PopulateOrmGroup then falls back to the name.
        /// </summary>
        private int _groupID;
        private int _owner;
        /// <summary>
        /// Filled only through the Roles property; nothing in this class loads it.
        /// </summary>
        private PermissionGroupRoleCollection _roles;
        private UserCollection _users;
        /// <summary>
        /// Set by PopulateOrmGroup, or by Save when it creates a new group. It keeps its earlier
        /// value when neither an id nor a name is available for the lookup.
        /// </summary>
        private JalriTo.PermissionGroup ormGroup;

        /// <summary>
        /// Static method which gets permission Group with PermissionGroupID
        /// </summary>
        public static JalriTo.PermissionGroup GetPermissionGroup(int groupID)
        {
            // This method is static, so it uses EntityHelper's data manager rather than an
            // instance. The criteria are cleared first so that only the id filter applies.
            EntityHelper.GetDataManager().QueryCriteria.Clear();
            EntityHelper.GetDataManager().QueryCriteria.And(JalriTo.JoinPath.PermissionGroup.Columns.PermissionGroupID, groupID);
            return EntityHelper.GetDataManager().GetPermissionGroup();
        }

        /// <summary>
        /// Load the permission Group with PermissionGroupName/PermissionGroupID
        /// </summary>
        private void Load()
        {
            // Order matters here. The ORM row must be fetched before PopulateData copies it, and
            // users are loaded only after _groupID has been refreshed from that row.
            PopulateOrmGroup();
            PopulateData(ormGroup);
            if (ormGroup != null)
            {
                // When no row is found, _users keeps its previous value, which is null for a newly
                // constructed object.
                _users = LoadPermissionGroupUsers();
            }

        }

        /// <summary>
        /// Save the relation of PermissionGroup->User
        /// </summary>
        public void SaveGroupUserRelation()
        {
            // Adds an assignment for each user in _users that has none for this group yet, so
            // _users must be non-null. For example, with users U1 and U2 where only U1 is
            // assigned, one new assignment is created for U2.
            foreach (User user in _users)
            {
                DataManager.QueryCriteria.Clear();
                DataManager.QueryCriteria.And(JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.PermissionGroupID, _groupID);
                DataManager.QueryCriteria.And(JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.UserID, user.UserID);

                // A count of 0 means there is no assignment yet for this group and user pair.
                if (DataManager.GetUserPermissionGroupAssignmentCollection(JalriTo.FetchPath.PermissionGroupRoleAssignment).Count == 0)
                {
                    DataManager.NewUserPermissionGroupAssignment(ormGroup, User.GetUser(user.UserID));
                }
            }

            // Queries all of the group's assignments again to find those whose user is no longer
            // in _users.
            DataManager.QueryCriteria.Clear();
            DataManager.QueryCriteria.And(JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.PermissionGroupID, _groupID);

            JalriTo.UserPermissionGroupAssignmentCollection uassgCol = DataManager.GetUserPermissionGroupAssignmentCollection(JalriTo.FetchPath.PermissionGroupRoleAssignment);

            // Removal runs only when the store holds more assignments than _users has entries. For
            // example, 3 stored assignments and 2 users leads to a scan, while equal counts skip
            // it.
            if (_users.Count < uassgCol.Count)
            {
                // Deletions are collected first and carried out after the loop, so the collection
                // being enumerated is not changed during the enumeration.
                ArrayList delAssgnments = new ArrayList();
                foreach (JalriTo.UserPermissionGroupAssignment uassg in uassgCol)
                {
                    if (!AssignmentUserIsInUserCollection(uassg))
                    {
                        delAssgnments.Add(uassg);
                    }
                }

                foreach (JalriTo.UserPermissionGroupAssignment assign in delAssgnments)
                {
                    assign.Delete();
                }
            }
        }

        /// <summary>
        /// Checks wether the user of a UserPermissionGroupAssignment is in the users of the current permission group
        /// </summary>
        private bool AssignmentUserIsInUserCollection(JalriTo.UserPermissionGroupAssignment assg)
        {
            foreach (User u in _users)
            {
                if (u.UserID == assg.UserID)
                {
                    return true;
                }
            }
            return false;
        }


        /// <summary>
        /// Loads the orm PermissionGroup by PermissionGroupID or PermissionGroupName
        /// </summary>
        private void PopulateOrmGroup()
        {
            // The id takes priority over the name: with _groupID 5 and the name "Ops", only id 5
            // is queried. With id 0 and an empty name, no query runs and ormGroup keeps its
            // previous value.
            DataManager.QueryCriteria.Clear();
            if (_groupID != 0)
            {
                DataManager.QueryCriteria.And(JalriTo.JoinPath.PermissionGroup.Columns.PermissionGroupID, _groupID);
                ormGroup = DataManager.GetPermissionGroup(JalriTo.FetchPath.PermissionGroupRoleAssignment);
            }
            else if (!string.IsNullOrEmpty(_groupName))
            {
                DataManager.QueryCriteria.And(JalriTo.JoinPath.PermissionGroup.Columns.PermissionGroupName, _groupName);
                ormGroup = DataManager.GetPermissionGroup(JalriTo.FetchPath.PermissionGroupRoleAssignment);
            }
        }

        /// <summary>
        /// Populates the properties of the current class with data from the given orm permission group
        /// </summary>
        public void PopulateData(JalriTo.PermissionGroup ormGroup)
        {
            // A null row leaves every field unchanged, so a lookup that finds nothing does not
            // wipe values set by the caller.
            if (ormGroup != null)
            {
                _groupDescription = ormGroup.PermissionGroupDescription;
                _groupName = ormGroup.PermissionGroupName;
                _groupID = ormGroup.PermissionGroupID;
                _owner = (int)ormGroup.UserID;
            }
        }

        /// <summary>
        /// Loads a collection of users owned by the current PermissionGroup
        /// </summary>
        private UserCollection LoadPermissionGroupUsers()
        {
            // Fetches the group's assignments together with their users, then wraps each ORM user
            // in a User through PopulateData. An empty result gives an empty collection rather
            // than null.
            UserCollection users = new UserCollection();
            DataManager.QueryCriteria.Clear();
            DataManager.QueryCriteria.And(JalriTo.JoinPath.UserPermissionGroupAssignment.Columns.PermissionGroupID, _groupID);
            foreach (JalriTo.UserPermissionGroupAssignment assgn in DataManager.GetUserPermissionGroupAssignmentCollection(JalriTo.FetchPath.UserPermissionGroupAssignment.User))
            {
                JalriTo.User ormUser = assgn.User;
                User user = new User();
                user.PopulateData(ormUser);
                users.Add(user);
            }
            return users;
        }

        /// <summary>
        /// Deletes the current PermissionGroup
        /// </summary>
        private void Delete()
        {
            // The assignments are copied into lists first, so the deletions below run outside the
            // enumeration of the ORM collections.
            List<JalriTo.PermissionGroupRoleAssignment> assignments = new List<JalriTo.PermissionGroupRoleAssignment>();
            List<JalriTo.UserPermissionGroupAssignment> uassignments = new List<JalriTo.UserPermissionGroupAssignment>();
            PopulateOrmGroup();
            if (ormGroup != null)
            {
                foreach (JalriTo.PermissionGroupRoleAssignment assgn in ormGroup.PermissionGroupRoleAssignments)
                {
                    assignments.Add(assgn);
                }
                foreach (JalriTo.UserPermissionGroupAssignment uassgn in ormGroup.UserPermissionGroupAssignments)
                {
                    uassignments.Add(uassgn);
                }

            }

            // Role assignments and user assignments are deleted before the group row itself.
            foreach (BusinessBase b in assignments)
            {
                b.Delete();
            }
            foreach (BusinessBase b in uassignments)
            {
                b.Delete();
            }
            ormGroup.Delete();
        }

        /// <summary>
        /// Saves the current PermissionGroup 
        /// </summary>
        private void Save()
        {
            // Nothing is written unless a name, description or owner setter has marked the object
            // dirty.
            if (IsDirty)
            {
                PopulateOrmGroup();
                // When no row is found by id or name, a new group is created from the name and
                // owner and its description is set afterwards. The method then returns without
                // running the update lines below, so _groupID is not refreshed on this path.
                if (ormGroup == null)
                {
                    ormGroup = DataManager.NewPermissionGroup(PermissionGroupName, User.GetUser(PermissionGroupOwner));
                    ormGroup.PermissionGroupDescription = _groupDescription;
                    return;
                }
                ormGroup.PermissionGroupName = _groupName;
                ormGroup.PermissionGroupDescription = _groupDescription;
                ormGroup.UserID = _owner;
                // Refreshes the id from the row, which matters when the group was found by name.
                _groupID = ormGroup.PermissionGroupID;
            }
        }

        /// <summary>
        /// Unlike the other setters, setting the id does not mark the object dirty.
        /// </summary>
        public int PermissionGroupID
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

        public string PermissionGroupName
        {
            get
            {
                return _groupName;
            }
            set
            {
                _groupName = value;
                this.SetDirty();
            }
        }

        public string PermissionGroupDescription
        {
            get
            {
                return _groupDescription;
            }
            set
            {
                _groupDescription = value;
                this.SetDirty();
            }
        }

        public int PermissionGroupOwner
        {
            get
            {
                return _owner;
            }
            set
            {
                _owner = value;
                this.SetDirty();
            }
        }

        public UserCollection PermissionGroupUsers
        {
            get
            {
                return _users;
            }
            set
            {
                _users = value;
            }
        }

        public PermissionGroupRoleCollection Roles
        {
            get
            {
                return _roles;
            }
            set
            {
                _roles = value;
            }
        }
    }
}
