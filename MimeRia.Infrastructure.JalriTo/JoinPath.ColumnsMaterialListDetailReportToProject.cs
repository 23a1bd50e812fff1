/*
 * Builds join-path descriptions by appending column references to a shared relation list. Each
 * nested class wraps one table, and all of them derive from DataManagerBase.JoinPathRelation.
 * Apart from MaterialListDetailReportColumns, whose constructor is not in this file, each class is
 * built with an ArrayList and an alias that it keeps in the inherited RelationList and OrmAlias.
 * Reading any column property appends one DataManagerBase.Relation naming the table and the
 * column, tagged twice with the alias. The getter then returns the same instance, so calls can be
 * chained. Nothing is removed or checked here, so the list grows by one entry each time a getter
 * is read.
 */
#region Using Directives

using System;
using OrmLib;
using System.ComponentModel;
using System.Collections;

#endregion

namespace MimeRia.Infrastructure.JalriTo
{
	public partial class JoinPath
	{
		#region Recursion Class

		public partial class @_
		{

			#region MaterialListDetailReport Column Class

			public partial class MaterialListDetailReportColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// Unlike most classes below, this partial class gets its RelationList and OrmAlias
				/// without a constructor in this file. They must be set before this getter runs, or
				/// the Add call has no list to work on.
				/// </summary>
				public DataManagerBase.JoinPathRelation ProductDescription
				{
					get
					{
						// The arguments are passed in this order: table name, column name, two
						// empty strings, then OrmAlias twice. Every Relation built in this file
						// follows that same shape; only the table and column strings differ.
						RelationList.Add(new DataManagerBase.Relation("MaterialListDetailReport", "ProductDescription", "", "", OrmAlias, OrmAlias));
						// The instance returns itself, so the caller gets back the object whose
						// list was just extended. Because the declared return type is the base
						// JoinPathRelation, a chained call can only reach base-class members
						// without a cast.
						return this;
					}
				}
				
				/// <summary>
				/// The getter appends one entry on every read, so reading Operation twice records
				/// the same column twice.
				/// </summary>
				public DataManagerBase.JoinPathRelation Operation
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListDetailReport", "Operation", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// This works like the other column getters: it adds a Relation for
				/// ("MaterialListDetailReport", "CreateDateTime") under the current alias and
				/// returns this.
				/// </summary>
				public DataManagerBase.JoinPathRelation CreateDateTime
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListDetailReport", "CreateDateTime", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region MaterialListDetailSeq Column Class

			/// <summary>
			/// This is a column accessor for the MaterialListDetailSeq table. It is a plain class
			/// with an internal constructor, so only code in the same assembly can create one and
			/// hand it the shared list.
			/// </summary>
			public class MaterialListDetailSeqColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor stores the caller's list by reference, not as a copy. Entries
				/// added through these getters therefore show up in the list object the caller
				/// passed in.
				/// </summary>
				internal MaterialListDetailSeqColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					// The alias is fixed when the object is created. It is stamped into both alias
					// slots of every Relation this instance adds later.
					OrmAlias = alias;
				}
				
				/// <summary>
				/// The lowercase property name matches the column string "sequence" exactly. The
				/// same text is passed to the Relation, so renaming the property here would not
				/// change the column it refers to.
				/// </summary>
				public DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListDetailSeq", "sequence", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// Reading DummyName adds the pair ("MaterialListDetailSeq", "DummyName"). Like
				/// every getter here, it never checks whether that pair is already in the list.
				/// </summary>
				public DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListDetailSeq", "DummyName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region MaterialListSeq Column Class

			/// <summary>
			/// This class has the same two columns as MaterialListDetailSeqColumns, but it writes
			/// "MaterialListSeq" as the table name. The table string is what tells otherwise
			/// identical entries apart.
			/// </summary>
			public class MaterialListSeqColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// It has the same contract as the other constructors: it takes the shared list and
				/// the alias, keeps the list by reference and does not validate either argument.
				/// </summary>
				internal MaterialListSeqColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListSeq", "sequence", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("MaterialListSeq", "DummyName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region NonTJProduct Column Class

