
/*
 * UserManagerBase is the base for manager classes that need data access. Each instance gets a
 * DataManager from EntityHelper when it is constructed, and only subclasses can use it through the
 * protected DataManager property. CommitAll commits through that manager. The IsDirty flag is kept
 * separately and is never cleared automatically.
 */
using OrmLib;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;

using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   /// <summary>
   /// Provides basic funtions that would be used by the Domain classes.
   /// </summary>
   public class UserManagerBase : IiLevelBusinessEntity
   {
      #region Instance Variables
      private bool isDirty = false;
      private DataManager dataManager;
      #endregion Instance Variables


      #region Constructor and destructor
      public UserManagerBase()
      {
         // The manager is fetched once per instance at construction, and the same one is reused
         // afterwards.
         this.dataManager = EntityHelper.GetDataManager();
      }
      #endregion Constructor and destructor

      #region Public Methods or Properties
      protected DataManager DataManager
      {
         get
         {
            return this.dataManager;
         }
      }

      /// <summary>
      /// The cast throws InvalidCastException if the manager is not a DataManagerBase. The method
      /// always returns true when it completes, so failures only show up as exceptions.
      /// </summary>
      protected bool CommitAll()
      {
         ((DataManagerBase)this.dataManager).CommitAll();
         return true;
      }
      #endregion Methods or Properties

      #region bribeLioBusinessBase Members
      [IgnoreColumn]
      public bool IsDirty
      {
         get
         {
            return this.isDirty;
         }
         set
         {
            this.isDirty = value;
         }
      }

      /// <summary>
      /// This only sets the flag; clearing it requires assigning IsDirty = false.
      /// </summary>
      public void SetDirty()
      {
         this.isDirty = true;
      }
      #endregion bribeLioBusinessBase Members
   }
}
