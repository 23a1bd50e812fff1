/*
 * Builds lists of column references for OrmLib joins. Each nested class stands for one table, and
 * each property read adds one Relation to the shared RelationList. That Relation holds the table
 * string, a column string, two empty strings and the wrapper's alias twice, and the getter then
 * returns the same object. The constructors keep the caller's ArrayList itself rather than a copy,
 * so every wrapper built on one list writes into it, and the order of property reads becomes the
 * order of entries. Since every getter's static return type is JoinPathRelation, the chained
 * result no longer exposes the wrapper's own column properties.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.CompilerServices;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// This class can be used to avoid typos when you join two or more tables
	/// using the <see cref="OrmLib.DataManagerBase.AddNew(Type, JoinPath)"/> or 
	/// <see cref="OrmLib.DataManagerBase.Get(Type, JoinPath)"/> methods.
	/// </summary>
	public partial class JoinPath 
	{
		#region Embedded classes

		public partial class _
		{	
			#region Embedded classes

			public partial class ProjectColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Reading this property is a write. It appends
				/// Relation("Project","LastMaintDate","","",alias,alias) to RelationList and
				/// returns this object. With alias "p" and an empty list, one read leaves one entry
				/// ending in "p","p", and a second read adds an equal second entry, so debugger or
				/// logging reads of the property also change the list.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","LastMaintDate",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Only the second string changes from one getter to the next. The object handed
				/// back is still this ProjectColumns instance, but typed as JoinPathRelation, so
				/// reading Status after LastMaintDate needs the original reference, not the
				/// returned one.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Status
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","Status",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// One read of Notes adds exactly one entry; nothing here looks for an earlier
				/// entry with the same table and column, so duplicates are kept in the order they
				/// were read.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Notes
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","Notes",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// The column string is written out as the literal "Version", not taken from the
				/// member, so renaming this property leaves the relation pointing at the same
				/// column.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Version
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Project","Version",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Column wrapper for the ProjectGrouping table. Each getter below appends one Relation
			/// with "ProjectGrouping" as the first string and its own column as the second, always
			/// under the alias given to the constructor.
			/// </summary>
			public class ProjectGroupingColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Stores the caller's list reference and alias in the inherited RelationList and
				/// OrmAlias without copying or checking either. Another wrapper built with the same
				/// list adds to the same sequence, interleaved in read order.
				/// </summary>
				internal ProjectGroupingColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				/// <summary>
				/// Worked example: with alias "pg" and an empty list, reading Uid leaves Count at 1
				/// with Relation("ProjectGrouping","Uid","","","pg","pg"), and the getter returns
				/// this same wrapper.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Uid
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Uid",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Like the other getters, IsDelete adds a reference to the column only; it does
				/// not read or filter by the column's value.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation IsDelete
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","IsDelete",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation CreationDateTime
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","CreationDateTime",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// OwnerID passes this.OrmAlias into both alias slots, so the relation names one
				/// column of one aliased table rather than a link between two aliases.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation OwnerID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","OwnerID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastModifiedTime
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","LastModifiedTime",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation IsMoveable
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","IsMoveable",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation IsRoot
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","IsRoot",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ImageIndex
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","ImageIndex",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation SelectedImageIndex
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","SelectedImageIndex",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// ParentID and ChildID are separate entries on the same alias. Reading ParentID
				/// then ChildID gives two relations in that order, and reversing the reads reverses
				/// the entries.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation ParentID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","ParentID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ChildID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","ChildID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Sort adds the column named "Sort" under "ProjectGrouping"; the position of the
				/// entry in RelationList depends only on when this getter is read relative to
				/// others on the same list.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Sort
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Sort",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation SName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","SName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation FullName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","FullName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Project and ProjectGrouping both expose Version; the first string keeps them
				/// apart, so the same column text under a different table string yields a different
				/// relation.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Version
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGrouping","Version",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for ProjectGroupingSeq with two columns. ProjectSeqColumns,
			/// SessionSeqColumns and SiteSeqColumns below have the same two properties and differ
			/// only in the table string each Relation carries.
			/// </summary>
			public class ProjectGroupingSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Same wiring as every other constructor here: the list and alias go into the base
				/// members as given, and the constructor is internal, so only code in this assembly
				/// can create the wrapper.
				/// </summary>
				internal ProjectGroupingSeqColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				/// <summary>
				/// The lower-case member name and the column string "sequence" are the same text;
				/// the relation carries the string from this getter, so changing either one alone
				/// makes them differ.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGroupingSeq","sequence",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// DummyName appends ("ProjectGroupingSeq","DummyName") under the stored alias; one
				/// entry per read, returned object unchanged.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectGroupingSeq","DummyName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the ProjectSeq table, parallel to ProjectGroupingSeqColumns; choosing
			/// this class instead changes only the first string of each relation from
			/// "ProjectGroupingSeq" to "ProjectSeq".
			/// </summary>
			public class ProjectSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// Keeps the passed list itself, so entries added through this wrapper land in the
				/// caller's list and are visible through any other holder of it.
				/// </summary>
				internal ProjectSeqColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						// Example: alias "ps" gives
						// Relation("ProjectSeq","sequence","","","ps","ps") appended after
						// whatever the list already holds.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectSeq","sequence",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("ProjectSeq","DummyName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the Role table with two columns, RoleID and RoleName, both under the
			/// constructor's alias.
			/// </summary>
			public class RoleColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal RoleColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				/// <summary>
				/// RoleID here yields the table string "Role", while
				/// UserRoleAssignmentColumns.RoleID yields "UserRoleAssignment"; which wrapper is
				/// read decides which table the relation names.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation RoleID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation RoleName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Role","RoleName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for SessionSeq, with the same two columns as the other sequence wrappers and
			/// the table string "SessionSeq".
			/// </summary>
			public class SessionSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal SessionSeqColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						// Appends ("SessionSeq","sequence") under the stored alias and returns
						// this for chaining through the base type.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("SessionSeq","sequence",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("SessionSeq","DummyName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the Site table; its eleven getters each add one Site column, and reading
			/// several of them on one instance appends them in read order under one alias.
			/// </summary>
			public class SiteColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal SiteColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation SiteID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Site's ProjectID column is referenced by its own string here; the relation
				/// records only that Site column and alias, pairing it with nothing in the Project
				/// wrapper.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation ProjectID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","ProjectID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation SiteName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","SiteName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Creator
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","Creator",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation CreationDateTime
				{
					get
					{
						// CreationDateTime also exists on ProjectGroupingColumns; the same column
						// string with table string "Site" makes a distinct entry.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","CreationDateTime",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation CompletionDateTime
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","CompletionDateTime",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastMaintUser
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","LastMaintUser",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
				{
					get
					{
						// LastMaintDate appears on both ProjectColumns and SiteColumns; only the
						// first string, "Site" here, separates the two relations.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","LastMaintDate",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Status
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","Status",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Notes
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","Notes",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Version
				{
					get
					{
						// Version on Site adds ("Site","Version"); like every getter, a second
						// read of it adds a second identical entry.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Site","Version",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for SiteSeq, the fourth of the two-column sequence wrappers, distinguished
			/// only by the table string "SiteSeq".
			/// </summary>
			public class SiteSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal SiteSeqColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation sequence
				{
					get
					{
						// Reading sequence appends ("SiteSeq","sequence","","",alias,alias) and
						// returns this wrapper typed as JoinPathRelation.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("SiteSeq","sequence",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation DummyName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("SiteSeq","DummyName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the State table; one of its properties uses a member name that differs
			/// from the column string it adds.
			/// </summary>
			public class StateColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal StateColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation StateID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("State","StateID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// The member is PropertyState but the column string is "State", the same text as
				/// the table string; the relation uses the string, so callers must read
				/// PropertyState to reference that column.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation PropertyState
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("State","State",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation SortOrder
				{
					get
					{
						// SortOrder appears on both StateColumns and StatusColumns; the table
						// string, "State" here, tells the two entries apart.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("State","SortOrder",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the Status table, laid out like StateColumns with an ID, a renamed value
			/// property and SortOrder.
			/// </summary>
			public class StatusColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal StatusColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation StatusID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Status","StatusID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// PropertyStatus adds the column string "Status" under the table string "Status";
				/// the member name itself is never passed into the relation.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation PropertyStatus
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Status","Status",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Example: alias "st" and a list already holding two entries give Count 3, with
				/// the new last entry Relation("Status","SortOrder","","","st","st").
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation SortOrder
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Status","SortOrder",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the TJProduct table; every getter adds one TJProduct column under the
			/// stored alias and returns this.
			/// </summary>
			public class TJProductColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal TJProductColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				/// <summary>
				/// TJProductItemColumns also has ProductID; the table string, "TJProduct" here, is
				/// what keeps the two relations distinct in a shared list.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation ProductID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation RootProductID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","RootProductID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductLabel
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductLabel",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Series
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","Series",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductSKU
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductSKU",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductGroupingID
				{
					get
					{
						// ProductGroupingID only adds this TJProduct column reference; the
						// relation does not point at ProjectGroupingColumns or any other wrapper.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductGroupingID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductWeight
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductWeight",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductDepth
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","ProductDepth",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastMaintUser
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","LastMaintUser",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastMaintDateTime
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","LastMaintDateTime",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Width is the last TJProduct column here; as elsewhere, only the column string
				/// differs from the other getters in this class.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation Width
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProduct","Width",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the TJProductItem table; several of its columns share names with columns
			/// in other wrappers and are told apart only by the first string.
			/// </summary>
			public class TJProductItemColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal TJProductItemColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation ProductItemID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductItemID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Adds ("TJProductItem","ProductID"). Placing TJProduct and TJProductItem wrappers
				/// on one list with different aliases gives each ProductID entry its own alias.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation ProductID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","ProductID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation IsSelected
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","IsSelected",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation InStock
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","InStock",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Allocated
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","Allocated",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation TargetLevel
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","TargetLevel",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation OrderTo
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","OrderTo",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Length
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","Length",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// UnitOfMeasureColumns.UnitOfMeasureID adds the same column string with table
				/// string "UnitOfMeasure"; this one records the TJProductItem column.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation UnitOfMeasureID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","UnitOfMeasureID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation PrecisionID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","PrecisionID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Location
				{
					get
					{
						// Location appends ("TJProductItem","Location") under the stored alias; a
						// read with an empty list yields Count 1.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","Location",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Version
				{
					get
					{
						// Version on TJProductItem adds one entry per read, with alias taken from
						// OrmAlias at the moment of the read.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("TJProductItem","Version",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the UnitOfMeasure table with two columns, its ID and UOMDescription.
			/// </summary>
			public class UnitOfMeasureColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal UnitOfMeasureColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation UnitOfMeasureID
				{
					get
					{
						// Example: alias "u" gives
						// Relation("UnitOfMeasure","UnitOfMeasureID","","","u","u"); the
						// TJProductItem getter of the same name would put "TJProductItem" first
						// instead.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UnitOfMeasureID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation UOMDescription
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UnitOfMeasure","UOMDescription",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the User table; its eight getters each append one User column under the
			/// constructor's alias.
			/// </summary>
			public class UserColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal UserColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserID
				{
					get
					{
						// UserID here carries table string "User"; the assignment wrappers further
						// down add their own UserID columns under their own table strings.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","UserName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Password
				{
					get
					{
						// Password adds only a reference naming the column; no column value passes
						// through this getter.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","Password",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation IsActive
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","IsActive",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation FirstName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","FirstName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation LastName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","LastName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation DisplayName
				{
					get
					{
						// DisplayName, FirstName and LastName are separate entries; reading all
						// three appends three relations in the order read.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","DisplayName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation Initials
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("User","Initials",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the UserPermissionGroupAssignment table with its ID, UserID and
			/// PermissionGroupID columns.
			/// </summary>
			public class UserPermissionGroupAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal UserPermissionGroupAssignmentColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserPermissionGroupAssignmentID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserPermissionGroupAssignment","UserPermissionGroupAssignmentID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserID
				{
					get
					{
						// This UserID entry uses table string "UserPermissionGroupAssignment", so
						// it differs from UserColumns.UserID and UserRoleAssignmentColumns.UserID
						// even on the same alias.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserPermissionGroupAssignment","UserID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation PermissionGroupID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserPermissionGroupAssignment","PermissionGroupID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the UserRoleAssignment table, with its key, UserID, RoleID and the
			/// Permission columns.
			/// </summary>
			public class UserRoleAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal UserRoleAssignmentColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserRoleAssignmentID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","UserRoleAssignmentID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation UserID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","UserID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation RoleID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","RoleID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				/// <summary>
				/// Each Permission getter adds an independent relation. Reading PermissionRead and
				/// PermissionDelete on one wrapper appends two entries in read order, both under
				/// the same alias.
				/// </summary>
				public OrmLib.DataManagerBase.JoinPathRelation PermissionRead
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","PermissionRead",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation PermissionCreate
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","PermissionCreate",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation PersmissionUpdate
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","PersmissionUpdate",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation PermissionDelete
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("UserRoleAssignment","PermissionDelete",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the Workflow table with WorkflowID and WorkflowDescription.
			/// </summary>
			public class WorkflowColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal WorkflowColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowID
				{
					get
					{
						// Example: alias "w" and an empty list give one entry,
						// Relation("Workflow","WorkflowID","","","w","w").
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowDescription
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("Workflow","WorkflowDescription",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for the WorkflowJobGroup table with its ID and name columns.
			/// </summary>
			public class WorkflowJobGroupColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobGroupColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupID
				{
					get
					{
						// WorkflowJobGroupID exists on three wrappers here; this one records it
						// with table string "WorkflowJobGroup".
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupName
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroup","WorkflowJobGroupName",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			/// <summary>
			/// Wrapper for WorkflowJobGroupToJobLocationAssignment, holding its own key plus
			/// WorkflowJobGroupID and JobLocationID columns.
			/// </summary>
			public class WorkflowJobGroupToJobLocationAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				internal WorkflowJobGroupToJobLocationAssignmentColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupToJobLocationAssignmentID
				{
					get
					{
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupToJobLocationAssignmentID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupID
				{
					get
					{
						// Same column string as WorkflowJobGroupColumns.WorkflowJobGroupID but a
						// different first string, so the two appear as separate relations in a
						// shared list.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","WorkflowJobGroupID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

				public OrmLib.DataManagerBase.JoinPathRelation JobLocationID
				{
					get
					{
						// JobLocationID adds only this assignment table's column; no wrapper for a
						// job location table is declared here.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToJobLocationAssignment","JobLocationID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}

			public partial class WorkflowJobGroupToWorkflowJobTypeAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
			{
				/// <summary>
				/// This class is declared partial; the constructor wires the caller's list and
				/// alias into the base members exactly as the others do, without copying or
				/// checking them.
				/// </summary>
				internal WorkflowJobGroupToWorkflowJobTypeAssignmentColumns(System.Collections.ArrayList relationList, string alias)
				{
					this.RelationList = relationList;
					this.OrmAlias = alias;
				}

				public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupToWorkflowJobTypeAssignmentID
				{
					get
					{
						// Appends a relation whose table string and column string both name
						// WorkflowJobGroupToWorkflowJobTypeAssignment, differing by the ID suffix,
						// then returns this for chaining through the base type.
						this.RelationList.Add(new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment","WorkflowJobGroupToWorkflowJobTypeAssignmentID",string.Empty,string.Empty,this.OrmAlias,this.OrmAlias));
						return this;
					}
				}

			}
			#endregion
		}
		#endregion
	}
}
