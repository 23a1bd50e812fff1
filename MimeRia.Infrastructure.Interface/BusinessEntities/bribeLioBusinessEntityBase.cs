/*
 * bribeLioBusinessEntityBase is the root entity type, carrying an EntityAction state that starts
 * as UnChanged. That state is excluded from generated DataTable columns. DeepCopy hands the whole
 * object to the serialization helper. Because the result is cast with `as`, a copy of some other
 * type comes back as null rather than throwing.
 */
using System;

using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.bribeLioSharedServices.Helper;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   [Serializable]
   public class bribeLioBusinessEntityBase : IiLevelBusinessEntity
   {
      private EntityAction entityAction = EntityAction.UnChanged;

      /// <summary>
      /// Gets or sets value of the entityAction
      /// </summary>
      [IgnoreColumn]
      [IgnoreEqual]
      public EntityAction EntityAction
      {
         get
         {
            return entityAction;
         }
         set
         {
            entityAction = value;
         }
      }
      public bribeLioBusinessEntityBase DeepCopy()
      {
         return bribeLioSerializeHelper.DeepCopy(this) as bribeLioBusinessEntityBase;
      }

      public override bool Equals(Object obj)
      {
         // Defers to Object.Equals, which compares references, so two separate copies with
         // identical data are not equal.
         return base.Equals(obj);
      }
   }
}
