/*
 * An empty CommandNames subclass exposes the shared command constants under this namespace.
 * ApplicationContants gathers string literals used as status and work item keys, column names,
 * operation and shape codes, marking labels, file extensions, separators and version strings. They
 * are const fields, so their values are compiled into every assembly that references them, and
 * changing one requires those assemblies to be rebuilt.
 */
using System;

using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

namespace MimeRia.Infrastructure.Interface.BusinessEntities.Constants
{
   /// <summary>
   /// Built-in commands for this application.
   /// </summary>
   public class CommandNames : MimeRia.Infrastructure.Interface.Constants.CommandNames
   {
   }

   #region Constants Class
   public class ApplicationContants
   {
      public const string Partial = "Partial";
      public const string OpenStatus = "OpenStatus";
      public const string ClosedStatus = "ClosedStatus";
      public const string RetiredStatus = "RetiredStatus";
      public const string DuplicateJob = "DuplicateJob";
      public const string Status = "Status";
      public const string JobsWorkItem = "JobsWorkItem";
      public const string Refresh = "Refresh";

      /// <summary>
      /// Unlike most keys here, this value contains a space.
      /// </summary>
      public const string JobManager = "Job Manager";

      public const string ProductBatched = "ProductBatched";
      public const string Product = "Product";

      public const string ExportJob = "ExportJob";

      public const string EditMaterialListView = "EditMaterialListView";

      /// <summary>
      /// This is a non-ASCII character, so the source file must keep an encoding that preserves it.
      /// </summary>
      public const string DegreeChar = "°";
      public const String ProductID = "ProductID";
      public const String ProductName = "ProductName";
      public const String PlotLabel = "PlotLabel";
      public const String ProductQuantity = "ProductQuantity";

      public const String LengthDescription = "LengthDescription";

      /// <summary>
      /// The operation codes are strings, so code comparing them must compare against "1", "2" and
      /// "3" as text, not as numbers.
      /// </summary>
      public const String PieceFucntion  = "1";
      public const String CutOperation   = "2";
      public const String MarkOperation  = "3";

      /// <summary>
      /// Member Shape
      /// </summary>
      public const String Rectangular = "RECT";
      public const String Round   = "RND";
      public const String Oval    = "OVAL";
      /// <summary>
      /// End of Marking.
      /// </summary>
      public const String RightEnd     = "RE";
      public const String LeftEnd      = "LE";
      /// <summary>
      /// These four labels include trailing characters such as " :" or a space, and text added
      /// after them relies on that.
      /// </summary>
      public const String LeftAngle    = "L-Angle :";
      public const String RightAngle   = "R-Angle :";
      public const String LeftBevel    = "L-Bevel ";
      public const String RightBevel   = "R-Bevel ";
      public const String DoubleMark   = "DM";
      public const String SingleMark   = "SM";
      public const String IntersectLabel     = "IL";
      public const String AccessoryLabel     = "AL";
      public const String HoleLabel = "HL";

      public const String PMDExtn = ".PMD";
      public const String MLXExtn = ".MLX";
      public const String Comma  = ",";
      /// <summary>
      /// These limits are strings, so they must be parsed before any numeric comparison.
      /// </summary>
      public const String MaximumValue = "999999999";
      public const String MinimumValue = "-99999999";

      public const String  SinglePipe = "|";
      public const String  FT = "ft";

      /// <summary>
      /// The escaped literal holds a single backslash character.
      /// </summary>
      public const String  Backlash = "\\";
      public const String  UnderScore = "_";

      public const String LevelName = "Level";
      public const String OperatorName = "Stellar";

      /// <summary>
      /// These two constants hold the same value but are separate, so changing one does not change
      /// the other.
      /// </summary>
      public const String FileFormatVersion = "6.4";
      public const string TJXpertVersionCode = "6.4";

      /// <summary>
      /// Each of these three labels ends with a space, ready for a value to be appended.
      /// </summary>
      public const string Length = "Length ";
      public const string Vertical = "Vertical ";
      public const string Height = "Height ";

   }
   #endregion
}
