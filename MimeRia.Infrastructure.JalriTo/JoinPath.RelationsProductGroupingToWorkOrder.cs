/*
 * Builds the join path of a query one step at a time: each relation object stands for one table
 * under one alias, and each navigation property appends a DataManagerBase.Relation for a join to a
 * neighbouring table, then returns the relation object for that table under a new, longer alias.
 * All objects on one path hold the same ArrayList, so entries pile up in the order the properties
 * are read; for example, x.TJProduct.TJProductItem.UnitOfMeasure adds three entries. Each Relation
 * names a first table and its key column, a second table and its column, the current alias, the
 * new alias, and a flag. In every case here the flag is true exactly where the current table is
 * the second named table. Columns properties pass the same list and alias to a column accessor and
 * add no entry. A new alias is the current alias plus an underscore, the first four letters of the
 * property name and a number; the number recurs in the opposite direction of the same link.
 */
using System.Collections;
using System.Data.OleDb;
using System.Xml.Schema;
using System.Xml.Serialization;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	public partial class JoinPath
	{
		public partial class _
		{
			public partial class ProductGroupingRelation : DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Returns a column accessor bound to this node's list and alias, so columns read
				/// through it refer to this alias. Reading it appends nothing, and the path stays
				/// as it was.
				/// </summary>
				public ProductGroupingColumns Columns
				{
					get
					{
						return new ProductGroupingColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// This is a parent-to-child step: ProductGrouping is named first and is the
				/// current table, so the flag is false. Every read appends another entry, so
				/// reading the property twice adds two joins with the same alias. From alias "G"
				/// the new node's alias is "G_NonT37".
				/// </summary>
				public NonTJProductRelation NonTJProduct
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "ProductGroupingID", "NonTJProduct", "ProductGroupingID", OrmAlias, OrmAlias + "_NonT37", false));
						return new NonTJProductRelation(RelationList, OrmAlias + "_NonT37");
					}
				}

				/// <summary>
				/// Number 38 recurs in TJProductRelation.ProductGrouping, which walks the same link
				/// backwards. From "G", the chain .TJProduct.ProductGrouping gives "G_TJPr38" and
				/// then "G_TJPr38_Prod38", so a round trip still yields a distinct alias at each
				/// step.
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "ProductGroupingID", "TJProduct", "ProductGroupingID", OrmAlias, OrmAlias + "_TJPr38", false));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr38");
					}
				}	
			}

			/// <summary>
			/// Path node for ProductionRun, with two child steps that both join on ProductionRunID.
			/// </summary>
			public class ProductionRunRelation : DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Only code in this assembly can make nodes. The list is kept by reference rather
				/// than copied, so steps taken from this node add to the same list that the caller
				/// and every earlier node hold.
				/// </summary>
				internal ProductionRunRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProductionRunColumns Columns
				{
					get
					{
						return new ProductionRunColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins WorkOrder rows whose ProductionRunID matches this run's key. From alias
				/// "R" the new alias is "R_Work2", and later steps from the returned node grow that
				/// alias further.
				/// </summary>
				public WorkOrderRelation WorkOrder
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionRunID", "WorkOrder", "ProductionRunID", OrmAlias, OrmAlias + "_Work2", false));
						return new WorkOrderRelation(RelationList, OrmAlias + "_Work2");
					}
				}
				/// <summary>
				/// Same shape as WorkOrder: the flag is false because ProductionRun is the
				/// first-named table, and the new alias ends in "_Inve15".
				/// </summary>
				public InventoryStagingRelation InventoryStaging
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductionRun", "ProductionRunID", "InventoryStaging", "ProductionRunID", OrmAlias, OrmAlias + "_Inve15", false));
						return new InventoryStagingRelation(RelationList, OrmAlias + "_Inve15");
					}
				}
			}

			/// <summary>
			/// Offers only its columns and no further step, so a path can end here but not go on.
			/// </summary>
			public class ProductionRunSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal ProductionRunSeqRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProductionRunSeqColumns Columns
				{
					get
					{
						return new ProductionRunSeqColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// End node like ProductionRunSeqRelation: only a column accessor under the alias it
			/// was built with.
			/// </summary>
			public class ProductSeriesRelation : DataManagerBase.JoinPathRelation
			{
				internal ProductSeriesRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProductSeriesColumns Columns
				{
					get
					{
						return new ProductSeriesColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// Path node for Project. It can go down to Site, or up to ProjectGrouping on the Uid
			/// column.
			/// </summary>
			public class ProjectRelation : DataManagerBase.JoinPathRelation
			{
				internal ProjectRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProjectColumns Columns
				{
					get
					{
						return new ProjectColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Project is first-named and current, so the flag is false. This uses number 39,
				/// which SiteRelation.Project also uses for the way back.
				/// </summary>
				public SiteRelation Site
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "ProjectID", "Site", "ProjectID", OrmAlias, OrmAlias + "_Site39", false));
						return new SiteRelation(RelationList, OrmAlias + "_Site39");
					}
				}
				/// <summary>
				/// Project is the second table in this entry, so the flag is true. The join column
				/// is Uid on both sides rather than an ...ID column. The suffix "_Proj40" matches
				/// ProjectGroupingRelation.Project, so from "P" the chain .ProjectGrouping.Project
				/// gives "P_Proj40_Proj40".
				/// </summary>
				public ProjectGroupingRelation ProjectGrouping
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProjectGrouping", "Uid", "Project", "Uid", OrmAlias, OrmAlias + "_Proj40", true));
						return new ProjectGroupingRelation(RelationList, OrmAlias + "_Proj40");
					}
				}
			}

			/// <summary>
			/// Path node for ProjectGrouping, linked to Project through Uid.
			/// </summary>
			public class ProjectGroupingRelation : DataManagerBase.JoinPathRelation
			{
				internal ProjectGroupingRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProjectGroupingColumns Columns
				{
					get
					{
						return new ProjectGroupingColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Carries the same table, column and alias tuple as
				/// ProjectRelation.ProjectGrouping, with the flag false because ProjectGrouping is
				/// the current, first-named table here.
				/// </summary>
				public ProjectRelation Project
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProjectGrouping", "Uid", "Project", "Uid", OrmAlias, OrmAlias + "_Proj40", false));
						return new ProjectRelation(RelationList, OrmAlias + "_Proj40");
					}
				}
			}

			/// <summary>
			/// End node with columns only.
			/// </summary>
			public class ProjectGroupingSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal ProjectGroupingSeqRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProjectGroupingSeqColumns Columns
				{
					get
					{
						return new ProjectGroupingSeqColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// End node with columns only, like the other ...Seq nodes here.
			/// </summary>
			public class ProjectSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal ProjectSeqRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public ProjectSeqColumns Columns
				{
					get
					{
						return new ProjectSeqColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// Path node for Role. Its three child steps each join on RoleID and differ only in the
			/// child table and alias.
			/// </summary>
			public class RoleRelation : DataManagerBase.JoinPathRelation
			{
				internal RoleRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public RoleColumns Columns
				{
					get
					{
						return new RoleColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Role to AuthorizationPermissionsMap. From "O" the new alias is "O_Auth5".
				/// </summary>
				public AuthorizationPermissionsMapRelation AuthorizationPermissionsMap
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Role", "RoleID", "AuthorizationPermissionsMap", "RoleID", OrmAlias, OrmAlias + "_Auth5", false));
						return new AuthorizationPermissionsMapRelation(RelationList, OrmAlias + "_Auth5");
					}
				}
				/// <summary>
				/// The "_Perm28" suffix keeps this alias apart from UserRelation's "_Perm26", even
				/// though both prefixes come from names starting with Perm.
				/// </summary>
				public PermissionGroupRoleAssignmentRelation PermissionGroupRoleAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Role", "RoleID", "PermissionGroupRoleAssignment", "RoleID", OrmAlias, OrmAlias + "_Perm28", false));
						return new PermissionGroupRoleAssignmentRelation(RelationList, OrmAlias + "_Perm28");
					}
				}
				/// <summary>
				/// Uses number 48. UserRelation.UserRoleAssignment uses 49, so reaching the
				/// assignment table from Role or from User gives different aliases ("_User48" and
				/// "_User49").
				/// </summary>
				public UserRoleAssignmentRelation UserRoleAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Role", "RoleID", "UserRoleAssignment", "RoleID", OrmAlias, OrmAlias + "_User48", false));
						return new UserRoleAssignmentRelation(RelationList, OrmAlias + "_User48");
					}
				}
			}

			/// <summary>
			/// End node with columns only.
			/// </summary>
			public class SessionSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal SessionSeqRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public SessionSeqColumns Columns
				{
					get
					{
						return new SessionSeqColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// Path node for Site: down to MaterialList by SiteID, or up to Project by ProjectID.
			/// </summary>
			public class SiteRelation : DataManagerBase.JoinPathRelation
			{
				internal SiteRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public SiteColumns Columns
				{
					get
					{
						return new SiteColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins MaterialList on SiteID. The flag is false because Site is first-named.
				/// </summary>
				public MaterialListRelation MaterialList
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Site", "SiteID", "MaterialList", "SiteID", OrmAlias, OrmAlias + "_Mate41", false));
						return new MaterialListRelation(RelationList, OrmAlias + "_Mate41");
					}
				}
				/// <summary>
				/// Site is the second table in this entry, so the flag is true. The alias uses
				/// "_Proj39", while ProjectRelation.Site uses "_Site39", so from "S" the chain
				/// .Project.Site gives "S_Proj39_Site39".
				/// </summary>
				public ProjectRelation Project
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Project", "ProjectID", "Site", "ProjectID", OrmAlias, OrmAlias + "_Proj39", true));
						return new ProjectRelation(RelationList, OrmAlias + "_Proj39");
					}
				}
			}

			/// <summary>
			/// End node with columns only.
			/// </summary>
			public class SiteSeqRelation : DataManagerBase.JoinPathRelation
			{
				internal SiteSeqRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public SiteSeqColumns Columns
				{
					get
					{
						return new SiteSeqColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// End node with columns only.
			/// </summary>
			public class StateRelation : DataManagerBase.JoinPathRelation
			{
				internal StateRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public StateColumns Columns
				{
					get
					{
						return new StateColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// End node with columns only.
			/// </summary>
			public class StatusRelation : DataManagerBase.JoinPathRelation
			{
				internal StatusRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public StatusColumns Columns
				{
					get
					{
						return new StatusColumns(RelationList, OrmAlias);
					}
				}
			}

			/// <summary>
			/// Path node for TJProduct. It has the most steps here, including two self-joins on the
			/// same table.
			/// </summary>
			public class TJProductRelation : DataManagerBase.JoinPathRelation
			{
				internal TJProductRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public TJProductColumns Columns
				{
					get
					{
						return new TJProductColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins DropStaging rows whose ProductID equals this product's ProductID. From "T"
				/// the alias is "T_Drop13".
				/// </summary>
				public DropStagingRelation DropStaging
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "DropStaging", "ProductID", OrmAlias, OrmAlias + "_Drop13", false));
						return new DropStagingRelation(RelationList, OrmAlias + "_Drop13");
					}
				}
				/// <summary>
				/// Also keyed on ProductID, with alias suffix "_Prod36". That differs from
				/// "_Prod38" used by ProductGrouping below, so both can be joined from one node
				/// without a clash.
				/// </summary>
				public ProductConsiderListRelation ProductConsiderList
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "ProductConsiderList", "ProductID", OrmAlias, OrmAlias + "_Prod36", false));
						return new ProductConsiderListRelation(RelationList, OrmAlias + "_Prod36");
					}
				}
				/// <summary>
				/// Self-join: this row's ProductID is matched to RootProductID on another TJProduct
				/// row, with the flag false because the current row plays the first-named side.
				/// Number 43 is shared with ParentRelationTJProduct, but the prefixes differ, so
				/// from "T" the aliases are "T_Chil43" and "T_Pare43".
				/// </summary>
				public TJProductRelation ChildRelationTJProduct
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "TJProduct", "RootProductID", OrmAlias, OrmAlias + "_Chil43", false));
						return new TJProductRelation(RelationList, OrmAlias + "_Chil43");
					}
				}
				/// <summary>
				/// Same ProductID key as DropStaging. The suffix "_TJPr44" matches
				/// TJProductItemRelation.TJProduct, the reverse of this link.
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "TJProductItem", "ProductID", OrmAlias, OrmAlias + "_TJPr44", false));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr44");
					}
				}
				/// <summary>
				/// TJProduct is the second table here, so the flag is true. The table and column
				/// tuple matches ProductGroupingRelation.TJProduct and only the flag and alias
				/// differ.
				/// </summary>
				public ProductGroupingRelation ProductGrouping
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("ProductGrouping", "ProductGroupingID", "TJProduct", "ProductGroupingID", OrmAlias, OrmAlias + "_Prod38", true));
						return new ProductGroupingRelation(RelationList, OrmAlias + "_Prod38");
					}
				}
				/// <summary>
				/// Carries the same tuple as ChildRelationTJProduct, but the flag is true: the
				/// current row takes the second-named side, the one holding RootProductID, so the
				/// join reaches the row whose ProductID it names.
				/// </summary>
				public TJProductRelation ParentRelationTJProduct
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "TJProduct", "RootProductID", OrmAlias, OrmAlias + "_Pare43", true));
						return new TJProductRelation(RelationList, OrmAlias + "_Pare43");
					}
				}
			}

			/// <summary>
			/// Path node for TJProductItem. It has one child step (CutPattern) and three steps to
			/// tables named first in their entries.
			/// </summary>
			public class TJProductItemRelation : DataManagerBase.JoinPathRelation
			{
				internal TJProductItemRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public TJProductItemColumns Columns
				{
					get
					{
						return new TJProductItemColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Keyed on ProductItemID rather than ProductID. From "I" the alias is "I_CutP10".
				/// </summary>
				public CutPatternRelation CutPattern
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProductItem", "ProductItemID", "CutPattern", "ProductItemID", OrmAlias, OrmAlias + "_CutP10", false));
						return new CutPatternRelation(RelationList, OrmAlias + "_CutP10");
					}
				}
				/// <summary>
				/// TJProductItem is second-named in this entry, so the flag is true. It joins on
				/// PrecisionID.
				/// </summary>
				public PrecisionRelation Precision
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Precision", "PrecisionID", "TJProductItem", "PrecisionID", OrmAlias, OrmAlias + "_Prec29", true));
						return new PrecisionRelation(RelationList, OrmAlias + "_Prec29");
					}
				}
				/// <summary>
				/// Reverse of TJProductRelation.TJProductItem, with the same "_TJPr44" suffix. From
				/// "I" the new alias is "I_TJPr44", and a further .TJProductItem gives
				/// "I_TJPr44_TJPr44".
				/// </summary>
				public TJProductRelation TJProduct
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("TJProduct", "ProductID", "TJProductItem", "ProductID", OrmAlias, OrmAlias + "_TJPr44", true));
						return new TJProductRelation(RelationList, OrmAlias + "_TJPr44");
					}
				}
				/// <summary>
				/// Reverse step on UnitOfMeasureID, with the flag true. Number 45 recurs in
				/// UnitOfMeasureRelation.TJProductItem.
				/// </summary>
				public UnitOfMeasureRelation UnitOfMeasure
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("UnitOfMeasure", "UnitOfMeasureID", "TJProductItem", "UnitOfMeasureID", OrmAlias, OrmAlias + "_Unit45", true));
						return new UnitOfMeasureRelation(RelationList, OrmAlias + "_Unit45");
					}
				}
			}

			/// <summary>
			/// Path node for UnitOfMeasure. Its only step leads back to TJProductItem.
			/// </summary>
			public class UnitOfMeasureRelation : DataManagerBase.JoinPathRelation
			{
				internal UnitOfMeasureRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public UnitOfMeasureColumns Columns
				{
					get
					{
						return new UnitOfMeasureColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Carries the same tuple as TJProductItemRelation.UnitOfMeasure, with the flag
				/// false because UnitOfMeasure is current and first-named.
				/// </summary>
				public TJProductItemRelation TJProductItem
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("UnitOfMeasure", "UnitOfMeasureID", "TJProductItem", "UnitOfMeasureID", OrmAlias, OrmAlias + "_TJPr45", false));
						return new TJProductItemRelation(RelationList, OrmAlias + "_TJPr45");
					}
				}
			}

			/// <summary>
			/// Path node for User. Its five child steps all join on UserID.
			/// </summary>
			public class UserRelation : DataManagerBase.JoinPathRelation
			{
				internal UserRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public UserColumns Columns
				{
					get
					{
						return new UserColumns(RelationList, OrmAlias);
					}
				}
				public ContactInformationRelation ContactInformation
				{
					get
					{
						// From "U" the alias is "U_Cont9". Like every step, this appends at the
						// end of the shared list.
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "ContactInformation", "UserID", OrmAlias, OrmAlias + "_Cont9", false));
						return new ContactInformationRelation(RelationList, OrmAlias + "_Cont9");
					}
				}
				public LockRelation Lock
				{
					get
					{
						// Joins Lock rows whose UserID matches this user.
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "Lock", "UserID", OrmAlias, OrmAlias + "_Lock22", false));
						return new LockRelation(RelationList, OrmAlias + "_Lock22");
					}
				}
				/// <summary>
				/// Joins PermissionGroup directly on its own UserID column, not through
				/// UserPermissionGroupAssignment. That second route is the property below, under a
				/// different alias.
				/// </summary>
				public PermissionGroupRelation PermissionGroup
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "PermissionGroup", "UserID", OrmAlias, OrmAlias + "_Perm26", false));
						return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm26");
					}
				}
				/// <summary>
				/// Number 47 is shared with UserPermissionGroupAssignmentRelation.User, so from "U"
				/// the chain .UserPermissionGroupAssignment.User gives "U_User47_User47".
				/// </summary>
				public UserPermissionGroupAssignmentRelation UserPermissionGroupAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "UserPermissionGroupAssignment", "UserID", OrmAlias, OrmAlias + "_User47", false));
						return new UserPermissionGroupAssignmentRelation(RelationList, OrmAlias + "_User47");
					}
				}
				/// <summary>
				/// Uses number 49. The same assignment table reached from Role uses 48, so the two
				/// paths never produce the same alias for it.
				/// </summary>
				public UserRoleAssignmentRelation UserRoleAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "UserRoleAssignment", "UserID", OrmAlias, OrmAlias + "_User49", false));
						return new UserRoleAssignmentRelation(RelationList, OrmAlias + "_User49");
					}
				}
			}

			/// <summary>
			/// Path node for the assignment table linking User and PermissionGroup. Both of its
			/// steps have the flag true, because the assignment table is always the second-named
			/// table.
			/// </summary>
			public class UserPermissionGroupAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal UserPermissionGroupAssignmentRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public UserPermissionGroupAssignmentColumns Columns
				{
					get
					{
						return new UserPermissionGroupAssignmentColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins on PermissionGroupID with suffix "_Perm46". This differs from
				/// UserRelation.PermissionGroup's "_Perm26", so both routes to PermissionGroup can
				/// be used in one path.
				/// </summary>
				public PermissionGroupRelation PermissionGroup
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("PermissionGroup", "PermissionGroupID", "UserPermissionGroupAssignment", "PermissionGroupID", OrmAlias, OrmAlias + "_Perm46", true));
						return new PermissionGroupRelation(RelationList, OrmAlias + "_Perm46");
					}
				}
				/// <summary>
				/// Reverse of UserRelation.UserPermissionGroupAssignment, with the same tuple and
				/// suffix and the flag true.
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "UserPermissionGroupAssignment", "UserID", OrmAlias, OrmAlias + "_User47", true));
						return new UserRelation(RelationList, OrmAlias + "_User47");
					}
				}
			}

			/// <summary>
			/// Path node for the assignment table linking User and Role. Both steps go to the
			/// first-named table, with the flag true.
			/// </summary>
			public class UserRoleAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal UserRoleAssignmentRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public UserRoleAssignmentColumns Columns
				{
					get
					{
						return new UserRoleAssignmentColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// From "A" the alias is "A_Role48", and Role's own steps then extend "A_Role48".
				/// </summary>
				public RoleRelation Role
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Role", "RoleID", "UserRoleAssignment", "RoleID", OrmAlias, OrmAlias + "_Role48", true));
						return new RoleRelation(RelationList, OrmAlias + "_Role48");
					}
				}
				/// <summary>
				/// Uses "_User49", matching UserRelation.UserRoleAssignment, so the link reads the
				/// same in both directions apart from the flag.
				/// </summary>
				public UserRelation User
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("User", "UserID", "UserRoleAssignment", "UserID", OrmAlias, OrmAlias + "_User49", true));
						return new UserRelation(RelationList, OrmAlias + "_User49");
					}
				}
			}

			/// <summary>
			/// Path node for Workflow. Both of its child steps join on WorkflowID.
			/// </summary>
			public class WorkflowRelation : DataManagerBase.JoinPathRelation
			{
				internal WorkflowRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkflowColumns Columns
				{
					get
					{
						return new WorkflowColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins ProcessToWorkflowAssignment on WorkflowID, with the flag false. From "W"
				/// the alias is "W_Proc35".
				/// </summary>
				public ProcessToWorkflowAssignmentRelation ProcessToWorkflowAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Workflow", "WorkflowID", "ProcessToWorkflowAssignment", "WorkflowID", OrmAlias, OrmAlias + "_Proc35", false));
						return new ProcessToWorkflowAssignmentRelation(RelationList, OrmAlias + "_Proc35");
					}
				}
				/// <summary>
				/// Number 54 recurs in the Workflow step of the assignment node, which walks this
				/// link back with the flag true.
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("Workflow", "WorkflowID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowID", OrmAlias, OrmAlias + "_Work54", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work54");
					}
				}
			}

			/// <summary>
			/// Path node for WorkflowJobGroup. It has two child steps, each keyed on
			/// WorkflowJobGroupID.
			/// </summary>
			public class WorkflowJobGroupRelation : DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobGroupRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkflowJobGroupColumns Columns
				{
					get
					{
						return new WorkflowJobGroupColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Suffix "_Work51" is shared with
				/// WorkflowJobGroupToJobLocationAssignmentRelation.WorkflowJobGroup, the reverse of
				/// this link.
				/// </summary>
				public WorkflowJobGroupToJobLocationAssignmentRelation WorkflowJobGroupToJobLocationAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroup", "WorkflowJobGroupID", "WorkflowJobGroupToJobLocationAssignment", "WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", false));
						return new WorkflowJobGroupToJobLocationAssignmentRelation(RelationList, OrmAlias + "_Work51");
					}
				}
				/// <summary>
				/// Uses number 52, while the step above uses 51. Both aliases begin "_Work", so
				/// only the number keeps them apart.
				/// </summary>
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroup", "WorkflowJobGroupID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work52");
					}
				}
			}

			/// <summary>
			/// Path node for the table that links WorkflowJobGroup to JobLocation. It has one child
			/// step and two steps to first-named tables.
			/// </summary>
			public class WorkflowJobGroupToJobLocationAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobGroupToJobLocationAssignmentRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkflowJobGroupToJobLocationAssignmentColumns Columns
				{
					get
					{
						return new WorkflowJobGroupToJobLocationAssignmentColumns(RelationList, OrmAlias);
					}
				}
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						// Joins on the assignment's own key column, with the same name on both
						// sides. From "L" the alias is "L_JobT20", while the other assignment node
						// reaches the same table as "_JobT21".
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment", "WorkflowJobGroupToJobLocationAssignmentID", "JobToWorkflowAssignment", "WorkflowJobGroupToJobLocationAssignmentID", OrmAlias, OrmAlias + "_JobT20", false));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT20");
					}
				}
				public JobLocationRelation JobLocation
				{
					get
					{
						// The assignment table is second-named here, so the flag is true. It joins
						// on JobLocationID.
						RelationList.Add(new DataManagerBase.Relation("JobLocation", "JobLocationID", "WorkflowJobGroupToJobLocationAssignment", "JobLocationID", OrmAlias, OrmAlias + "_JobL50", true));
						return new JobLocationRelation(RelationList, OrmAlias + "_JobL50");
					}
				}
				public WorkflowJobGroupRelation WorkflowJobGroup
				{
					get
					{
						// Carries the same tuple and suffix as
						// WorkflowJobGroupRelation.WorkflowJobGroupToJobLocationAssignment, with
						// the flag true.
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroup", "WorkflowJobGroupID", "WorkflowJobGroupToJobLocationAssignment", "WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work51", true));
						return new WorkflowJobGroupRelation(RelationList, OrmAlias + "_Work51");
					}
				}
			}

			/// <summary>
			/// Path node for the table that links WorkflowJobGroup, WorkflowJobType and Workflow.
			/// Its three upward steps all have the flag true.
			/// </summary>
			public class WorkflowJobGroupToWorkflowJobTypeAssignmentRelation : DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkflowJobGroupToWorkflowJobTypeAssignmentColumns Columns
				{
					get
					{
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentColumns(RelationList, OrmAlias);
					}
				}
				public JobToWorkflowAssignmentRelation JobToWorkflowAssignment
				{
					get
					{
						// Child step keyed on this table's own ID column. The suffix "_JobT21"
						// keeps it apart from "_JobT20" used from the job-location assignment.
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobGroupToWorkflowJobTypeAssignmentID", "JobToWorkflowAssignment", "WorkflowJobGroupToWorkflowJobTypeAssignmentID", OrmAlias, OrmAlias + "_JobT21", false));
						return new JobToWorkflowAssignmentRelation(RelationList, OrmAlias + "_JobT21");
					}
				}
				public WorkflowJobGroupRelation WorkflowJobGroup
				{
					get
					{
						// Reverse of WorkflowJobGroupRelation's step, with suffix "_Work52". From
						// "J" the chain
						// .WorkflowJobGroup.WorkflowJobGroupToWorkflowJobTypeAssignment gives
						// "J_Work52_Work52".
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobGroup", "WorkflowJobGroupID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobGroupID", OrmAlias, OrmAlias + "_Work52", true));
						return new WorkflowJobGroupRelation(RelationList, OrmAlias + "_Work52");
					}
				}
				public WorkflowJobTypeRelation WorkflowJobType
				{
					get
					{
						// Joins on WorkflowJobTypeID. Number 53 recurs in
						// WorkflowJobTypeRelation's step back.
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobType", "WorkflowJobTypeID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", true));
						return new WorkflowJobTypeRelation(RelationList, OrmAlias + "_Work53");
					}
				}
				public WorkflowRelation Workflow
				{
					get
					{
						// Uses "_Work54", matching
						// WorkflowRelation.WorkflowJobGroupToWorkflowJobTypeAssignment.
						RelationList.Add(new DataManagerBase.Relation("Workflow", "WorkflowID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowID", OrmAlias, OrmAlias + "_Work54", true));
						return new WorkflowRelation(RelationList, OrmAlias + "_Work54");
					}
				}
			}

			/// <summary>
			/// Path node for WorkflowJobType. Its only step leads to the group-to-type assignment
			/// table.
			/// </summary>
			public class WorkflowJobTypeRelation : DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobTypeRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkflowJobTypeColumns Columns
				{
					get
					{
						return new WorkflowJobTypeColumns(RelationList, OrmAlias);
					}
				}
				public WorkflowJobGroupToWorkflowJobTypeAssignmentRelation WorkflowJobGroupToWorkflowJobTypeAssignment
				{
					get
					{
						// Carries the same tuple as the assignment node's WorkflowJobType step,
						// with the flag false because WorkflowJobType is current and first-named.
						RelationList.Add(new DataManagerBase.Relation("WorkflowJobType", "WorkflowJobTypeID", "WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobTypeID", OrmAlias, OrmAlias + "_Work53", false));
						return new WorkflowJobGroupToWorkflowJobTypeAssignmentRelation(RelationList, OrmAlias + "_Work53");
					}
				}
			}

			public partial class WorkOrderRelation : DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Like the other constructors, it keeps the caller's list itself, so every step
				/// from a WorkOrder node adds to one shared path.
				/// </summary>
				internal WorkOrderRelation(ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public WorkOrderColumns Columns
				{
					get
					{
						return new WorkOrderColumns(RelationList, OrmAlias);
					}
				}
				/// <summary>
				/// Joins BatchedMaterialListDetail rows whose WorkOrderID matches this work order.
				/// From "O" the alias is "O_Batc3".
				/// </summary>
				public BatchedMaterialListDetailRelation BatchedMaterialListDetail
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("WorkOrder", "WorkOrderID", "BatchedMaterialListDetail", "WorkOrderID", OrmAlias, OrmAlias + "_Batc3", false));
						return new BatchedMaterialListDetailRelation(RelationList, OrmAlias + "_Batc3");
					}
				}
				/// <summary>
				/// Keyed on WorkOrderID like the step above. From "O" the alias is "O_Cart6", so
				/// both children can be joined from one WorkOrder node without an alias clash.
				/// </summary>
				public CartRelation Cart
				{
					get
					{
						RelationList.Add(new DataManagerBase.Relation("WorkOrder", "WorkOrderID", "Cart", "WorkOrderID", OrmAlias, OrmAlias + "_Cart6", false));
						return new CartRelation(RelationList, OrmAlias + "_Cart6");
					}
				}
			}

		}
	}
}
