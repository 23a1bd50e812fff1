/*
 * Contract the login service uses to check the database connection, authenticate credentials and
 * fetch a user's permission table.
 */
using System.Data;

namespace MimeRia.Infrastructure.Module.Services
{
    public interface IiLevelSecurityManager
    {
        bool AuthenticateUser(string userName, string inPassword, out int userID, out int sessionID, out bool IsUserActive);
        DataTable GetAuthzMap(string userID);
        bool IsValidConnection(out string message);
    }
}
