/*
 * Builds join paths for queries as chains of node objects, one class per table, and each node
 * holds a shared ArrayList of Relation entries plus an alias string. Reading a navigation property
 * appends one Relation that links the current alias to a new alias, made by adding a fixed suffix
 * to the current one. It then returns the target table's node, which carries the same list and
 * that new alias. Chained reads therefore add one entry per hop, in the order they are read, and
 * the alias grows with each hop. Columns properties hand the current list and alias to a columns
 * object without appending anything.
 */
using System.ComponentModel;
using System.Collections;
using System.Xml.Serialization;

namespace MimeRia.Infrastructure.JalriTo
{
	public partial class JoinPath
	{
		[EditorBrowsable(EditorBrowsableState.Never)]
		public partial class _
		{
			#region Implemented Relations
				#region class DropStagingRelation : JoinPathRelation
				public partial class DropStagingRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					#region TJProduct


				/// <summary>
				/// Inbound relation between <see cref="TJProductData.ProductID"/> and <see cref="_Relations.DropStagingData.ProductID"/>
				/// </summary>	
					public TJProductRelation TJProduct
					{
						// Reading this getter changes state: each read appends another entry to
						// the shared list. Reading it twice records the same TJProduct join twice
						// under the same alias. Keep the returned node in a variable if it is
						// needed more than once, and do not evaluate it just to look at it.
						get
						{
							// The Relation gets the key pair TJProduct.ProductID and
							// DropStaging.ProductID, then the current alias as the source and the
							// current alias plus "_TJPr13" as the target. The trailing true
							// appears on every getter here whose summary says Inbound, and false
							// appears on every Outbound one.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("TJProduct", "ProductID", "DropStaging", "ProductID", OrmAlias, OrmAlias + "_TJPr13", true)
								);
							// This suffix must match the one in the Relation just added, or the
							// node and its recorded join would name different aliases. With a
							// current alias of "D", both are "D_TJPr13".
							return new TJProductRelation(RelationList, OrmAlias + "_TJPr13");
						}
					}
					#endregion

					#region WorkOrder


