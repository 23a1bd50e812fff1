using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
   /// <summary>
   /// Standard Workspace names.
   /// </summary>
   public class WorkspaceNames : MimeRia.Infrastructure.Interface.Constants.WorkspaceNames
   {
   }
}
