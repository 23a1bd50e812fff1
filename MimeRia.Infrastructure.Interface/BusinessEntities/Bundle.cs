/*
 * Bundle node for the job tree: it adds a bundle number and a piece collection to the shared
 * PSJBase fields such as ChildID, Version and Status.
 */
using MimeRia.Infrastructure.JalriTo;
using OrmLib;


namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   /// <summary>
   /// Item : Bundle. 
   /// </summary>
   public class Bundle : PSJBase
   {
      #region Instance Variables
      private string bundleNumber;
      /// <summary>
      /// Starts null; nothing here creates an empty collection, so callers must check before
      /// iterating.
      /// </summary>
      private PieceCollection pieces;
      #endregion

      #region Public Properties
      /// <summary>
      /// Property - BundleNumber. 
      /// </summary>
      public string  BundleNumber
      {
         get{ return bundleNumber;}
         set{ bundleNumber = value;}
      }

      /// <summary>
      /// Property - Pieces. 
      /// </summary>
      public PieceCollection Pieces
      {
         get{ return pieces;}
         set{ pieces = value;}
      }
      #endregion
   }
}
