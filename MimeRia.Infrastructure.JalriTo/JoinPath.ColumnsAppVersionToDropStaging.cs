/*
 * Builds join paths one step at a time. Each navigation or column property adds a Relation to a
 * RelationList, and every object in one chain shares that list, so the list records the steps in
 * the order the properties are read. Navigation properties on WorkOrderRelation add a join entry,
 * then pass the same list to a new relation object under a longer alias. The Columns classes add
 * one column entry for each property read and return themselves. The list moves by reference
 * through internal constructors and is never copied here. Because these getters have side effects,
 * reading a property twice adds a second entry.
 */
using System;
using System.Data.SqlClient;
using System.Collections;
using System.ComponentModel ;
using OrmLib;
using static OrmLib.DataManagerBase;

namespace MimeRia.Infrastructure.JalriTo
{
	public partial class JoinPath:IJoinPath 
	{
		public partial class _ 
		{
			public partial class WorkOrderRelation : JoinPathRelation 
			{
				/// <summary>
				/// Navigates from WorkOrder to DropStaging on the WorkOrderID column that both
				/// tables have. Each read adds one join entry and builds a new DropStagingRelation,
				/// so reading it twice adds two identical entries that share one alias.
				/// </summary>
				public DropStagingRelation DropStaging 
				{
				 	get 
				 	{
						// The new alias is the current one plus a fixed suffix: with OrmAlias
						// "WorkOrder", the DropStaging side becomes "WorkOrder_Drop14". The fifth
						// argument, this.OrmAlias, names the WorkOrder instance the join starts
						// from, and the sixth names the table it reaches.
						this.RelationList.Add(new Relation("WorkOrder","WorkOrderID","DropStaging","WorkOrderID",this.OrmAlias,this.OrmAlias+"_Drop14",false));
						// The returned object gets the same list, not a copy, so anything read
						// from it next is added after this join entry.
						return new DropStagingRelation(this.RelationList, this.OrmAlias + "_Drop14");
				 	}
				}
				/// <summary>
				/// Navigates from WorkOrder to ProductionRun. Unlike DropStaging, this entry lists
				/// ProductionRun and its ProductionRunID first and WorkOrder second, and passes
				/// true rather than false as the last argument. The fifth and sixth arguments still
				/// hold this WorkOrder alias and the new one.
				/// </summary>
				public ProductionRunRelation ProductionRun 
				{
				 	get 
				 	{
						// With OrmAlias "WorkOrder", the ProductionRun side gets alias
						// "WorkOrder_Prod2". A second read produces the same alias again, so two
						// reads add two entries with identical arguments.
						this.RelationList.Add(new Relation("ProductionRun","ProductionRunID","WorkOrder","ProductionRunID",this.OrmAlias,this.OrmAlias+"_Prod2",true));
						return new ProductionRunRelation(this.RelationList, this.OrmAlias + "_Prod2");
				 	}
				}
			}

			/// <summary>
			/// Marks a point in a path at the WorkOrderSeq table. It adds nothing to the list
			/// itself; only columns reached through Columns record entries.
			/// </summary>
			public class WorkOrderSeqRelation : JoinPathRelation 
			{
				/// <summary>
				/// Internal, so only code in this assembly can start a relation at a given alias.
				/// Both values are stored as given, without checks.
				/// </summary>
				internal WorkOrderSeqRelation(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// Each read makes a new WorkOrderSeqColumns over the same list and alias. Column
				/// reads from different Columns objects therefore still land in one list, in the
				/// order they happen.
				/// </summary>
				public WorkOrderSeqColumns Columns { get { return new WorkOrderSeqColumns(this.RelationList,this.OrmAlias);}} 
			}

