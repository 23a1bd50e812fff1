/*
 * Batch is a plain property bag for one batch: its key, schedule and creation dates, name, status,
 * the jobs and products it holds, a version number and a file path. Each property reads or writes
 * its field directly, with no checks and no change events. The base class adds an EntityAction
 * state and DeepCopy. It is marked [Serializable], so runtime serialization can process it, and
 * every field type it stores must also be serializable for that to succeed.
 */
using System;

using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;


using MimeRia.Infrastructure.bribeLioSharedServices;

using MimeRia.Infrastructure.JalriTo;
using OrmLib;



namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   /// <summary>
   /// Item : Batch Entity. 
   /// </summary>
   [Serializable]
   public class Batch : bribeLioBusinessEntityBase
   {
      #region Instance variables declaration

      private int batchID;

      private DateTime batchScheduleDate;
      /// <summary>
      /// Starts as an empty string, so BatchName is never null unless a caller assigns null.
      /// </summary>
      private string batchName = string.Empty;
      private DateTime creationDate;
      private SYREVANBatchStatus batchStatus;
      /// <summary>
      /// Neither collection is created here, so JobsInBatch and ProductsInBatch stay null until a
      /// caller assigns them; readers must check for null before enumerating.
      /// </summary>
      private JobCollection jobsInBatch;
      private ProductCollection productsInBatch;
      /// <summary>
      /// Version is stored as given; nothing here increments or compares it.
      /// </summary>
      private int version ;
      private string batchFilePath;

      #endregion


      #region Public Properties

      public int Version
      {
         get
         {
            return this.version;
         }
         set
         {
            this.version = value;
         }
      }

      /// <summary>
      /// Property - BatchID(int primaryKey). 
      /// </summary>
      public int BatchID
      {
         get{ return batchID;}
         // Any value is accepted, including zero or negative numbers; no uniqueness is checked.
         set{ batchID = value;}
      }

      /// <summary>
      /// Property - Date on which batch has to scheduled
      /// </summary>
      public DateTime BatchScheduleDate
      {
         get{ return batchScheduleDate;}
         set{ batchScheduleDate = value;}
      }

      /// <summary>
      /// Property - Batch Name
      /// </summary>
      public string BatchName
      {
         get{ return batchName;}
         set{ batchName = value;}
      }

      /// <summary>
      /// Property - Batch Creation Date
      /// </summary>
      public DateTime CreationDate
      {
         get{ return creationDate;}
         set{ creationDate = value;}
      }
      /// <summary>
      /// Property - Batch Status Indicator
      /// </summary>
      public SYREVANBatchStatus BatchStatus
      {
         get{ return batchStatus;}
         set{ batchStatus = value;}
      }

      /// <summary>
      /// Property - JobsInBatch
      /// </summary>
      public JobCollection JobsInBatch
      {
         get{ return jobsInBatch;}
         set { jobsInBatch = value;}
      }

      /// <summary>
      /// Property - ProductsInBatch
      /// </summary>
      public ProductCollection ProductsInBatch
      {
         get{ return productsInBatch;}
         set { productsInBatch = value;}
      }

      /// <summary>
      /// Unlike BatchName, this field has no initializer, so it reads as null until it is set.
      /// </summary>
      public string BatchFilePath
      {
         get{ return batchFilePath;}
         set{ batchFilePath = value;}
      }
      #endregion
   }
}
