/*
 * Defines a serializable data holder for one step of a workflow: the process and process group it
 * uses, its duration, the integer IDs it lists as predecessors and successors, and the status it
 * starts in. A typed collection class groups several of these entities.
 */
using System;
using System.Collections.Generic;
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    #region Run Time Class

    /// <summary>
    /// Marks the entity as serializable, so its fields, including the referenced process, group and
    /// ID lists, are serialized with it.
    /// </summary>
    [Serializable]
    public class WorkflowProcess : bribeLioBusinessEntityBase
    {
        #region Attributes

        private System.Int32 workflowProcessID;
        private ProcessGroup processGroup;
        private Process process;
        private System.Double processDuration;
        /// <summary>
        /// The constructor does not create either ID list, so both stay null until a caller assigns
        /// one. The properties return and store the list reference itself, so changes made through
        /// a returned list show up in this entity.
        /// </summary>
        private System.Collections.Generic.List<System.Int32> predecessorIDs;
        private System.Collections.Generic.List<System.Int32> successorIDs;
        private ProcessStatus startingStatus;

        #endregion

        #region Properties

        public ProcessStatus StartingStatus
        {
            get
            {
                return startingStatus;
            }
            set
            {
                startingStatus = value;
            }
        }
        public List<int> SuccessorIDs
        {
            get
            {
                return successorIDs;
            }
            set
            {
                successorIDs = value;
            }
        }
        public List<int> PredecessorIDs
        {
            get
            {
                return predecessorIDs;
            }
            set
            {
                predecessorIDs = value;
            }
        }
        public Double ProcessDuration
        {
            get
            {
                return processDuration;
            }
            set
            {
                processDuration = value;
            }
        }
        public Process Process
        {
            get
            {
                return process;
            }
            set
            {
                process = value;
            }
        }
        public ProcessGroup ProcessGroup
        {
            get
            {
                return processGroup;
            }
            set
            {
                processGroup = value;
            }
        }
        public System.Int32 WorkflowProcessID
        {
            get
            {
                return this.workflowProcessID;
            }
            set
            {
                this.workflowProcessID = value;
            }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Leaves every field at its default: ID 0, duration 0.0, StartingStatus at the default of
        /// its type, and the process, group and both ID lists null.
        /// </summary>
        public WorkflowProcess()
        {
        }

        #endregion
    }

    #endregion

    #region Collection Class

    /// <summary>
    /// Adds no members; its element type is fixed to WorkflowProcess through the generic base
    /// class.
    /// </summary>
    [Serializable]
    public class WorkflowProcessCollection:bribeLioCollectionBase<WorkflowProcess>
    {
    }

    #endregion

}
