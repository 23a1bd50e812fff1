/*
 * Holds the names of the five standard workspaces as const strings, which are compiled into every
 * assembly that references them.
 */
namespace MimeRia.Infrastructure.Interface.Constants
{
   /// <summary>
   /// Standard Workspace names.
   /// </summary>
   public class WorkspaceNames
   {
      public const string LayoutWorkspace = "LayoutWorkspace";
      public const string ModalWindows = "ModalWindows";
      public const string LeftWorkspace = "LeftWorkspace";
      public const string RightWorkspace = "RightWorkspace";
      public const string TabWorkspace = "TabWorkspace";
   }
}
