/*
 * Models a batch status with exactly three named values, New, Optimized and Produced. Each value
 * is a static SYREVANPrototype registered with one shared static support object. Instances come
 * only from GetInstance, because the constructor is protected. Equality and ToString both rely on
 * SelectedItem.Description.
 */
using System;
using System.ComponentModel;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;




namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
   [Serializable]
   public class SYREVANBatchStatus : SYREVANFacadeBase
   {

      public enum Names {New, Optimized, Produced};
      /// <summary>
      /// Static initializers run in the order they appear in the source, so this support object
      /// already exists when the prototypes below pass it by ref. Moving this line below them would
      /// hand them a null field.
      /// </summary>
      protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(Infrastructure.Interface.BusinessEntities.Constants.SYREVANBatchStatus));
      
      protected SYREVANBatchStatus()
      {
      }
      
      public static SYREVANBatchStatus GetInstance()
      {
         return (new SYREVANBatchStatus());
      }
      
      /// <summary>
      /// The `new` modifier hides base members of the same name; code typed as the base class still
      /// sees the base versions.
      /// </summary>
      public new static SYREVANPrototype New       = new SYREVANPrototype(ref pSYREVANSharedSupport, "New");
      public new static SYREVANPrototype Optimized = new SYREVANPrototype(ref pSYREVANSharedSupport, "Optimized");
      public new static SYREVANPrototype Produced  = new SYREVANPrototype(ref pSYREVANSharedSupport, "Produced");
      
      public override ISFT FirstItem
      {
         get{ return pSYREVANSharedSupport.FirstItem();}
      }
      
      /// <summary>
      /// This static property returns the same first item as the instance FirstItem property.
      /// </summary>
      public new static ISFT ISFT
      {
         get{ return pSYREVANSharedSupport.FirstItem();}
      }

      public override bool Equals(Object obj)
      {
         // Compares descriptions; a null argument or a non-SYREVANBatchStatus object returns false.
         SYREVANBatchStatus other = obj as SYREVANBatchStatus;
         if (ReferenceEquals(other, null))
            return false;
         // Two statuses are equal when their selected descriptions match, even if they are
         // different instances.
         return this.SelectedItem.Description == other.SelectedItem.Description ? true : false;
      }

      public Names EnumName(string @string)
      {
         // Enum.Parse is case-sensitive here: "New" parses correctly, while "new" or an unknown
         // name throws ArgumentException.
         return (Names) Enum.Parse(typeof(Names), @string);
      }
      
      public override string ToString()
      {
         return this.SelectedItem.Description;
      }
   }
}
