/*
 * Runs the interactive login loop. The form is shown again and again until the user cancels, logs
 * in, or reaches the attempt limit. For each attempt, the connection string is pointed at the
 * chosen DB server and tested, and the credentials are checked through the security manager. After
 * a successful check, a principal carrying the user's permission table is placed on the current
 * thread. AuthenticateUser writes the user ID, session ID and active flag into fields that
 * SetPolicyToPrincipal later reads, so it must run first.
 */
using System;
using System.Data;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.Helper;
using System.Security.Principal;
using System.Security;
using System.Security.Permissions;
using Microsoft.Practices.CompositeUI.Utility;
using System.Web;
using System.Configuration;


namespace MimeRia.Infrastructure.Module.Services
{
    public class bribeLioLoginService : IiLevelLoginService
    {
        /// <summary>
        /// When true, only the disabled-account message is suppressed; Login still returns false.
        /// </summary>
        private bool isFake = false;

        #region Members
        protected IiLevelLoginView _loginForm;
        protected IiLevelSecurityManager _securityManager;

        protected bribeLioPrincipal principal;
        /// <summary>
        /// Counts only rejected credentials, because a failed DB server check does not increment
        /// it. It is never reset, so repeated Login calls on one instance share the count.
        /// </summary>
        protected int loginAttemptsCount;

        /// <summary>
        /// This field is static, so every construction overwrites it with the configured value for
        /// all instances.
        /// </summary>
        public static int MaximumAllowedLoginAttempts = 5;
        protected IiLevelConfigService _configService;
        /// <summary>
        /// These three fields are filled through AuthenticateUser's out arguments and read by
        /// SetPolicyToPrincipal.
        /// </summary>
        private int userId;
        private int sessionId;
        protected bool IsUserActive = false;
        /// <summary>
        /// Holds the "dsn" setting as it was before each attempt, so that a server that fails the
        /// check can be reverted.
        /// </summary>
        private string oldConnectionString = string.Empty;
        /// <summary>
        /// Optional; when it is null, no loading screen is launched after login.
        /// </summary>
        private bribeLioWorkItem _bribeLioWorkItem;
        #endregion

        public bribeLioLoginService()
        {
            IntializeService();
        }

        [InjectionConstructor]
        public bribeLioLoginService([ServiceDependency] IiLevelConfigService configService, [ServiceDependency] bribeLioWorkItem bribeLioWorkItem)
        {
            _configService = configService;
            _bribeLioWorkItem = bribeLioWorkItem;
            IntializeService();
        }

        public bribeLioLoginService([ServiceDependency] IiLevelConfigService configService)
        {
            _configService = configService;
            IntializeService();
        }

        /// <summary>
        /// Virtual and called from every constructor, so an override runs before a derived class's
        /// constructor body. The form and the security manager are created here, replacing any
        /// earlier instances.
        /// </summary>
        protected virtual void IntializeService()
        {
            MaximumAllowedLoginAttempts = _configService.GetConfig().bribeLioAppSettings.MaximumAllowedLoginAttempts;

            _securityManager = new bribeLioSecurityManager();
            _loginForm = bribeLioLoginViewFactory.GetLoginView();

        }

        /// <summary>
        /// Lets callers replace the view created in IntializeService; it must be set before Login
        /// to take effect.
        /// </summary>
        public IiLevelLoginView LoginForm
        {
            set { _loginForm = value; }
        }

        /// <summary>
        /// Builds the principal and sets it on the thread before loading its policy. The identity
        /// name joins the two IDs, so user 42 with session 7 gives "42|7". The method returns true
        /// when the policy table has no rows, without saving settings. Otherwise it returns true
        /// only when no row turns off loading of the three listed modules, and only in that case
        /// are the user settings saved.
        /// </summary>
        private bool SetPolicyToPrincipal()
        {
            bribeLioIdentity bribeLioUserIdentity = new bribeLioIdentity(userId.ToString() + "|" + sessionId.ToString());
            bribeLioUserIdentity.DisplayName = _loginForm.UserID;
            bribeLioUserIdentity.UserID = userId;
            IiLevelPrincipal bribeLioUserPrincipal = new bribeLioPrincipal(bribeLioUserIdentity);
            System.Threading.Thread.CurrentPrincipal = bribeLioUserPrincipal;
            bribeLioUserPrincipal.UserPolicy = _securityManager.GetAuthzMap(_loginForm.UserID);

            //if no permissions were added for this user, safely return here.
            if (bribeLioUserPrincipal.UserPolicy.Rows.Count == 0)
                return true;

            if (bribeLioUserPrincipal.UserPolicy != null && bribeLioUserPrincipal.UserPolicy.Rows.Count > 0
                && bribeLioUserPrincipal.UserPolicy.Columns.Contains("AttributeName")
                && bribeLioUserPrincipal.UserPolicy.Columns.Contains("PropertyKey")
                && bribeLioUserPrincipal.UserPolicy.Columns.Contains("PropertyKey"))
            {
                // A single row such as (UsersModule, Load, false) gives dr.Length 1 and makes the
                // method return false, which Login reports as having no permissions.
                DataRow[] dr = bribeLioUserPrincipal.UserPolicy.Select("(AttributeName='LoginModule' AND PropertyKey='Load' AND PropertyValue='false') OR (AttributeName='UsersModule' AND PropertyKey='Load' AND PropertyValue='false') OR (AttributeName='BusinessEntityModule' AND PropertyKey='Load' AND PropertyValue='false')");

                if (dr.Length == 0)
                {
                    UserSettings userSettings = bribeLioUtility.GetUserSettings();
                    userSettings.LastLoginUserName = bribeLioUserIdentity.DisplayName;
                    userSettings.DBServerName = _loginForm.DBServerName;
                    userSettings.IsRememberPasswordChecked = _loginForm.RememberPasswordCheckBox;
                    // The password is saved only while "remember" is checked; otherwise any stored
                    // password is cleared.
                    if (userSettings.IsRememberPasswordChecked)
                        userSettings.LastLoginPassword = _loginForm.Password;
                    else
                        userSettings.LastLoginPassword = string.Empty;

                    bribeLioUtility.SaveUserSettings(userSettings);
                    return true;
                }
            }
            return false;
        }