			/// <summary>
			/// Column selectors for AppVersion. Every property follows a pattern the other Columns
			/// classes repeat: add a column entry with a fixed table name and the given column
			/// literal, leave the second table and column arguments empty, pass OrmAlias as both
			/// alias arguments, and return this.
			/// </summary>
			public class AppVersionColumns:JoinPathRelation 
			{
				/// <summary>
				/// Like every constructor in the Columns classes, this only stores the list and
				/// alias; all the work happens in the property getters.
				/// </summary>
				internal AppVersionColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// The return type is JoinPathRelation, not AppVersionColumns, so after VerID the
				/// compiler offers only JoinPathRelation members. To select VerNum as well, keep
				/// the AppVersionColumns object in a variable and read both properties from it.
				/// </summary>
				public JoinPathRelation VerID { get{RelationList.Add(new Relation("AppVersion", "VerID", "", "",OrmAlias,OrmAlias)); return this;}}
				/// <summary>
				/// Reading VerID and then VerNum from one object adds two entries in that order,
				/// both under the same alias.
				/// </summary>
				public JoinPathRelation VerNum { get{RelationList.Add(new Relation("AppVersion", "VerNum", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// ArchiCADSequence entries are recorded under whatever alias the constructor received.
			/// Nothing here checks that the alias came from a path that reaches ArchiCADSequence.
			/// </summary>
			public class ArchiCADSequenceColumns:JoinPathRelation 
			{
				internal ArchiCADSequenceColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation SequenceID { get{RelationList.Add(new Relation("ArchiCADSequence", "SequenceID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation SequenceName { get{RelationList.Add(new Relation("ArchiCADSequence", "SequenceName", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// Seven selectors on AuthorizationPermissionsMap, each adding its own entry. Nothing
			/// stops the same column from being selected more than once.
			/// </summary>
			public class AuthorizationPermissionsMapColumns:JoinPathRelation 
			{
				internal AuthorizationPermissionsMapColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation AuthorizationPermissionsMapID { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "AuthorizationPermissionsMapID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation RoleID { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "RoleID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation AuthorizationTypeID { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "AuthorizationTypeID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation AttributeName { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "AttributeName", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PropertyKey { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "PropertyKey", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PropertyValue { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "PropertyValue", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CRUDPermission { get{RelationList.Add(new Relation("AuthorizationPermissionsMap", "CRUDPermission", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// AuthorizationTypeID also exists on AuthorizationPermissionsMapColumns. The two
			/// properties pass different table names, so the one you read decides which table the
			/// entry refers to.
			/// </summary>
			public class AuthorizationTypeColumns:JoinPathRelation 
			{
				internal AuthorizationTypeColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation AuthorizationTypeID { get{RelationList.Add(new Relation("AuthorizationType", "AuthorizationTypeID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation AuthorizationTypeName { get{RelationList.Add(new Relation("AuthorizationType", "AuthorizationTypeName", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// The WorkOrderID selector here names BatchedMaterialListDetail as its table. It
			/// differs from the WorkOrderID selectors on CartColumns and DropStagingColumns only in
			/// that first argument.
			/// </summary>
			public class BatchedMaterialListDetailColumns:JoinPathRelation 
			{
				internal BatchedMaterialListDetailColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation BatchedMaterialListDetailID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "BatchedMaterialListDetailID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation MaterialListDetailID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "MaterialListDetailID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation WorkOrderID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "WorkOrderID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation OutfeedCartID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "OutfeedCartID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PhysicalCartID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "PhysicalCartID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation BundleOrder { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "BundleOrder", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation BoardSequence { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "BoardSequence", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PieceWithinBoardSequence { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "PieceWithinBoardSequence", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PieceSequence { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "PieceSequence", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ProductItemID { get{RelationList.Add(new Relation("BatchedMaterialListDetail", "ProductItemID", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// Cart selectors record columns of Cart under this object's alias. Reading WorkOrderID
			/// here adds a column entry and does not join to WorkOrder.
			/// </summary>
			public class CartColumns:JoinPathRelation 
			{
				internal CartColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation CartID { get{RelationList.Add(new Relation("Cart", "CartID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation OutfeedCartName { get{RelationList.Add(new Relation("Cart", "OutfeedCartName", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation LastCompletionSequence { get{RelationList.Add(new Relation("Cart", "LastCompletionSequence", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation WorkOrderID { get{RelationList.Add(new Relation("Cart", "WorkOrderID", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			public class ConcreteJobToProcessAssignmentColumns:JoinPathRelation 
			{
				internal ConcreteJobToProcessAssignmentColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation ConcreteJobToProcessAssignmentID { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "ConcreteJobToProcessAssignmentID ", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation JobToWorkflowAssignmentID { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "JobToWorkflowAssignmentID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation JobProcessStatusID { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "JobProcessStatusID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ProcessToWorkflowAssignmentID { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "ProcessToWorkflowAssignmentID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation JobProcessStartDate { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "JobProcessStartDate", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation JobProcessEndDate { get{RelationList.Add(new Relation("ConcreteJobToProcessAssignment", "JobProcessEndDate", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// PredecessorProcessID and SuccessorProcessID are two columns of the same table.
			/// Selecting both from one object records them under the same alias.
			/// </summary>
			public class ConcreteProcessToProcessAssignmentColumns:JoinPathRelation 
			{
				internal ConcreteProcessToProcessAssignmentColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation ConcreteProcessToProcessAssignmentID { get{RelationList.Add(new Relation("ConcreteProcessToProcessAssignment", "ConcreteProcessToProcessAssignmentID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PredecessorProcessID { get{RelationList.Add(new Relation("ConcreteProcessToProcessAssignment", "PredecessorProcessID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation SuccessorProcessID { get{RelationList.Add(new Relation("ConcreteProcessToProcessAssignment", "SuccessorProcessID", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// ConfigValidation selectors pass only strings for table, column and alias. The
			/// entries carry no value types or key information.
			/// </summary>
			public class ConfigValidationColumns:JoinPathRelation 
			{
				internal ConfigValidationColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation ID { get{RelationList.Add(new Relation("ConfigValidation", "ID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation SYREVANKey { get{RelationList.Add(new Relation("ConfigValidation", "SYREVANKey", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation DisplayName { get{RelationList.Add(new Relation("ConfigValidation", "DisplayName", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ValueRange { get{RelationList.Add(new Relation("ConfigValidation", "ValueRange", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Validator { get{RelationList.Add(new Relation("ConfigValidation", "Validator", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// UserID is selected like any other column here. Reading it adds a column entry only
			/// and does not navigate to another table.
			/// </summary>
			public class ContactInformationColumns:JoinPathRelation 
			{
				internal ContactInformationColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation ContactInformationID { get{RelationList.Add(new Relation("ContactInformation", "ContactInformationID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation UserID { get{RelationList.Add(new Relation("ContactInformation", "UserID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Phone { get{RelationList.Add(new Relation("ContactInformation", "Phone", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation EmailAddress { get{RelationList.Add(new Relation("ContactInformation", "EmailAddress", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation PhoneExtention { get{RelationList.Add(new Relation("ContactInformation", "PhoneExtention", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Address1 { get{RelationList.Add(new Relation("ContactInformation", "Address1", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Address2 { get{RelationList.Add(new Relation("ContactInformation", "Address2", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation City { get{RelationList.Add(new Relation("ContactInformation", "City", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation State { get{RelationList.Add(new Relation("ContactInformation", "State", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ZipCode { get{RelationList.Add(new Relation("ContactInformation", "ZipCode", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Country { get{RelationList.Add(new Relation("ContactInformation", "Country", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// Fifteen selectors on CutOperation. X and Y are treated as ordinary column names,
			/// with nothing special about them.
			/// </summary>
			public class CutOperationColumns:JoinPathRelation 
			{
				internal CutOperationColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation CutOperationID { get{RelationList.Add(new Relation("CutOperation", "CutOperationID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CutOperationRootID { get{RelationList.Add(new Relation("CutOperation", "CutOperationRootID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CutType { get{RelationList.Add(new Relation("CutOperation", "CutType", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation X { get{RelationList.Add(new Relation("CutOperation", "X", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Y { get{RelationList.Add(new Relation("CutOperation", "Y", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Angle { get{RelationList.Add(new Relation("CutOperation", "Angle", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Bevel { get{RelationList.Add(new Relation("CutOperation", "Bevel", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Diameter { get{RelationList.Add(new Relation("CutOperation", "Diameter", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Length { get{RelationList.Add(new Relation("CutOperation", "Length", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Width { get{RelationList.Add(new Relation("CutOperation", "Width", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation MaterialListDetailID { get{RelationList.Add(new Relation("CutOperation", "MaterialListDetailID", "", "",OrmAlias,OrmAlias)); return this;}}
				/// <summary>
				/// State also appears on ContactInformationColumns. The table name in the first
				/// argument is what tells the two entries apart.
				/// </summary>
				public JoinPathRelation State { get{RelationList.Add(new Relation("CutOperation", "State", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation LastMaintDate { get{RelationList.Add(new Relation("CutOperation", "LastMaintDate", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation IsDelete { get{RelationList.Add(new Relation("CutOperation", "IsDelete", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Version { get{RelationList.Add(new Relation("CutOperation", "Version", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// Each selector here records a CutOperationSeq column under the current alias and
			/// returns this.
			/// </summary>
			public class CutOperationSeqColumns:JoinPathRelation 
			{
				internal CutOperationSeqColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				/// <summary>
				/// The column literal is the lowercase "sequence", matching the property name. The
				/// string is passed on exactly as written.
				/// </summary>
				public JoinPathRelation sequence { get{RelationList.Add(new Relation("CutOperationSeq", "sequence", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation DummyName { get{RelationList.Add(new Relation("CutOperationSeq", "DummyName", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// Fifteen selectors on CutPattern. Each read adds one entry, so the order in which a
			/// chain reads them sets the order of entries in the list.
			/// </summary>
			public class CutPatternColumns:JoinPathRelation 
			{
				internal CutPatternColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation CutPatternID { get{RelationList.Add(new Relation("CutPattern", "CutPatternID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation IsOptimized { get{RelationList.Add(new Relation("CutPattern", "IsOptimized", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation HasElrotix { get{RelationList.Add(new Relation("CutPattern", "HasElrotix", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation IsDecorated { get{RelationList.Add(new Relation("CutPattern", "IsDecorated", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CanAddCutPiece { get{RelationList.Add(new Relation("CutPattern", "CanAddCutPiece", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ComboLength { get{RelationList.Add(new Relation("CutPattern", "ComboLength", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation WasteLength { get{RelationList.Add(new Relation("CutPattern", "WasteLength", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation TotalKerf { get{RelationList.Add(new Relation("CutPattern", "TotalKerf", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation InitialOffCut { get{RelationList.Add(new Relation("CutPattern", "InitialOffCut", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation ProductItemID { get{RelationList.Add(new Relation("CutPattern", "ProductItemID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation Score { get{RelationList.Add(new Relation("CutPattern", "Score", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation BlockingPanelNumber { get{RelationList.Add(new Relation("CutPattern", "BlockingPanelNumber", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation StackCount { get{RelationList.Add(new Relation("CutPattern", "StackCount", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation StackID { get{RelationList.Add(new Relation("CutPattern", "StackID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation InfeedSequence { get{RelationList.Add(new Relation("CutPattern", "InfeedSequence", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			/// <summary>
			/// CutPatternID here is a column of CutPiece. Selecting it does not join to CutPattern,
			/// because column selectors never add a join entry or change the alias.
			/// </summary>
			public class CutPieceColumns:JoinPathRelation 
			{
				internal CutPieceColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation CutPieceID { get{RelationList.Add(new Relation("CutPiece", "CutPieceID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CutPatternID { get{RelationList.Add(new Relation("CutPiece", "CutPatternID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation MaterialListDetailID { get{RelationList.Add(new Relation("CutPiece", "MaterialListDetailID", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation CutSequence { get{RelationList.Add(new Relation("CutPiece", "CutSequence", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			public class CutTypeColumns:JoinPathRelation 
			{
				internal CutTypeColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation CutTypeID { get{RelationList.Add(new Relation("CutType", "CutTypeID", "", "",OrmAlias,OrmAlias)); return this;}}
				/// <summary>
				/// The property is named PropertyCutType but adds the column "CutType". The other
				/// selectors in this class use the column name as the property name.
				/// </summary>
				public JoinPathRelation PropertyCutType { get{RelationList.Add(new Relation("CutType", "CutType", "", "",OrmAlias,OrmAlias)); return this;}}
				public JoinPathRelation SortOrder { get{RelationList.Add(new Relation("CutType", "SortOrder", "", "",OrmAlias,OrmAlias)); return this;}}
			}

			public partial class DropStagingColumns:JoinPathRelation 
			{
				/// <summary>
				/// If this is built with the alias the DropStaging navigation produced, such as
				/// "WorkOrder_Drop14", its entries refer to that joined DropStaging instance rather
				/// than to another use of the same table.
				/// </summary>
				internal DropStagingColumns(ArrayList relationList, string alias) 
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}
				public JoinPathRelation DropItemID { get{RelationList.Add(new Relation("DropStaging", "DropItemID", "", "",OrmAlias,OrmAlias)); return this;}}
				/// <summary>
				/// WorkOrderID is the column the DropStaging navigation joins on. Selecting it here
				/// only adds a column entry and does not repeat the join.
				/// </summary>
				public JoinPathRelation WorkOrderID { get{RelationList.Add(new Relation("DropStaging", "WorkOrderID", "", "",OrmAlias,OrmAlias)); return this;}}
			}
		}
	}
}