			/// <summary>
			/// This is the accessor for the NonTJProduct table's columns. Each of its seven getters
			/// adds exactly one Relation whose first argument is "NonTJProduct".
			/// </summary>
			public class NonTJProductColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// Passing the same ArrayList to several accessor objects lets entries from
				/// different tables build up in one list, in the order the getters are read.
				/// </summary>
				internal NonTJProductColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				/// <summary>
				/// For example, reading NonTJProductID and then Model on one instance with alias
				/// "p" appends two entries in that order. The first is ("NonTJProduct",
				/// "NonTJProductID", "", "", "p", "p") and the second is ("NonTJProduct", "Model",
				/// "", "", "p", "p").
				/// </summary>
				public DataManagerBase.JoinPathRelation NonTJProductID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "NonTJProductID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation SupplierSeries
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "SupplierSeries", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Model
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "Model", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Series
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "Series", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Supplier
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "Supplier", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation IsDelete
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "IsDelete", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductGroupingID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProduct", "ProductGroupingID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region NonTJProductItem Column Class

			/// <summary>
			/// This is the accessor for NonTJProductItem columns. Its Series and SupplierSeries
			/// properties share names with NonTJProductColumns, but their entries carry
			/// "NonTJProductItem" as the table.
			/// </summary>
			public class NonTJProductItemColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor does no work beyond setting the two inherited fields. A null
				/// list is accepted here and only fails later, when a getter calls Add on it.
				/// </summary>
				internal NonTJProductItemColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				/// <summary>
				/// Reading this property has a side effect. Any evaluation of the getter, not only
				/// one inside a query-building chain, adds another entry to RelationList.
				/// </summary>
				public DataManagerBase.JoinPathRelation ProductItemID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "ProductItemID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Series
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "Series", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation SupplierSeries
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "SupplierSeries", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation IsSelected
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "IsSelected", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation InStock
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "InStock", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Allocated
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "Allocated", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation TargetLevel
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "TargetLevel", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation OrderTo
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "OrderTo", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Location
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "Location", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The getter adds the "Version" column of NonTJProductItem. ProductionRunColumns
				/// has its own Version getter that writes a different table name.
				/// </summary>
				public DataManagerBase.JoinPathRelation Version
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("NonTJProductItem", "Version", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region OutfeedOptimization Column Class

			/// <summary>
			/// This is the accessor for OutfeedOptimization columns. One of its properties has a
			/// name that differs from its column string, for the language reason given below.
			/// </summary>
			public class OutfeedOptimizationColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// As elsewhere, the list and alias given here are shared by all three getters of
				/// this instance.
				/// </summary>
				internal OutfeedOptimizationColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation OutfeedOptimizationID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("OutfeedOptimization", "OutfeedOptimizationID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// In C#, a member cannot have the same name as the type that encloses it. The
				/// property therefore carries a "Property" prefix, while the column string passed
				/// on stays "OutfeedOptimization".
				/// </summary>
				public DataManagerBase.JoinPathRelation PropertyOutfeedOptimization
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("OutfeedOptimization", "OutfeedOptimization", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// Reading SortOrder adds the pair ("OutfeedOptimization", "SortOrder") to the same
				/// shared list.
				/// </summary>
				public DataManagerBase.JoinPathRelation SortOrder
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("OutfeedOptimization", "SortOrder", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region PermissionGroup Column Class

			/// <summary>
			/// This is the accessor for PermissionGroup columns. It has four getters, each of which
			/// appends one entry and returns this.
			/// </summary>
			public class PermissionGroupColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The alias passed here is the one copied into both alias arguments of every
				/// PermissionGroup entry this object creates.
				/// </summary>
				internal PermissionGroupColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation PermissionGroupID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroup", "PermissionGroupID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionGroupName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroup", "PermissionGroupName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionGroupDescription
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroup", "PermissionGroupDescription", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The getter adds the UserID column of PermissionGroup under the current alias,
				/// then returns this.
				/// </summary>
				public DataManagerBase.JoinPathRelation UserID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroup", "UserID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region PermissionGroupRoleAssignment Column Class

			/// <summary>
			/// This is the accessor for PermissionGroupRoleAssignment columns. It has seven
			/// getters, covering the ID, the two foreign-key columns and the four Permission flags.
			/// </summary>
			public class PermissionGroupRoleAssignmentColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor keeps the caller's list reference, so entries added here join
				/// whatever the list already holds.
				/// </summary>
				internal PermissionGroupRoleAssignmentColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				/// <summary>
				/// The column string is passed exactly as written. Any change to the table or
				/// column name must be made in this literal, because the property name is not used
				/// to build the Relation.
				/// </summary>
				public DataManagerBase.JoinPathRelation PermissionGroupRoleAssignmentID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionGroupRoleAssignmentID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionGroupID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionGroupID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation RoleID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "RoleID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionRead
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionRead", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionCreate
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionCreate", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionUpdate
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionUpdate", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PermissionDelete
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroupRoleAssignment", "PermissionDelete", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region Precision Column Class

			/// <summary>
			/// This is the accessor for the Precision table. It has only two columns, both handled
			/// the same way as the others.
			/// </summary>
			public class PrecisionColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor sets the shared list and the alias. Nothing else is initialized.
				/// </summary>
				internal PrecisionColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation PrecisionID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Precision", "PrecisionID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation PrecisionDescription
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Precision", "PrecisionDescription", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region Process Column Class

			/// <summary>
			/// This is the accessor for Process columns. ProcessID here writes "Process" as its
			/// table, while the property of the same name in ProcessGroupToProcessAssignmentColumns
			/// writes that table's name instead.
			/// </summary>
			public class ProcessColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The alias stored here lets two instances built over the same list, with
				/// different aliases, refer to the same table more than once.
				/// </summary>
				internal ProcessColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Process", "ProcessID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Process", "ProcessName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProcessGroup Column Class

			/// <summary>
			/// This is the accessor for ProcessGroup columns, with an ID getter and a name getter.
			/// </summary>
			public class ProcessGroupColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor follows the same pattern as every other constructor in this
				/// file.
				/// </summary>
				internal ProcessGroupColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessGroupID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessGroup", "ProcessGroupID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessGroupName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessGroup", "ProcessGroupName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProcessGroupToProcessAssignment Column Class

			/// <summary>
			/// This is the accessor for ProcessGroupToProcessAssignment columns. It holds the
			/// assignment's own ID plus the ProcessGroupID and ProcessID columns.
			/// </summary>
			public class ProcessGroupToProcessAssignmentColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// Only the reference to the list is stored. Clearing or replacing the caller's
				/// list also changes what this instance appends to.
				/// </summary>
				internal ProcessGroupToProcessAssignmentColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessGroupToProcessAssignmentID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessGroupToProcessAssignment", "ProcessGroupToProcessAssignmentID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessGroupID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessGroupToProcessAssignment", "ProcessGroupID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessGroupToProcessAssignment", "ProcessID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProcessStatus Column Class

			/// <summary>
			/// This is the accessor for ProcessStatus columns, with two getters.
			/// </summary>
			public class ProcessStatusColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The list and alias are set once and never reassigned in this class.
				/// </summary>
				internal ProcessStatusColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessStatusID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessStatus", "ProcessStatusID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessStatusName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessStatus", "ProcessStatusName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProcessToProcessAssignment Column Class

			/// <summary>
			/// This is the accessor for ProcessToProcessAssignment columns. It has separate getters
			/// for the predecessor and successor process IDs.
			/// </summary>
			public class ProcessToProcessAssignmentColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// This constructor has the same signature and effect as its siblings.
				/// </summary>
				internal ProcessToProcessAssignmentColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessToProcessAssignmentID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToProcessAssignment", "ProcessToProcessAssignmentID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The getter adds the predecessor column only. To reference both ends of the pair,
				/// a caller reads this getter and SuccessorProcessID, giving two entries in read
				/// order.
				/// </summary>
				public DataManagerBase.JoinPathRelation PredecessorProcessID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToProcessAssignment", "PredecessorProcessID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation SuccessorProcessID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToProcessAssignment", "SuccessorProcessID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation IsActive
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToProcessAssignment", "IsActive", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProcessToWorkflowAssignment Column Class

			/// <summary>
			/// This is the accessor for ProcessToWorkflowAssignment columns. It has six getters,
			/// including an IsActive that writes a different table from
			/// ProcessToProcessAssignmentColumns.IsActive.
			/// </summary>
			public class ProcessToWorkflowAssignmentColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor stores the shared list and the alias and performs no validation.
				/// </summary>
				internal ProcessToWorkflowAssignmentColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProcessToWorkflowAssignmentID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation WorkflowID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "WorkflowID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation StartingProcessStatusID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "StartingProcessStatusID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The column string matches the ID property name of
				/// ProcessGroupToProcessAssignmentColumns, but it is recorded against the
				/// "ProcessToWorkflowAssignment" table.
				/// </summary>
				public DataManagerBase.JoinPathRelation ProcessGroupToProcessAssignmentID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessGroupToProcessAssignmentID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProcessDuration
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessDuration", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation IsActive
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProcessToWorkflowAssignment", "IsActive", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProductConsiderList Column Class

			/// <summary>
			/// This is the accessor for ProductConsiderList columns, with a generic "ID" column and
			/// a ProductID column.
			/// </summary>
			public class ProductConsiderListColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// Passing a list that already holds entries is allowed. New entries are appended
				/// after the existing ones.
				/// </summary>
				internal ProductConsiderListColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductConsiderList", "ID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductConsiderList", "ProductID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProductGrouping Column Class

			/// <summary>
			/// This is the accessor for ProductGrouping columns. At nine getters, it has more than
			/// any other class in this file except NonTJProductItemColumns.
			/// </summary>
			public class ProductGroupingColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor follows the usual pattern: keep the list reference and the
				/// alias.
				/// </summary>
				internal ProductGroupingColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProductGroupingID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "ProductGroupingID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation GroupingName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "GroupingName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation IsCustom
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "IsCustom", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation LastMaintUser
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "LastMaintUser", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation LastMaintDateTime
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "LastMaintDateTime", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Dimension
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "Dimension", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// BlockingPanelOptions also appears in ProductSeriesColumns. Each entry carries
				/// its own table string, so the two remain distinct.
				/// </summary>
				public DataManagerBase.JoinPathRelation BlockingPanelOptions
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "BlockingPanelOptions", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation DefaultDimension
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "DefaultDimension", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation DefaultBlockingPanelOptions
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "DefaultBlockingPanelOptions", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProductionRun Column Class

			/// <summary>
			/// This is the accessor for ProductionRun columns, with seven getters.
			/// </summary>
			public class ProductionRunColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// All seven getters write into the list supplied here, each tagged with this
				/// alias.
				/// </summary>
				internal ProductionRunColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProductionRunID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionRunID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductionRunName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionRunName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductionDateTime
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionDateTime", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductionFilePath
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionFilePath", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductionStatus
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionStatus", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Version
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "Version", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation BatchScheduleDate
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "BatchScheduleDate", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProductionRunSeq Column Class

			/// <summary>
			/// This is the accessor for ProductionRunSeq. It has the same sequence and DummyName
			/// pair as the other Seq classes, under its own table string.
			/// </summary>
			public class ProductionRunSeqColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The constructor sets the two inherited fields and nothing more.
				/// </summary>
				internal ProductionRunSeqColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRunSeq", "sequence", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRunSeq", "DummyName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region ProductSeries Column Class

			/// <summary>
			/// This is the accessor for ProductSeries columns. As with OutfeedOptimization, one
			/// property is renamed to avoid clashing with the type name.
			/// </summary>
			public class ProductSeriesColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// The list and alias are stored for use by the six getters below.
				/// </summary>
				internal ProductSeriesColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				public DataManagerBase.JoinPathRelation ProductSeriesID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "ProductSeriesID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The property is named PropertyProductSeries because a member cannot share its
				/// enclosing type's name. The Relation still uses the column string
				/// "ProductSeries".
				/// </summary>
				public DataManagerBase.JoinPathRelation PropertyProductSeries
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "ProductSeries", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProductWidth
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "ProductWidth", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation DefaultValue
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "DefaultValue", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation UserValue
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "UserValue", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation BlockingPanelOptions
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductSeries", "BlockingPanelOptions", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion

			#region Project Column Class

			public partial class ProjectColumns : DataManagerBase.JoinPathRelation
			{
				
				/// <summary>
				/// Project's constructor is internal like the others. Its class is partial, so more
				/// members may sit in other declarations, but this constructor is what sets the
				/// list and alias.
				/// </summary>
				internal ProjectColumns(ArrayList relationList, string alias)
				{
					RelationList = relationList;

					OrmAlias = alias;
				}
				
				/// <summary>
				/// The getter adds the ProjectID column of Project under this instance's alias and
				/// returns this.
				/// </summary>
				public DataManagerBase.JoinPathRelation ProjectID
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "ProjectID", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Uid
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "Uid", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation ProjectName
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "ProjectName", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation Creator
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "Creator", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation CreationDateTime
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "CreationDateTime", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				public DataManagerBase.JoinPathRelation CompletionDateTime
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "CompletionDateTime", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
				
				/// <summary>
				/// The last getter behaves like every other one: one append per read, no duplicate
				/// check, and it returns this so the chain can continue.
				/// </summary>
				public DataManagerBase.JoinPathRelation LastMaintUser
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "LastMaintUser", "", "", OrmAlias, OrmAlias));
						return this;
					}
				}
			}
			#endregion
		}
		#endregion
	}
}
