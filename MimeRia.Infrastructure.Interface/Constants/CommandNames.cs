/*
 * Holds the shared menu and command name strings, and the derived CommandNames in the
 * BusinessEntities namespace inherits them. Some values contain spaces, and ShowHelpFile's value
 * does not match its name, so code should always use the constant rather than its spelling.
 */
namespace MimeRia.Infrastructure.Interface.Constants
{
   /// <summary>
   /// Description of CommandNames.
   /// </summary>
   public class CommandNames
   {
      #region Constants
      public const string Tools                          = "Tools";
      public const string ChangePassword                 = "Change Password";
      public const string Help                     = "Help";
      public const string ShowHelpFile             = "HelpSubMenu";
      public const string About                    = "About";
      public const string ViewLicense              = "ViewLicense";
      public const string UserPermission           = "User Permission";
      public const string UserManager              = "User Manager";
      public const string FileExit                 = "FileExit";
      public const string Refresh                  = "Refresh";
      #endregion
   }
}
