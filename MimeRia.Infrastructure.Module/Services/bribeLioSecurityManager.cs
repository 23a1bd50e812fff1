/*
 * Provides database-backed security through a DataManager that IsValidConnection and
 * AuthenticateUser each recreate. GetAuthzMap and the private query helpers reuse whichever
 * instance was created last, so one of those two methods must run first. Authentication looks up a
 * user row that matches both the name and the password, reports its ID and active flag, and draws
 * a new session ID from a stored procedure. Permissions are returned as the first table of a
 * stored procedure result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface;
using OrmLib;
using MimeRia.Infrastructure.Library;
using System.Collections;
using MimeRia.Infrastructure.Library.Helper;

namespace MimeRia.Infrastructure.Module.Services
{
    public class bribeLioSecurityManager : IiLevelSecurityManager
    {
        #region Members
        /// <summary>
        /// Shared across calls; its QueryCriteria keeps accumulating conditions, so the helpers
        /// clear it before adding their own.
        /// </summary>
        private DataManager dmAuthenticateUser;

        private int userId;
        #endregion

        #region IBribelioSecurityManager Members

        /// <summary>
        /// A null or empty name or password returns false with zeroed outputs and runs no query. A
        /// matching user counts as valid even when inactive, leaving the caller to test
        /// IsUserActive.
        /// </summary>
        public virtual bool AuthenticateUser(string userName, string inPassword, out int userID, out int sessionID, out bool IsUserActive)
        {
            bool isValidUser = false;
            userID = 0;
            sessionID = 0;
            IsUserActive = false;
            dmAuthenticateUser = new DataManager(Config.Dsn);

            if (!String.IsNullOrEmpty(userName) && !String.IsNullOrEmpty(inPassword))
            {
                dmAuthenticateUser.QueryCriteria.And(JoinPath.User.Columns.UserName, userName);
                dmAuthenticateUser.QueryCriteria.And(JoinPath.User.Columns.Password, inPassword);

                User user = dmAuthenticateUser.GetUser();
                if (user != null)
                {
                    userId = user.UserID;
                    userID = userId;
                    if (user.IsActive)
                    {
                        IsUserActive = true;
                    }
                    // A session ID is drawn only for a matching user; otherwise sessionID stays 0.
                    sessionID = GetSessionId();
                    isValidUser = true;
                }
            }
            return isValidUser;
        }

        private int GetSessionId()
        {
            // The variable starts at 0 and is passed by ref for the stored procedure to fill.
            int sessionID = 0;
            StoredProcedures.usp_sessionid(ref sessionID);
            return sessionID;
        }

        /// <summary>
        /// Filters by role and also fetches each map's related AuthorizationType.
        /// </summary>
        private MimeRia.Infrastructure.JalriTo.AuthorizationPermissionsMapCollection GetAuthorizationPermissionsMap(string roleID, ArrayList permissions)
        {
            dmAuthenticateUser.QueryCriteria.Clear();
            dmAuthenticateUser.QueryCriteria.And(JoinPath.AuthorizationPermissionsMap.Columns.RoleID,
                roleID);
            MimeRia.Infrastructure.JalriTo.AuthorizationPermissionsMapCollection geAuthorizationPermissionsMap =
                dmAuthenticateUser.GetAuthorizationPermissionsMapCollection(FetchPath.AuthorizationPermissionsMap.AuthorizationType);

            return geAuthorizationPermissionsMap;
        }

        public virtual DataTable GetAuthzMap(string userID)
        {
            // The userID string is sent as @UserID, and only the first result table is returned.
            DataSet ds = dmAuthenticateUser.ExecuteProcedure("usp_GetUserAuthorizationPermissions", new SqlParameter("@UserID", userID));
            return ds.Tables[0];

        }

        /// <summary>
        /// Holds the five policy columns once CreatePolicyTable has run.
        /// </summary>
        private DataTable policyDT = new DataTable("Permissions");

        private void CreatePolicyTable()
        {
            policyDT.Columns.Add("AttributeName");
            policyDT.Columns.Add("Roles");
            policyDT.Columns.Add("PropertyKey");
            policyDT.Columns.Add("PropertyValue");
            policyDT.Columns.Add("PermissionLevel");
        }

        private void AddRowToPolicyTable(string attributeName, string propertyKey, string permissionLevel)
        {
            DataRow row = policyDT.NewRow();
            row["AttributeName"] = attributeName;
            row["Roles"] = "guest";
            row["Permission"] = propertyKey;
            row["PermissionLevel"] = permissionLevel;
            policyDT.Rows.Add(row);
        }

        /// <summary>
        /// Filters by both role and CRUD permission and returns a single map.
        /// </summary>
        private AuthorizationPermissionsMap GetControlMap(int roleId, string crud)
        {
            dmAuthenticateUser.QueryCriteria.Clear();
            dmAuthenticateUser.QueryCriteria.And(JoinPath.AuthorizationPermissionsMap.Columns.RoleID,
                roleId);
            dmAuthenticateUser.QueryCriteria.And(JoinPath.AuthorizationPermissionsMap.Columns.CRUDPermission,
                crud);

            return dmAuthenticateUser.GetAuthorizationPermissionsMap();
        }

        /// <summary>
        /// Replaces dmAuthenticateUser with one built from the current Config.Dsn, so the server
        /// chosen just before this call is the one tested. GetAppVersion acts as the probe, and any
        /// exception becomes false with its message.
        /// </summary>
        public bool IsValidConnection(out string message)
        {
            message = string.Empty;
            try
            {
                dmAuthenticateUser = new DataManager(Config.Dsn);
                dmAuthenticateUser.GetAppVersion();
                return true;
            }
            catch (Exception ex)
            {
                message = ex.Message;
                return false;
            }
        }
        #endregion
    }
}
