namespace MimeRia.Infrastructure.Interface.Constants
{
   /// <summary>
   /// Standard UIExtensionSite names.
   /// </summary>
   public class UIExtensionSiteNames
   {
      #region Constants
      /// <summary>
      /// Names under which the shell registers its menu, toolbar and status sites.
      /// </summary>
      public const string MainMenu              = "MainMenu";
      public const string MainToolbar           = "MainToolbar";
      public const string MainStatus            = "MainStatus";
      /// <summary>
      /// Menu site for tools
      /// </summary>
      public const string Tools       =   "Tools";
      /// <summary>
      /// Menu site for Administrative Tools.
      /// </summary>
      public const string AdminTools  =   "Administrative tools";
      /// <summary>
      /// Menu site for User Settings
      /// </summary>
      public const string UserSettings = "UserSettings";

      #endregion
   }
}
