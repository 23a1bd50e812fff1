/*
 * Builds, one column at a time, a list of OrmLib relations that name table columns for a join
 * path, covering the WorkflowJobGroupToWorkflowJobTypeAssignment, WorkflowJobType, WorkOrder and
 * WorkOrderSeq tables. Each nested class holds a RelationList and an OrmAlias. Each column
 * property, when read, appends a Relation and returns the same object. That Relation carries the
 * table name, the column name, two empty strings, and the alias in both alias slots. The internal
 * constructors store the caller's list rather than a new one, so the appends land in a list the
 * creating code also holds. Reading a property therefore has an effect: each read adds one more
 * entry, and two reads of the same column add two.
 */
namespace MimeRia.Infrastructure.JalriTo
{
    public partial class JoinPath
    {
        #region _
        public partial class _
        {
            public partial class WorkflowJobGroupToWorkflowJobTypeAssignmentColumns : OrmLib.DataManagerBase.JoinPathRelation
            {
                /// <summary>
                /// RelationList and OrmAlias come from the JoinPathRelation base, so RelationList
                /// must be set before this getter runs; a null list makes the Add throw.
                /// </summary>
                public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobGroupID
                {
                    get
                    {
                        // The same OrmAlias goes into both alias positions and the two middle
                        // arguments are empty strings, the pattern every column property in this
                        // file follows.
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobGroupID", "", "", OrmAlias, OrmAlias)));
                        // Returning this keeps the caller working on the same relation list, but
                        // the result is typed as the base JoinPathRelation, so the table-specific
                        // properties declared here are not reachable on it without a cast.
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobTypeID
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowJobTypeID", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkflowID
                {
                    get
                    {
                        // Example: if RelationList already holds the WorkflowJobGroupID relation,
                        // reading WorkflowID brings it to two entries, kept in read order.
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkflowJobGroupToWorkflowJobTypeAssignment", "WorkflowID", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }
            }

            public class WorkflowJobTypeColumns : OrmLib.DataManagerBase.JoinPathRelation
            {
                /// <summary>
                /// Internal, so these column objects are created only from within this assembly, by
                /// code that hands over the list and alias to share.
                /// </summary>
                internal WorkflowJobTypeColumns(System.Collections.ArrayList relationList, string alias)
                {
                    // The list is stored, not copied, so relations added here show up in the
                    // caller's list and in any other column object given the same list.
                    RelationList = relationList;
                    // This alias is stamped onto every relation this object adds.
                    OrmAlias = alias;
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobTypeID
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkflowJobType", "WorkflowJobTypeID", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkflowJobTypeName
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkflowJobType", "WorkflowJobTypeName", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }
            }

            public class WorkOrderColumns : OrmLib.DataManagerBase.JoinPathRelation
            {
                internal WorkOrderColumns(System.Collections.ArrayList relationList, string alias)
                {
                    // As in the other constructors, relationList is kept as given, so a null
                    // argument surfaces only later, when a column property calls Add on it.
                    RelationList = relationList;
                    OrmAlias = alias;
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkOrderID
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "WorkOrderID", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation ProductionRunID
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "ProductionRunID", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation WorkOrderName
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "WorkOrderName", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation Creator
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "Creator", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation CreationDateTime
                {
                    get
                    {
                        // Example: on an object built with alias "wo", reading CreationDateTime
                        // appends Relation("WorkOrder", "CreationDateTime", "", "", "wo", "wo").
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "CreationDateTime", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation ProductionDateTime
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "ProductionDateTime", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation DeliveryDateTime
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "DeliveryDateTime", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation LastMaintUser
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "LastMaintUser", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation LastMaintDate
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "LastMaintDate", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation Status
                {
                    get
                    {
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrder", "Status", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }
            }

            public class WorkOrderSeqColumns : OrmLib.DataManagerBase.JoinPathRelation
            {
                internal WorkOrderSeqColumns(System.Collections.ArrayList relationList, string alias)
                {
                    RelationList = relationList;
                    OrmAlias = alias;
                }

                public OrmLib.DataManagerBase.JoinPathRelation sequence
                {
                    get
                    {
                        // The string, not the property name, is what goes into the relation, so
                        // renaming the property would still record the column as "sequence".
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrderSeq", "sequence", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }

                public OrmLib.DataManagerBase.JoinPathRelation DummyName
                {
                    get
                    {
                        // Reading DummyName after sequence leaves two WorkOrderSeq entries in the
                        // list, both with this object's alias, in that order.
                        RelationList.Add((new OrmLib.DataManagerBase.Relation("WorkOrderSeq", "DummyName", "", "", OrmAlias, OrmAlias)));
                        return this;
                    }
                }
            }
        }
        #endregion
    }
}
