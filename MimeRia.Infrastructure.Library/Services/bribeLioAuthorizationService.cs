using System;
using System.Data;
using System.Threading;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Answers from the logged-in user's policy (the principal's UserPolicy rows: AttributeName,
    /// PropertyKey, PropertyValue): an operation or module is authorized when a row naming it (as
    /// AttributeName or PropertyKey) has the value "true".
    /// </summary>
    public class bribeLioAuthorizationService : IiLevelAuthorizationService
    {
        public bool IsOperationAuthorized(string operation)
        {
            return Allows(operation);
        }

        /// <summary>Whether the user may load at least one module besides the login.</summary>
        public bool HasBasicPermission()
        {
            DataTable policy = Policy;
            if (policy != null)
                foreach (DataRow row in policy.Rows)
                    if (Convert.ToString(row["AttributeName"]) != "LoginModule" && Convert.ToString(row["PropertyKey"]) == "Load" && IsTrue(row))
                        return true;
            return false;
        }

        internal static bool Allows(string name)
        {
            DataTable policy = Policy;
            if (policy != null)
                foreach (DataRow row in policy.Rows)
                    if ((Convert.ToString(row["AttributeName"]) == name || Convert.ToString(row["PropertyKey"]) == name) && IsTrue(row))
                        return true;
            return false;
        }

        private static DataTable Policy
        {
            get
            {
                IiLevelPrincipal principal = Thread.CurrentPrincipal as IiLevelPrincipal;
                return principal == null ? null : principal.UserPolicy;
            }
        }

        private static bool IsTrue(DataRow row)
        {
            return string.Equals(Convert.ToString(row["PropertyValue"]), "true", StringComparison.OrdinalIgnoreCase);
        }
    }
}
