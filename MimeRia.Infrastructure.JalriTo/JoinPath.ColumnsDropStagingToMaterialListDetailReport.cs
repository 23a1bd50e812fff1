/*
 * Builds an ordered list of table-and-column entries through chained property reads, for an OrmLib
 * query layer to use as a join path. Each nested Columns class is tied to one table name. Its
 * internal constructor takes an ArrayList and an alias and keeps both, so several column objects
 * can write into one shared list. Every property getter appends one OrmLib Relation and then
 * returns the same object typed as JoinPathRelation. That Relation holds the class's table name,
 * one column name, two empty strings and the alias twice. Entries appear in the list in the order
 * properties are read, and reading a property twice adds two entries.
 */
namespace MimeRia.Infrastructure.JalriTo
{
  using System;
  using System.Collections;
  using System.ComponentModel;

  using OrmLib;
  using static OrmLib.DataManagerBase;

  public partial class JoinPath
  {
    public partial class _
    {
      public partial class DropStagingColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// Reading this getter has a side effect: it appends a Relation for the DropStaging
        /// ProductID column before returning. Even an inspection in a debugger watch window
        /// therefore grows the list. RelationList and OrmAlias come from JoinPathRelation and must
        /// refer to a list and an alias before any getter here runs.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation ProductID
           { 
          get 
          {
            // Both alias slots of the Relation receive the same OrmAlias, and the two empty
            // strings go in unchanged. Every getter in this document uses exactly this argument
            // shape, so a new column getter added to any of these classes should copy it.
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "DropStaging", "ProductID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            // Returning this hands back the same list and alias rather than a new object. Because
            // the declared type is JoinPathRelation, the other DropStaging column properties are
            // not reachable on the result without a cast back to DropStagingColumns.
            return this; 
          }
        }
        /// <summary>
        /// Reading ProductDescription appends its own entry even if ProductID was read just before.
        /// The list keeps both, in read order: first (DropStaging, ProductID), then (DropStaging,
        /// ProductDescription).
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation ProductDescription
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "DropStaging", "ProductDescription", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The column name DecimalLength also appears under InventoryStaging, MaterialListDetail
        /// and MaterialListDetailReport. Inside the list, only the first Relation argument, the
        /// table name string, tells these entries apart.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation DecimalLength
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "DropStaging", "DecimalLength", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// No duplicate check happens before Add. Reading Quantity twice on the same object leaves
        /// two identical Relations in RelationList, and the list count rises by two.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation Quantity
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "DropStaging", "Quantity", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the GainReportXref table. The table string in each getter is fixed, but the
      /// alias comes from the constructor. Two instances built over one list with different aliases
      /// can therefore place the same table twice in one path.
      /// </summary>
      public class GainReportXrefColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// Internal, so only code in this assembly can create the object. The ArrayList is stored
        /// by reference, not copied, so every Add made by the getters lands in the caller's list.
        /// Neither argument is checked; a null list surfaces as a NullReferenceException at the
        /// first getter read.
        /// </summary>
        internal GainReportXrefColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        /// <summary>
        /// Worked case: with alias "gx" and an empty list, reading ID leaves one entry,
        /// Relation("GainReportXref", "ID", "", "", "gx", "gx"), and returns the same object.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation ID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "GainReportXref", "ID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation SKU
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "GainReportXref", "SKU", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The column name TJProductID is passed verbatim as written in the property name. No case
        /// change or prefix stripping happens anywhere in these getters.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation TJProductID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "GainReportXref", "TJProductID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Description
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "GainReportXref", "Description", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// This column is named Length, not DecimalLength as in the staging and detail tables. The
        /// getter records the string shown, so it should not be swapped for a similarly named
        /// column on another table.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation Length
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "GainReportXref", "Length", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the InventoryStaging table. It covers eight columns and follows the same
      /// constructor-plus-appending-getter shape as the other classes.
      /// </summary>
      public class InventoryStagingColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// The same ArrayList may be handed to several column classes. A path then mixes
        /// InventoryStaging entries with entries from other tables in one sequence, ordered by when
        /// each getter was read.
        /// </summary>
        internal InventoryStagingColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation InventoryStagingID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "InventoryStagingID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DecimalLength
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "DecimalLength", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Quantity
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "Quantity", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// SourceLocation and DestLocation each add their own entry. Reading both appends two
        /// Relations with the same table and alias, in the order they were read.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation SourceLocation
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "SourceLocation", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DestLocation
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "DestLocation", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// ProductionRunID also exists as a column of Lock. The entry recorded here carries the
        /// table string InventoryStaging, so it refers only to this table's column.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation ProductionRunID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "ProductionRunID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation WorkOrderName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "WorkOrderName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The getter records the literal string UOM. MaterialListDetail's similar column is
        /// recorded as UnitOfMeasurement, a different string.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation UOM
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "InventoryStaging", "UOM", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the JobLocation table with two columns. The constructor assignments match
      /// every other class in this document.
      /// </summary>
      public class JobLocationColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// The alias stored here is written into both alias slots of every Relation this object
        /// appends. It cannot be changed per column through these getters.
        /// </summary>
        internal JobLocationColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation JobLocationID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobLocation", "JobLocationID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation JobLocationName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobLocation", "JobLocationName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the JobToWorkflowAssignment table with four columns. Its ID-style columns
      /// are recorded purely as text, and no join condition is formed here.
      /// </summary>
      public class JobToWorkflowAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal JobToWorkflowAssignmentColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation JobToWorkflowAssignmentID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobToWorkflowAssignment", "JobToWorkflowAssignmentID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation JobID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobToWorkflowAssignment", "JobID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The long column name goes into the Relation verbatim. A rename of the database column
        /// would require changing this string; the property name alone does not drive the value.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupToWorkflowJobTypeAssignmentID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobToWorkflowAssignment", "WorkflowJobGroupToWorkflowJobTypeAssignmentID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupToJobLocationAssignmentID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "JobToWorkflowAssignment", "WorkflowJobGroupToJobLocationAssignmentID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the Location table. One of its two property names differs from the column
      /// string it records.
      /// </summary>
      public class LocationColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal LocationColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation LocationID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Location", "LocationID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The property is named PropertyLocation, but the Relation records the column "Location".
        /// A text search for the property name will not reveal which column it adds.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation PropertyLocation
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Location", "Location", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the Lock table with eight columns. The getters append entries in exactly
      /// the order a caller reads them.
      /// </summary>
      public class LockColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal LockColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        /// <summary>
        /// Worked case: a list already holding two entries grows to three after LockID is read. The
        /// new third entry is (Lock, LockID) with this object's alias.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation LockID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "LockID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ResourceName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "ResourceName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation LockItemID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "LockItemID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation UserID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "UserID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// LockAcquiredTime is recorded only as a column name. No value, time or comparison is
        /// attached by this getter.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation LockAcquiredTime
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "LockAcquiredTime", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ProductionRunID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "ProductionRunID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation SessionID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "SessionID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The column string is Hostname, with a lowercase n, exactly as written. The getter
        /// applies no case normalisation.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation Hostname
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "Lock", "Hostname", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the MarkOperation table with twelve columns, covering identifiers, label
      /// and position columns, state and maintenance fields.
      /// </summary>
      public class MarkOperationColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// Sharing a list with a MaterialListDetailColumns instance lets the MaterialListDetailID
        /// entries of both tables appear side by side. They differ only by table name and alias.
        /// </summary>
        internal MarkOperationColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation MarkOperationID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "MarkOperationID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation MarkOperationRootID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "MarkOperationRootID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// Here the property name and the recorded column are both MarkType. In MarkTypeColumns,
        /// the same column string is recorded by a property named PropertyMarkType.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation MarkType
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "MarkType", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Label
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "Label", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// X1 and X2 are separate columns, each appended on its own read. Reading X1 then X2 yields
        /// (MarkOperation, X1) followed by (MarkOperation, X2).
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation X1
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "X1", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation X2
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "X2", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Justification
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "Justification", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The same column name exists on MaterialListDetail. This entry carries the table string
        /// MarkOperation and the alias of this instance.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListDetailID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "MaterialListDetailID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation State
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "State", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "LastMaintDate", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation IsDelete
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "IsDelete", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// Version is also a column of MaterialList and MaterialListDetail. The table string keeps
        /// the three entries distinct in a shared list.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation Version
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperation", "Version", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the MarkOperationSeq table with two columns.
      /// </summary>
      public class MarkOperationSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal MarkOperationSeqColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        /// <summary>
        /// The lowercase property name mirrors the recorded column string, sequence, exactly.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation sequence
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperationSeq", "sequence", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DummyName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkOperationSeq", "DummyName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the MarkType table with three columns, one of them exposed under a property
      /// name that differs from its column.
      /// </summary>
      public class MarkTypeColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal MarkTypeColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation MarkTypeID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkType", "MarkTypeID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// Reading PropertyMarkType records the column "MarkType" on table MarkType. Both Relation
        /// strings are therefore identical text, one as table and one as column.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation PropertyMarkType
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkType", "MarkType", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation SortOrder
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MarkType", "SortOrder", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the MaterialList table, the largest set before MaterialListDetail. Every
      /// property follows the same append-and-return pattern.
      /// </summary>
      public class MaterialListColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        internal MaterialListColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "MaterialListID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation SiteID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "SiteID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// IDDKey is passed exactly as written. The getter applies no expansion or case change to
        /// the column string.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation IDDKey
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "IDDKey", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation AltJobNo
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "AltJobNo", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "MaterialListName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PlanLevel
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "PlanLevel", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DesignPath
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "DesignPath", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Creator
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "Creator", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation CreationDateTime
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "CreationDateTime", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ProductionDateTime
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "ProductionDateTime", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DeliveryDateTime
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "DeliveryDateTime", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// State and Status, read further down, are two separate column strings, and each read adds
        /// its own Relation. Reading State then Status appends two entries in that order.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation State
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "State", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Style
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "Style", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The column strings ending in Inches or Feet are recorded only as names. No unit
        /// conversion takes place in these getters.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation AmountInches
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "AmountInches", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation NSBPstockLengthFeet
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "NSBPstockLengthFeet", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// RoundBeamsUpToNearestFoot is only a column name entry. This getter performs no rounding;
        /// it appends the Relation and returns.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation RoundBeamsUpToNearestFoot
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "RoundBeamsUpToNearestFoot", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation RimStockLengthFeet
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "RimStockLengthFeet", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation RoundRimUpToNearestFoot
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "RoundRimUpToNearestFoot", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation LastMaintUser
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "LastMaintUser", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// LastMaintDate also appears on MarkOperation and MaterialListDetail. The table string
        /// MaterialList keeps this entry apart when lists are shared.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "LastMaintDate", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Status
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "Status", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Notes
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "Notes", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PlanName
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "PlanName", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// OutfeedOptimization exists on both MaterialList and MaterialListDetail. Which one a path
        /// refers to depends on which column object's getter was read.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation OutfeedOptimization
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "OutfeedOptimization", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Version
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialList", "Version", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      /// <summary>
      /// Column set for the MaterialListDetail table. It carries the widest set of columns in this
      /// document.
      /// </summary>
      public class MaterialListDetailColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// As elsewhere, the caller keeps ownership of the list. Later reads on any object built
        /// with the same list keep appending to it.
        /// </summary>
        internal MaterialListDetailColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListDetailID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "MaterialListDetailID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// MaterialListDetailRootID and MaterialListDetailID are distinct column strings. Reading
        /// one never adds the other.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListDetailRootID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "MaterialListDetailRootID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "MaterialListID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PlotLabel
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "PlotLabel", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ProductID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "ProductID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ProductDescription
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "ProductDescription", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation IsCuttable
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "IsCuttable", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation IsBlocking
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "IsBlocking", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The column here is ProductQuantity. The staging and report tables record their count
        /// column as Quantity instead.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation ProductQuantity
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "ProductQuantity", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation UnitOfMeasurement
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "UnitOfMeasurement", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation LengthDescription
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "LengthDescription", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation DecimalLength
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "DecimalLength", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PanelNumber
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "PanelNumber", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation BundleNumber
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "BundleNumber", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// CutOrder is appended as a plain column entry. No ordering of the list by this column
        /// happens here; list order stays the read order.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation CutOrder
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "CutOrder", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation ArchiCADID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "ArchiCADID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation State
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "State", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation OutfeedOptimization
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "OutfeedOptimization", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PieceFunction
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "PieceFunction", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "LastMaintDate", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// IsDelete is recorded only as a column name. No filter value accompanies the Relation
        /// from this getter.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation IsDelete
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "IsDelete", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation Version
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetail", "Version", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
      public partial class MaterialListDetailReportColumns : OrmLib.DataManagerBase.JoinPathRelation
      {
        /// <summary>
        /// Same constructor shape as the other column classes. The list reference and alias it
        /// stores are what all six getters below read.
        /// </summary>
        internal MaterialListDetailReportColumns( System.Collections.ArrayList relationList, string alias )
        {
          this.RelationList = relationList;
          this.OrmAlias = alias;
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListDetailReportID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "MaterialListDetailReportID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListID
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "MaterialListID", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The property and column string both use the lowercase "Id" spelling. The text goes into
        /// the Relation as written, unlike the "ID" form on MaterialListDetailColumns.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation MaterialListDetailId
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "MaterialListDetailId", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        public OrmLib.DataManagerBase.JoinPathRelation PlotLabel
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "PlotLabel", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// Worked case: with alias "r" and an empty list, reading DecimalLength then Quantity on
        /// separate reads gives two entries. They are (MaterialListDetailReport, DecimalLength, r,
        /// r) followed by (MaterialListDetailReport, Quantity, r, r).
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation DecimalLength
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "DecimalLength", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
        /// <summary>
        /// The last getter in the document follows the same rule as the rest. It appends once per
        /// read and returns the same instance typed as JoinPathRelation.
        /// </summary>
        public OrmLib.DataManagerBase.JoinPathRelation Quantity
           { 
          get 
          {
            this.RelationList.Add( new OrmLib.DataManagerBase.Relation( "MaterialListDetailReport", "Quantity", 
              "", "", this.OrmAlias, this.OrmAlias ) );
            return this; 
          }
        }
      }
    }
  }
}