        #region IiLevelLoginService Members

        /// <summary>
        /// With a limit of 5, failures 1 to 4 each show the invalid-login message. The fifth
        /// failure raises the count to 5, shows the exceeded message and ends the loop. The limit
        /// is checked before the form is shown, and a false result from ShowLoginWindow also ends
        /// the loop with false.
        /// </summary>
        public bool Login()
        {
            bool login = false;
            string exceptionMessage = string.Empty;

            while (!MaximumLoginAttemptsExceeded() && _loginForm.ShowLoginWindow())
            {
                oldConnectionString = ConfigurationSettings.AppSettings["dsn"];
                bribeLioUtility.ConfigureConnectionString(_loginForm.DBServerName);
                // A connection failure reverts the connection string and loops without using up an
                // attempt.
                if (!_securityManager.IsValidConnection(out exceptionMessage))
                {
                    bribeLioUtility.ResetConnectionString(oldConnectionString);
                    _loginForm.ShowMessage(exceptionMessage, "Invalid DB Server");
                }
                else
                {
                    // This succeeds for any matching user, even an inactive one; the active flag
                    // is handled separately below.
                    if (AuthenticateUser(_loginForm.UserID, _loginForm.Password))
                    {
                        if (IsUserActive)
                        {

                            login = true;
                            // Although login is already true, a policy denial returns false
                            // straight away, so the caller sees a failure.
                            if (!SetPolicyToPrincipal())
                            {
                                _loginForm.ShowMessage("You do not have any permissions assigned. Please contact your administrator", "No Permissions");
                                return false;
                            }
                            if (_bribeLioWorkItem != null)
                            {
                                _bribeLioWorkItem.LoadingGuid = _bribeLioWorkItem.ProgressFormService.LaunchLoadingScreen
                                   ();
                            }
                            break;


                        }
                        else
                        {
                            // A disabled account ends Login at once, with no further attempts
                            // offered.
                            if (!isFake)
                                _loginForm.ShowMessage("Your account is disabled. Please contact your administrator.", "Login Failed");

                            return false;
                        }

                    }

                    // Reached only when the credentials were rejected.
                    loginAttemptsCount++;

                    if (MaximumLoginAttemptsExceeded())
                    {
                        ShowMaximumInvalidLoginAttemptsExceededMessage();
                        break;
                    }

                    ShowInvalidLoginAttemptMessage();
                }
            }
            return login;
        }

        public bool AuthenticateUser(string inUserID, string inPassword)
        {
            // The out arguments write straight into the instance fields that SetPolicyToPrincipal
            // reads.
            return _securityManager.AuthenticateUser(inUserID, inPassword, out userId, out sessionId, out IsUserActive);
        }

        #endregion

        /// <summary>
        /// With a limit of 0 or less this is true at once, so Login returns false without showing
        /// the form.
        /// </summary>
        protected virtual bool MaximumLoginAttemptsExceeded()
        {
            return loginAttemptsCount >= MaximumAllowedLoginAttempts;
        }

        protected virtual DialogResult ShowInvalidLoginAttemptMessage()
        {
            return _loginForm.ShowMessage("Invalid Login. Please check your username and password and try again.", "Invalid Login");
        }

        protected virtual DialogResult ShowMaximumInvalidLoginAttemptsExceededMessage()
        {
            return _loginForm.ShowMessage("Invalid Login. Login attempts have exceeded the maximum allowed.", "Login Failed");
        }

        /// <summary>
        /// Rebuilds the principal from the current fields and form values, and always returns true
        /// whatever SetPolicyToPrincipal decides.
        /// </summary>
        public bool RefreshPolicy()
        {
            SetPolicyToPrincipal();
            return true;
        }

        public bool IsFake
        {
            get { return isFake; }
            set { isFake = value; }
        }

    }
}