				/// <summary>
				/// Inbound relation between <see cref="WorkOrderData.WorkOrderID"/> and <see cref="_Relations.DropStagingData.WorkOrderID"/>
				/// </summary>	
					public WorkOrderRelation WorkOrder
					{
						// Follows the same pattern as TJProduct: each read adds one WorkOrder join
						// to the path.
						get
						{
							// The key column is named WorkOrderID on both tables. The suffix
							// "_Work14" differs from "_TJPr13", so taking both hops from one
							// DropStaging node gives two separate aliases, such as "D_Work14" and
							// "D_TJPr13", rather than a clash.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("WorkOrder", "WorkOrderID", "DropStaging", "WorkOrderID", OrmAlias, OrmAlias + "_Work14", true)
								);
							// The list passed on is the same ArrayList instance this node holds,
							// so joins added through the returned node also extend this node's
							// path.
							return new WorkOrderRelation(RelationList, OrmAlias + "_Work14");
						}
					}
					#endregion
				}
				#endregion

				#region class GainReportXrefRelation : JoinPathRelation
				/// <summary>
				/// Node with no navigation getters in this class, so a path that reaches
				/// GainReportXref can only expose that table's columns from here.
				/// </summary>
				public class GainReportXrefRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					/// <summary>
					/// The constructor is internal, so code outside the assembly cannot build a
					/// node directly. Both arguments are stored exactly as given, with no check for
					/// null or empty values.
					/// </summary>
					internal GainReportXrefRelation(ArrayList relationList, string alias)
					{
						// Assigns the reference rather than a copy. This is what lets every node
						// in one chain append to a single list.
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					/// <summary>
					/// Returns a new columns object on each read, tied to this node's list and
					/// alias. Unlike the navigation getters it adds nothing to the list, so reading
					/// it repeatedly leaves the path unchanged.
					/// </summary>
					public GainReportXrefColumns Columns {
						get { return new GainReportXrefColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class InventoryStagingRelation : JoinPathRelation
				/// <summary>
				/// Node for InventoryStaging. Its single hop is an inbound link to ProductionRun.
				/// </summary>
				public class InventoryStagingRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal InventoryStagingRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						// The navigation getter below builds its target alias from this value. It
						// should therefore be the alias already recorded for this table in the
						// list, as the getters that create these nodes ensure.
						this.OrmAlias = alias;
					}


					#region Columns
					public InventoryStagingColumns Columns {
						// As on every node in this file, reading Columns does not extend the path.
						get { return new InventoryStagingColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProductionRun


				/// <summary>
				/// Inbound relation between <see cref="ProductionRunData.ProductionRunID"/> and <see cref="_Relations.InventoryStagingData.ProductionRunID"/>
				/// </summary>	
					public ProductionRunRelation ProductionRun
					{
						// Each read adds a ProductionRun join.
						get
						{
							// The join uses ProductionRunID, which has the same name on both
							// tables. Starting from alias "I", the recorded target and the
							// returned node's alias are both "I_Prod15".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProductionRun", "ProductionRunID", "InventoryStaging", "ProductionRunID", OrmAlias, OrmAlias + "_Prod15", true)
								);
							return new ProductionRunRelation(RelationList, OrmAlias + "_Prod15");
						}
					}
					#endregion
				}
				#endregion

				#region class JobLocationRelation : JoinPathRelation
				/// <summary>
				/// Node for JobLocation. Its only hop is outbound, to the table that assigns job
				/// groups to locations.
				/// </summary>
				public class JobLocationRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal JobLocationRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public JobLocationColumns Columns {
						get { return new JobLocationColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region WorkflowJobGroupToJobLocationAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.JobLocationData.JobLocationID"/> and <see cref="_Relations.WorkflowJobGroupToJobLocationAssignmentData.JobLocationID"/>
				/// </summary>	
					public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
					{
						get
						{
							// This is the outbound case: the current table, JobLocation, is the
							// first key pair and the flag is false. In inbound getters the current
							// table is the second pair instead. So for a given link the first pair
							// stays the same whichever side the path starts from.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("JobLocation", "JobLocationID", "WorkflowJobGroupToJobLocationAssignment", "JobLocationID", OrmAlias, OrmAlias + "_Work50", false)
								);
							// The returned node's alias ends in "_Work50".
							// JobToWorkflowAssignmentRelation reaches the same target class with
							// "_Work20", so the alias shows which route led to that table.
							return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work50");
						}
					}
					#endregion
				}
				#endregion

				#region class JobToWorkflowAssignmentRelation : JoinPathRelation
				/// <summary>
				/// Node for JobToWorkflowAssignment, with one outbound hop and three inbound ones.
				/// Several of them can be taken from the same node, and each read adds its own
				/// entry.
				/// </summary>
				public class JobToWorkflowAssignmentRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal JobToWorkflowAssignmentRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public JobToWorkflowAssignmentColumns Columns {
						get { return new JobToWorkflowAssignmentColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ConcreteJobToProcessAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.JobToWorkflowAssignmentData.JobToWorkflowAssignmentID"/> and <see cref="_Relations.ConcreteJobToProcessAssignmentData.JobToWorkflowAssignmentID"/>
				/// </summary>	
					public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
					{
						get
						{
							// ConcreteJobToProcessAssignment is linked on
							// JobToWorkflowAssignmentID. The flag is false because the current
							// table is the first pair.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("JobToWorkflowAssignment", "JobToWorkflowAssignmentID", "ConcreteJobToProcessAssignment", "JobToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc16", false)
								);
							// Three getters in this file return
							// ConcreteJobToProcessAssignmentRelation, each with its own suffix:
							// "_Conc16" here, "_Conc17" from ProcessStatus and "_Conc18" from
							// ProcessToWorkflowAssignment.
							return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc16");
						}
					}
					#endregion


					#region MaterialList


				/// <summary>
				/// Inbound relation between <see cref="MaterialListData.MaterialListID"/> and <see cref="_Relations.JobToWorkflowAssignmentData.JobID"/>
				/// </summary>	
					public MaterialListRelation MaterialList
					{
						get
						{
							// The two key columns have different names:
							// MaterialList.MaterialListID is matched to
							// JobToWorkflowAssignment.JobID.
							// MaterialListRelation.JobToWorkflowAssignment records the same pair
							// in the same order, but with the flag false and the suffix "_JobT19".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialList", "MaterialListID", "JobToWorkflowAssignment", "JobID", OrmAlias, OrmAlias + "_Mate19", true)
								);
							// A round trip works like this: from alias "J", this hop gives
							// "J_Mate19". Following JobToWorkflowAssignment from that node gives
							// "J_Mate19_JobT19", a second, distinct alias for the same table.
							// Because aliases grow with each hop, revisiting a table along one
							// chain does not repeat an alias.
							return new MaterialListRelation(RelationList, OrmAlias + "_Mate19");
						}
					}
					#endregion


					#region WorkflowJobGroupToJobLocationAssignment


				/// <summary>
				/// Inbound relation between <see cref="WorkflowJobGroupToJobLocationAssignmentData.WorkflowJobGroupToJobLocationAssignmentID"/> and <see cref="_Relations.JobToWorkflowAssignmentData.WorkflowJobGroupToJobLocationAssignmentID"/>
				/// </summary>	
					public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
					{
						get
						{
							// The join uses WorkflowJobGroupToJobLocationAssignmentID, which has
							// the same name on both sides, with the suffix "_Work20".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment", "WorkflowJobGroupToJobLocationAssignmentID", "JobToWorkflowAssignment", "WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_Work20", true)
								);
							return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work20");
						}
					}
					#endregion


					#region WorkflowJobGroupToWorkflowJobTypeAssignment


				/// <summary>
				/// Inbound relation between <see cref="WorkflowJobGroupToWorkflowJobTypeAssignmentData.WorkflowJobGroupToWorkflowJobTypeAssignmentID"/> and <see cref="_Relations.JobToWorkflowAssignmentData.WorkflowJobGroupToWorkflowJobTypeAssignmentID"/>
				/// </summary>	
					public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
					{
						get
						{
							// Same shape, using WorkflowJobGroupToWorkflowJobTypeAssignmentID. Its
							// suffix "_Work21" keeps it apart from the "_Work20" hop when both
							// start from one node, for example "J_Work20" and "J_Work21".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobGroupToWorkflowJobTypeAssignmentID", "JobToWorkflowAssignment", "WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_Work21", true)
								);
							return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work21");
						}
					}
					#endregion
				}
				#endregion

				#region class LocationRelation : JoinPathRelation
				/// <summary>
				/// Node for Location that offers only Columns, so a path ends here.
				/// </summary>
				public class LocationRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal LocationRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public LocationColumns Columns {
						get { return new LocationColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class LockRelation : JoinPathRelation
				/// <summary>
				/// Node for Lock, with one inbound hop to User.
				/// </summary>
				public class LockRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal LockRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public LockColumns Columns {
						get { return new LockColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region User


				/// <summary>
				/// Inbound relation between <see cref="UserData.UserID"/> and <see cref="_Relations.LockData.UserID"/>
				/// </summary>	
					public UserRelation User
					{
						get
						{
							// Joins User.UserID to Lock.UserID. A User reached from here gets the
							// suffix "_User22", while one reached from PermissionGroup gets
							// "_User26".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("User", "UserID", "Lock", "UserID", OrmAlias, OrmAlias + "_User22", true)
								);
							return new UserRelation(RelationList, OrmAlias + "_User22");
						}
					}
					#endregion
				}
				#endregion

				#region class MarkOperationRelation : JoinPathRelation
				/// <summary>
				/// Node for MarkOperation. Its hop to MaterialListDetail is the reverse of
				/// MaterialListDetailRelation.MarkOperation.
				/// </summary>
				public class MarkOperationRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MarkOperationRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MarkOperationColumns Columns {
						get { return new MarkOperationColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region MaterialListDetail


				/// <summary>
				/// Inbound relation between <see cref="MaterialListDetailData.MaterialListDetailID"/> and <see cref="_Relations.MarkOperationData.MaterialListDetailID"/>
				/// </summary>	
					public MaterialListDetailRelation MaterialListDetail
					{
						get
						{
							// Uses the same key pair and order as the outbound MarkOperation
							// getter on MaterialListDetailRelation, but flagged true and with the
							// suffix "_Mate25" instead of "_Mark25".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialListDetail", "MaterialListDetailID", "MarkOperation", "MaterialListDetailID", OrmAlias, OrmAlias + "_Mate25", true)
								);
							return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate25");
						}
					}
					#endregion
				}
				#endregion

				#region class MarkOperationSeqRelation : JoinPathRelation
				/// <summary>
				/// Node that offers only Columns, like MarkTypeRelation and the other single-member
				/// classes in this file.
				/// </summary>
				public class MarkOperationSeqRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MarkOperationSeqRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MarkOperationSeqColumns Columns {
						get { return new MarkOperationSeqColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class MarkTypeRelation : JoinPathRelation
				public class MarkTypeRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MarkTypeRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MarkTypeColumns Columns {
						get { return new MarkTypeColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class MaterialListRelation : JoinPathRelation
				/// <summary>
				/// Node for MaterialList, with three hops: two outbound, to JobToWorkflowAssignment
				/// and MaterialListDetail, and one inbound, to Site.
				/// </summary>
				public class MaterialListRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MaterialListRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MaterialListColumns Columns {
						get { return new MaterialListColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region JobToWorkflowAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListData.MaterialListID"/> and <see cref="_Relations.JobToWorkflowAssignmentData.JobID"/>
				/// </summary>	
					public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
					{
						get
						{
							// Outbound counterpart of
							// JobToWorkflowAssignmentRelation.MaterialList: MaterialListID on this
							// table is matched to JobID on the other, and the flag is false.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialList", "MaterialListID", "JobToWorkflowAssignment", "JobID", OrmAlias, OrmAlias + "_JobT19", false)
								);
							return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT19");
						}
					}
					#endregion


					#region MaterialListDetail


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListData.MaterialListID"/> and <see cref="MaterialListDetailData.MaterialListID"/>
				/// </summary>	
					public MaterialListDetailRelation MaterialListDetail
					{
						get
						{
							// MaterialListDetail is linked on MaterialListID. The suffix "_Mate23"
							// is also the one MaterialListDetailRelation.MaterialList uses for the
							// opposite hop.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialList", "MaterialListID", "MaterialListDetail", "MaterialListID", OrmAlias, OrmAlias + "_Mate23", false)
								);
							// Example: from alias "M", going to MaterialListDetail and back to
							// MaterialList yields "M_Mate23" and then "M_Mate23_Mate23". The
							// repeated suffix causes no clash because the alias keeps growing.
							return new MaterialListDetailRelation(RelationList, OrmAlias + "_Mate23");
						}
					}
					#endregion


					#region Site


				/// <summary>
				/// Inbound relation between <see cref="_Relations.SiteData.SiteID"/> and <see cref="_Relations.MaterialListData.SiteID"/>
				/// </summary>	
					public SiteRelation Site
					{
						get
						{
							// Site is joined on SiteID, with the flag true and the suffix
							// "_Site41".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Site", "SiteID", "MaterialList", "SiteID", OrmAlias, OrmAlias + "_Site41", true)
								);
							return new SiteRelation(RelationList, OrmAlias + "_Site41");
						}
					}
					#endregion
				}
				#endregion

				#region class MaterialListDetailRelation : JoinPathRelation
				/// <summary>
				/// Node for MaterialListDetail and the widest in this file: four outbound hops to
				/// tables keyed by MaterialListDetailID and one inbound hop to MaterialList.
				/// </summary>
				public class MaterialListDetailRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MaterialListDetailRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MaterialListDetailColumns Columns {
						get { return new MaterialListDetailColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region BatchedMaterialListDetail


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListDetailData.MaterialListDetailID"/> and <see cref="_Relations.BatchedMaterialListDetailData.MaterialListDetailID"/>
				/// </summary>	
					public BatchedMaterialListDetailRelation BatchedMaterialListDetail
					{
						get
						{
							// Each of the four outbound getters from here on uses
							// MaterialListDetail.MaterialListDetailID as the first pair and the
							// flag false. Only the target table and suffix change, here
							// BatchedMaterialListDetail with "_Batc1".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialListDetail", "MaterialListDetailID", "BatchedMaterialListDetail", "MaterialListDetailID", OrmAlias, OrmAlias + "_Batc1", false)
								);
							return new BatchedMaterialListDetailRelation(RelationList, OrmAlias + "_Batc1");
						}
					}
					#endregion


					#region CutPiece


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListDetailData.MaterialListDetailID"/> and <see cref="_Relations.CutPieceData.MaterialListDetailID"/>
				/// </summary>	
					public CutPieceRelation CutPiece
					{
						get
						{
							// CutPiece uses the suffix "_CutP12", so from alias "L" the target
							// alias is "L_CutP12".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialListDetail", "MaterialListDetailID", "CutPiece", "MaterialListDetailID", OrmAlias, OrmAlias + "_CutP12", false)
								);
							return new CutPieceRelation(RelationList, OrmAlias + "_CutP12");
						}
					}
					#endregion


					#region CutOperation


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListDetailData.MaterialListDetailID"/> and <see cref="_Relations.CutOperationData.MaterialListDetailID"/>
				/// </summary>	
					public CutOperationRelation CutOperation
					{
						get
						{
							// CutOperation uses the suffix "_CutO24". Reading it and CutPiece from
							// one node adds two entries with different targets.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialListDetail", "MaterialListDetailID", "CutOperation", "MaterialListDetailID", OrmAlias, OrmAlias + "_CutO24", false)
								);
							return new CutOperationRelation(RelationList, OrmAlias + "_CutO24");
						}
					}
					#endregion


					#region MarkOperation


				/// <summary>
				/// Outbound relation between <see cref="_Relations.MaterialListDetailData.MaterialListDetailID"/> and <see cref="_Relations.MarkOperationData.MaterialListDetailID"/>
				/// </summary>	
					public MarkOperationRelation MarkOperation
					{
						get
						{
							// MarkOperation uses the suffix "_Mark25". It pairs with
							// MarkOperationRelation.MaterialListDetail, which records the same key
							// pair with the flag true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialListDetail", "MaterialListDetailID", "MarkOperation", "MaterialListDetailID", OrmAlias, OrmAlias + "_Mark25", false)
								);
							return new MarkOperationRelation(RelationList, OrmAlias + "_Mark25");
						}
					}
					#endregion


					#region MaterialList


				/// <summary>
				/// Inbound relation between <see cref="_Relations.MaterialListData.MaterialListID"/> and <see cref="_Relations.MaterialListDetailData.MaterialListID"/>
				/// </summary>	
					public MaterialListRelation MaterialList
					{
						get
						{
							// Inbound hop back up to MaterialList. It uses the same key pair and
							// order as MaterialListRelation.MaterialListDetail, with the flag
							// true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("MaterialList", "MaterialListID", "MaterialListDetail", "MaterialListID", OrmAlias, OrmAlias + "_Mate23", true)
								);
							return new MaterialListRelation(RelationList, OrmAlias + "_Mate23");
						}
					}
					#endregion
				}
				#endregion

				#region class MaterialListDetailReportRelation : JoinPathRelation
				/// <summary>
				/// Node that offers only Columns, so a path ends at this table.
				/// </summary>
				public class MaterialListDetailReportRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MaterialListDetailReportRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MaterialListDetailReportColumns Columns {
						get { return new MaterialListDetailReportColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class MaterialListDetailSeqRelation : JoinPathRelation
				public class MaterialListDetailSeqRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MaterialListDetailSeqRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MaterialListDetailSeqColumns Columns {
						get { return new MaterialListDetailSeqColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class MaterialListSeqRelation : JoinPathRelation
				public class MaterialListSeqRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal MaterialListSeqRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public MaterialListSeqColumns Columns {
						get { return new MaterialListSeqColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class NonTJProductRelation : JoinPathRelation
				/// <summary>
				/// Node for NonTJProduct, with a single inbound hop to ProductGrouping.
				/// </summary>
				public class NonTJProductRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal NonTJProductRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public NonTJProductColumns Columns {
						get { return new NonTJProductColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProductGrouping


				/// <summary>
				/// Inbound relation between <see cref="ProductGroupingData.ProductGroupingID"/> and <see cref="_Relations.NonTJProductData.ProductGroupingID"/>
				/// </summary>	
					public ProductGroupingRelation ProductGrouping
					{
						get
						{
							// ProductGrouping is joined on ProductGroupingID, with the flag true
							// and the suffix "_Prod37".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProductGrouping", "ProductGroupingID", "NonTJProduct", "ProductGroupingID", OrmAlias, OrmAlias + "_Prod37", true)
								);
							// Returns ProductGroupingRelation, whose constructor is at the end of
							// this file and stores the list and alias in the same way as every
							// other node.
							return new ProductGroupingRelation(RelationList, OrmAlias + "_Prod37");
						}
					}
					#endregion
				}
				#endregion

				#region class NonTJProductItemRelation : JoinPathRelation
				public class NonTJProductItemRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal NonTJProductItemRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public NonTJProductItemColumns Columns {
						get { return new NonTJProductItemColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class OutfeedOptimizationRelation : JoinPathRelation
				public class OutfeedOptimizationRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal OutfeedOptimizationRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public OutfeedOptimizationColumns Columns {
						get { return new OutfeedOptimizationColumns(RelationList, OrmAlias); }
					}		
					#endregion
				}
				#endregion

				#region class PermissionGroupRelation : JoinPathRelation
				/// <summary>
				/// Node for PermissionGroup: two outbound hops to assignment tables keyed by
				/// PermissionGroupID and one inbound hop to User keyed by UserID.
				/// </summary>
				public class PermissionGroupRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal PermissionGroupRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public PermissionGroupColumns Columns {
						get { return new PermissionGroupColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region PermissionGroupRoleAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.PermissionGroupData.PermissionGroupID"/> and <see cref="_Relations.PermissionGroupRoleAssignmentData.PermissionGroupID"/>
				/// </summary>	
					public PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
					{
						get
						{
							// The suffix "_Perm27" is the same one
							// PermissionGroupRoleAssignmentRelation.PermissionGroup uses for the
							// reverse hop.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("PermissionGroup", "PermissionGroupID", "PermissionGroupRoleAssignment", "PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", false)
								);
							return new PermissionGroupRoleAssignmentRelation(RelationList, OrmAlias + "_Perm27");
						}
					}
					#endregion


					#region UserPermissionGroupAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.PermissionGroupData.PermissionGroupID"/> and <see cref="_Relations.UserPermissionGroupAssignmentData.PermissionGroupID"/>
				/// </summary>	
					public UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
					{
						get
						{
							// UserPermissionGroupAssignment uses the suffix "_User46". It is a
							// different string from "_User26", which the User getter below uses,
							// so both hops from one node keep separate aliases.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("PermissionGroup", "PermissionGroupID", "UserPermissionGroupAssignment", "PermissionGroupID", OrmAlias, OrmAlias + "_User46", false)
								);
							return new UserPermissionGroupAssignmentRelation(RelationList, OrmAlias + "_User46");
						}
					}
					#endregion


					#region User


				/// <summary>
				/// Inbound relation between <see cref="UserData.UserID"/> and <see cref="_Relations.PermissionGroupData.UserID"/>
				/// </summary>	
					public UserRelation User
					{
						get
						{
							// User.UserID is matched to PermissionGroup.UserID. The flag is true
							// because the current table is the second pair.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("User", "UserID", "PermissionGroup", "UserID", OrmAlias, OrmAlias + "_User26", true)
								);
							return new UserRelation(RelationList, OrmAlias + "_User26");
						}
					}
					#endregion


				}
				#endregion

				#region class PermissionGroupRoleAssignmentRelation : JoinPathRelation
				/// <summary>
				/// Node for PermissionGroupRoleAssignment. Both of its hops lead to the tables it
				/// links, PermissionGroup and Role.
				/// </summary>
				public class PermissionGroupRoleAssignmentRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal PermissionGroupRoleAssignmentRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public PermissionGroupRoleAssignmentColumns Columns {
						get { return new PermissionGroupRoleAssignmentColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region PermissionGroup


				/// <summary>
				/// Inbound relation between <see cref="PermissionGroupData.PermissionGroupID"/> and <see cref="_Relations.PermissionGroupRoleAssignmentData.PermissionGroupID"/>
				/// </summary>	
					public PermissionGroupRelation PermissionGroup
					{
						get
						{
							// Inbound reverse of
							// PermissionGroupRelation.PermissionGroupRoleAssignment: same key
							// pair, same "_Perm27" suffix, and the flag true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("PermissionGroup", "PermissionGroupID", "PermissionGroupRoleAssignment", "PermissionGroupID", OrmAlias, OrmAlias + "_Perm27", true)
								);
							return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm27");
						}
					}
					#endregion


					#region Role


				/// <summary>
				/// Inbound relation between <see cref="RoleData.RoleID"/> and <see cref="_Relations.PermissionGroupRoleAssignmentData.RoleID"/>
				/// </summary>	
					public RoleRelation Role
					{
						get
						{
							// Role is joined on RoleID with the suffix "_Role28". Reading both
							// PermissionGroup and Role from a node with alias "P" adds two
							// entries, targeting "P_Perm27" and "P_Role28".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Role", "RoleID", "PermissionGroupRoleAssignment", "RoleID", OrmAlias, OrmAlias + "_Role28", true)
								);
							return new RoleRelation(RelationList, OrmAlias + "_Role28");
						}
					}
					#endregion
				}
				#endregion

				#region class PrecisionRelation : JoinPathRelation
				/// <summary>
				/// Node for Precision, with one outbound hop to TJProductItem.
				/// </summary>
				public class PrecisionRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal PrecisionRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public PrecisionColumns Columns {
						get { return new PrecisionColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region TJProductItem


				/// <summary>
				/// Outbound relation between <see cref="_Relations.PrecisionData.PrecisionID"/> and <see cref="_Relations.TJProductItemData.PrecisionID"/>
				/// </summary>	
					public TJProductItemRelation TJProductItem
					{
						get
						{
							// TJProductItem is matched on PrecisionID, with the flag false and the
							// suffix "_TJPr29".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Precision", "PrecisionID", "TJProductItem", "PrecisionID", OrmAlias, OrmAlias + "_TJPr29", false)
								);
							return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr29");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessRelation : JoinPathRelation
				/// <summary>
				/// Node for Process, with one outbound hop to the assignment table that links
				/// processes to groups.
				/// </summary>
				public class ProcessRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessColumns Columns {
						get { return new ProcessColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProcessGroupToProcessAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessData.ProcessID"/> and <see cref="_Relations.ProcessGroupToProcessAssignmentData.ProcessID"/>
				/// </summary>	
					public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
					{
						get
						{
							// The suffix "_Proc31" is shared with
							// ProcessGroupToProcessAssignmentRelation.Process, which records the
							// same pair with the flag true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Process", "ProcessID", "ProcessGroupToProcessAssignment", "ProcessID", OrmAlias, OrmAlias + "_Proc31", false)
								);
							return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc31");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessGroupRelation : JoinPathRelation
				/// <summary>
				/// Node for ProcessGroup, the counterpart of ProcessRelation on the group side of
				/// the same assignment table.
				/// </summary>
				public class ProcessGroupRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessGroupRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessGroupColumns Columns {
						get { return new ProcessGroupColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProcessGroupToProcessAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessGroupData.ProcessGroupID"/> and <see cref="_Relations.ProcessGroupToProcessAssignmentData.ProcessGroupID"/>
				/// </summary>	
					public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
					{
						get
						{
							// ProcessGroupID on both tables, with the suffix "_Proc32", the same
							// suffix the reverse ProcessGroup getter uses.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessGroup", "ProcessGroupID", "ProcessGroupToProcessAssignment", "ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", false)
								);
							return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc32");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessGroupToProcessAssignmentRelation : JoinPathRelation
				/// <summary>
				/// Node for ProcessGroupToProcessAssignment, which sits between Process and
				/// ProcessGroup. It has an inbound hop to each of them and an outbound hop to
				/// ProcessToWorkflowAssignment.
				/// </summary>
				public class ProcessGroupToProcessAssignmentRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessGroupToProcessAssignmentRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessGroupToProcessAssignmentColumns Columns {
						get { return new ProcessGroupToProcessAssignmentColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProcessToWorkflowAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessGroupToProcessAssignmentData.ProcessGroupToProcessAssignmentID"/> and <see cref="_Relations.ProcessToWorkflowAssignmentData.ProcessGroupToProcessAssignmentID"/>
				/// </summary>	
					public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
					{
						get
						{
							// Outbound link on ProcessGroupToProcessAssignmentID with the suffix
							// "_Proc33". It matches
							// ProcessToWorkflowAssignmentRelation.ProcessGroupToProcessAssignment.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment", "ProcessGroupToProcessAssignmentID", "ProcessToWorkflowAssignment", "ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", false)
								);
							return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc33");
						}
					}
					#endregion


					#region Process


				/// <summary>
				/// Inbound relation between <see cref="ProcessData.ProcessID"/> and <see cref="_Relations.ProcessGroupToProcessAssignmentData.ProcessID"/>
				/// </summary>	
					public ProcessRelation Process
					{
						get
						{
							// Reverse of ProcessRelation.ProcessGroupToProcessAssignment: same
							// pair, same "_Proc31" suffix, and the flag true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Process", "ProcessID", "ProcessGroupToProcessAssignment", "ProcessID", OrmAlias, OrmAlias + "_Proc31", true)
								);
							return new ProcessRelation(RelationList, OrmAlias + "_Proc31");
						}
					}
					#endregion


					#region ProcessGroup


				/// <summary>
				/// Inbound relation between <see cref="ProcessGroupData.ProcessGroupID"/> and <see cref="_Relations.ProcessGroupToProcessAssignmentData.ProcessGroupID"/>
				/// </summary>	
					public ProcessGroupRelation ProcessGroup
					{
						get
						{
							// Reverse of ProcessGroupRelation.ProcessGroupToProcessAssignment.
							// Reading this and Process from one node with alias "A" adds targets
							// "A_Proc32" and "A_Proc31".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessGroup", "ProcessGroupID", "ProcessGroupToProcessAssignment", "ProcessGroupID", OrmAlias, OrmAlias + "_Proc32", true)
								);
							return new ProcessGroupRelation(RelationList, OrmAlias + "_Proc32");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessStatusRelation : JoinPathRelation
				/// <summary>
				/// Node for ProcessStatus. Both of its outbound hops join through columns that are
				/// not named ProcessStatusID on the other table.
				/// </summary>
				public class ProcessStatusRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessStatusRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessStatusColumns Columns {
						get { return new ProcessStatusColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ConcreteJobToProcessAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessStatusData.ProcessStatusID"/> and <see cref="_Relations.ConcreteJobToProcessAssignmentData.JobProcessStatusID"/>
				/// </summary>	
					public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
					{
						get
						{
							// ProcessStatusID is matched to
							// ConcreteJobToProcessAssignment.JobProcessStatusID, so the key names
							// differ across the two tables.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessStatus", "ProcessStatusID", "ConcreteJobToProcessAssignment", "JobProcessStatusID", OrmAlias, OrmAlias + "_Conc17", false)
								);
							return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc17");
						}
					}
					#endregion


					#region ProcessToWorkflowAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessStatusData.ProcessStatusID"/> and <see cref="_Relations.ProcessToWorkflowAssignmentData.StartingProcessStatusID"/>
				/// </summary>	
					public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
					{
						get
						{
							// ProcessStatusID is matched to StartingProcessStatusID with the
							// suffix "_Proc34". The reverse hop on
							// ProcessToWorkflowAssignmentRelation uses the same pair and suffix.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessStatus", "ProcessStatusID", "ProcessToWorkflowAssignment", "StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", false)
								);
							return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc34");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessToProcessAssignmentRelation : JoinPathRelation
				/// <summary>
				/// Node for ProcessToProcessAssignment. Both of its hops go to
				/// ProcessToWorkflowAssignment, once through each of two different columns.
				/// </summary>
				public class ProcessToProcessAssignmentRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessToProcessAssignmentRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessToProcessAssignmentColumns Columns {
						get { return new ProcessToProcessAssignmentColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ProcessToWorkflowAssignment_by_PredecessorProcessID


				/// <summary>
				/// Inbound relation between <see cref="ProcessToWorkflowAssignmentData.ProcessToWorkflowAssignmentID"/> and <see cref="_Relations.ProcessToProcessAssignmentData.PredecessorProcessID"/>
				/// </summary>	
					public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment_by_PredecessorProcessID
					{
						get
						{
							// ProcessToWorkflowAssignmentID is matched to PredecessorProcessID
							// with the suffix "_Proc30".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "ProcessToProcessAssignment", "PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", true)
								);
							return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc30");
						}
					}
					#endregion


					#region ProcessToWorkflowAssignment_by_SuccessorProcessID


				/// <summary>
				/// Inbound relation between <see cref="ProcessToWorkflowAssignmentData.ProcessToWorkflowAssignmentID"/> and <see cref="_Relations.ProcessToProcessAssignmentData.SuccessorProcessID"/>
				/// </summary>	
					public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment_by_SuccessorProcessID
					{
						get
						{
							// The separate suffix "_Proc42" lets both hops to the same table be
							// taken from one node. From "Q" they yield "Q_Proc30" and "Q_Proc42",
							// two joins to ProcessToWorkflowAssignment that stay apart. With one
							// shared suffix they would record two entries under a single alias.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "ProcessToProcessAssignment", "SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", true)
								);
							return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc42");
						}
					}
					#endregion
				}
				#endregion

				#region class ProcessToWorkflowAssignmentRelation : JoinPathRelation
				/// <summary>
				/// Node for ProcessToWorkflowAssignment, with six hops: three outbound, to the
				/// concrete assignment and to each role in the process-to-process table, and three
				/// inbound.
				/// </summary>
				public class ProcessToWorkflowAssignmentRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProcessToWorkflowAssignmentRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProcessToWorkflowAssignmentColumns Columns {
						get { return new ProcessToWorkflowAssignmentColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region ConcreteJobToProcessAssignment


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessToWorkflowAssignmentData.ProcessToWorkflowAssignmentID"/> and <see cref="_Relations.ConcreteJobToProcessAssignmentData.ProcessToWorkflowAssignmentID"/>
				/// </summary>	
					public ConcreteJobToProcessAssignmentRelation ConcreteJobToProcessAssignment
					{
						get
						{
							// ConcreteJobToProcessAssignment is linked on
							// ProcessToWorkflowAssignmentID with the suffix "_Conc18".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "ConcreteJobToProcessAssignment", "ProcessToWorkflowAssignmentID", OrmAlias, OrmAlias + "_Conc18", false)
								);
							return new ConcreteJobToProcessAssignmentRelation(RelationList, OrmAlias + "_Conc18");
						}
					}
					#endregion


					#region ProcessToProcessAssignment_by_PredecessorProcessID


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessToWorkflowAssignmentData.ProcessToWorkflowAssignmentID"/> and <see cref="_Relations.ProcessToProcessAssignmentData.PredecessorProcessID"/>
				/// </summary>	
					public ProcessToProcessAssignmentRelation ProcessToProcessAssignment_by_PredecessorProcessID
					{
						get
						{
							// Outbound counterpart of ProcessToProcessAssignmentRelation's
							// predecessor hop: same pair, flag false, and suffix "_Proc30".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "ProcessToProcessAssignment", "PredecessorProcessID", OrmAlias, OrmAlias + "_Proc30", false)
								);
							return new ProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc30");
						}
					}
					#endregion


					#region ProcessToProcessAssignment_by_SuccessorProcessID


				/// <summary>
				/// Outbound relation between <see cref="_Relations.ProcessToWorkflowAssignmentData.ProcessToWorkflowAssignmentID"/> and <see cref="_Relations.ProcessToProcessAssignmentData.SuccessorProcessID"/>
				/// </summary>	
					public ProcessToProcessAssignmentRelation ProcessToProcessAssignment_by_SuccessorProcessID
					{
						get
						{
							// Outbound counterpart of the successor hop, keeping "_Proc42" so the
							// two roles never share an alias from one node.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessToWorkflowAssignment", "ProcessToWorkflowAssignmentID", "ProcessToProcessAssignment", "SuccessorProcessID", OrmAlias, OrmAlias + "_Proc42", false)
								);
							return new ProcessToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc42");
						}
					}
					#endregion


					#region ProcessGroupToProcessAssignment


				/// <summary>
				/// Inbound relation between <see cref="ProcessGroupToProcessAssignmentData.ProcessGroupToProcessAssignmentID"/> and <see cref="_Relations.ProcessToWorkflowAssignmentData.ProcessGroupToProcessAssignmentID"/>
				/// </summary>	
					public ProcessGroupToProcessAssignmentRelation ProcessGroupToProcessAssignment
					{
						get
						{
							// Reverse of the outbound getter on
							// ProcessGroupToProcessAssignmentRelation, with the same "_Proc33"
							// suffix and the flag true.
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessGroupToProcessAssignment", "ProcessGroupToProcessAssignmentID", "ProcessToWorkflowAssignment", "ProcessGroupToProcessAssignmentID", OrmAlias, OrmAlias + "_Proc33", true)
								);
							return new ProcessGroupToProcessAssignmentRelation(RelationList, OrmAlias + "_Proc33");
						}
					}
					#endregion


					#region ProcessStatus


				/// <summary>
				/// Inbound relation between <see cref="ProcessStatusData.ProcessStatusID"/> and <see cref="_Relations.ProcessToWorkflowAssignmentData.StartingProcessStatusID"/>
				/// </summary>	
					public ProcessStatusRelation ProcessStatus
					{
						get
						{
							// The ProcessStatus reached here is the one named by
							// StartingProcessStatusID, with the suffix "_Proc34".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("ProcessStatus", "ProcessStatusID", "ProcessToWorkflowAssignment", "StartingProcessStatusID", OrmAlias, OrmAlias + "_Proc34", true)
								);
							return new ProcessStatusRelation(RelationList, OrmAlias + "_Proc34");
						}
					}
					#endregion


					#region Workflow


				/// <summary>
				/// Inbound relation between <see cref="WorkflowData.WorkflowID"/> and <see cref="_Relations.ProcessToWorkflowAssignmentData.WorkflowID"/>
				/// </summary>	
					public WorkflowRelation Workflow
					{
						get
						{
							// Workflow is joined on WorkflowID with the suffix "_Work35".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("Workflow", "WorkflowID", "ProcessToWorkflowAssignment", "WorkflowID", OrmAlias, OrmAlias + "_Work35", true)
								);
							return new WorkflowRelation(RelationList, OrmAlias + "_Work35");
						}
					}
					#endregion
				}
				#endregion

				#region class ProductConsiderListRelation : JoinPathRelation
				/// <summary>
				/// Node for ProductConsiderList, with one inbound hop to TJProduct.
				/// </summary>
				public class ProductConsiderListRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					internal ProductConsiderListRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}


					#region Columns
					public ProductConsiderListColumns Columns {
						get { return new ProductConsiderListColumns(RelationList, OrmAlias); }
					}		
					#endregion


					#region TJProduct


				/// <summary>
				/// Inbound relation between <see cref="TJProductData.ProductID"/> and <see cref="_Relations.ProductConsiderListData.ProductID"/>
				/// </summary>	
					public TJProductRelation TJProduct
					{
						get
						{
							// TJProduct is joined on ProductID with the suffix "_TJPr36", while
							// DropStagingRelation reaches the same table with "_TJPr13".
							RelationList.Add(
								new OrmLib.DataManagerBase.Relation("TJProduct", "ProductID", "ProductConsiderList", "ProductID", OrmAlias, OrmAlias + "_TJPr36", true)
								);
							return new TJProductRelation(RelationList, OrmAlias + "_TJPr36");
						}
					}
					#endregion
				}
				#endregion

				#region class ProductGroupingRelation : JoinPathRelation
				public partial class ProductGroupingRelation : OrmLib.DataManagerBase.JoinPathRelation
				{
					/// <summary>
					/// Constructor for the node that NonTJProductRelation.ProductGrouping returns.
					/// Like the others, it stores the shared list reference and the alias without
					/// copying or checking them.
					/// </summary>
					internal ProductGroupingRelation(ArrayList relationList, string alias)
					{
						RelationList = relationList;
						this.OrmAlias = alias;
					}
				}
				#endregion


			#endregion
		}
	}
}
