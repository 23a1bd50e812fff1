/*
 * Static helpers for a data layer built on an OrmLib DataManager. They parse and split strings,
 * hand out primary keys from sequence stored procedures, look up workflow, job, product, user and
 * lock records, and rebuild the per-job concrete process graph from workflow templates. Most
 * lookups follow one pattern: clear the DataManager's QueryCriteria, add exact-match conditions,
 * then call a typed Get method. Changes made through a passed-in DataManager are committed by the
 * caller, except in UpdateJobState and ReleaseLocksofCurrentSession, which open their own
 * DataManager and commit. User and session identity travel on Thread.CurrentPrincipal as the name
 * "uid|session", written by SetUserId and read back by both GetUserId overloads.
 */
using System;
using System.Data.SqlTypes;
using System.IO;
using System.Collections.Generic;
using System.Xml;
using System.Data;
using System.Globalization;
using System.Threading;
using System.Security.Principal;
using System.Collections;
using System.Security.Cryptography;
using System.Security.Permissions;
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Data.SqlClient;
using OrmLib;
using SqlTypes=System.Data.SqlTypes;


namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// Holds no instance state, since every member is static, const or extern static; callers share
    /// state only through the DataManager they pass in and the thread principal.
    /// </summary>
    public class Util
    {
        public const string PIECE_FUNCTION_JOB = "job";  
        public const string PIECE_FUNCTION_PREPULL = "prepull";

        public const string State_Init="Init";
        public const string State_Edit = "Edit";
        public const string State_Batch = "Batch";
        public const string State_Produce = "Produce";

        // locks
        public const string lock_Job = "job";
        public const string lock_site = "site";
        public const string lock_Project = "project";
        public const string lock_Inventory = "inventory";
        public const string lock_ProjectGrouping = "ProjectGrouping";

        public const string defaultWorkflowGroupName = "Floor";
        public const string defaultWorkflowTypeName = "Estimated Job Pack";
        public const string defaultJobLocationName = "First Floor";

        private const int NERR_Success = 0; // The operation completed successfully.
        /// <summary>
        /// The NERR_ codes are offsets from this base, so NERR_NameNotFound is 2100 + 173 = 2273
        /// and NERR_NetworkError is 2100 + 36 = 2136.
        /// </summary>
        private const int NERR_BASE = 2100;
        private const int NERR_NameNotFound = (NERR_BASE + 173); // The message alias could not be found on the network.
        private const int NERR_NetworkError = (NERR_BASE + 36); // A general failure occurred.
        private const int ERROR_ACCESS_DENIED = 5; // The user does not have access to the requested information.
        private const int ERROR_INVALID_PARAMETER = 87; // The parameter is incorrect.
        private const int ERROR_NOT_SUPPORTED = 50; // The request is not supported.



        /// <summary>
        /// Native message send from netapi32; every string is marshaled as a UTF-16 pointer, so
        /// buflen is a byte count, two per character.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("netapi32.dll")]
        public extern static int NetMessageBufferSend(
            [MarshalAs(UnmanagedType.LPWStr)]  string servername,
            [MarshalAs(UnmanagedType.LPWStr)]  string msgname,
            [MarshalAs(UnmanagedType.LPWStr)]  string fromname,
            [MarshalAs(UnmanagedType.LPWStr)]  string buf,
            int buflen);

        /// <summary>
        /// True when val parses as a double under the given styles and the current culture's
        /// separators; the parsed value is thrown away.
        /// </summary>
        public static bool isNumeric(string val, System.Globalization.NumberStyles NumberStyle)
        {
            Double result;
            return Double.TryParse(val, NumberStyle,
                System.Globalization.CultureInfo.CurrentCulture, out result);
        }

        /// <summary>
        /// Uses NumberStyles.Integer, which allows surrounding whitespace and a leading sign but no
        /// decimal point or group separator, so " -42 " passes while "1.5" and "1,000" fail.
        /// </summary>
        public static bool isNumeric(string val)
        {
            Double result;
            return Double.TryParse(val, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.CurrentCulture, out result);
        }
        /// <summary>
        /// Accepts any string made only of '-' and Char.IsNumber characters, with no check on where
        /// the sign sits; "-12" passes and "1.5" fails on the '.'.
        /// </summary>
        public static bool isInteger(string val)
        {
            if(val == null)
            {
                return false;
            }
            char[] cs=val.ToCharArray();
            foreach(char c in cs)
            {
                // Char.IsNumber also counts non-ASCII numeric characters, so the test is wider
                // than 0-9.
                if(c!='-' && !Char.IsNumber(c))
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Returns the text after the last separator, e.g. "a.b.c" with '.' gives "c"; null comes
        /// back as null.
        /// </summary>
        public static string GetSuffix(string source, char separate)
        {
            if(source == null)
            {
                return source;
            }
            // A trailing separator would leave an empty suffix, so the whole source is returned
            // instead, e.g. "a.b." stays "a.b.".
            if(source.EndsWith(separate.ToString()))
            {
                return source;
            }
            int index=source.LastIndexOf(separate);
            if(index == -1)
            {
                return source;
            }
            // Length - index - 1 is the count of characters after the separator: for "a.b.c",
            // index 3 gives Substring(4, 1), which is "c".
            return source.Substring(index+1,(source.Length-index-1));
        }

        /// <summary>
        /// Returns the text before the last separator, e.g. "a.b.c" with '.' gives "a.b"; with no
        /// separator, or null, the source is returned unchanged.
        /// </summary>
        public static string GetPrefix(string source, char separate)
        {
            if(source == null)
            {
                return source;
            }
            int index=source.LastIndexOf(separate);
            if(index == -1)
            {
                return source;
            }
            return source.Substring(0,index);
        }

        /// <summary>
        /// if prefix is integer return ""
        /// </summary>
        public static string GetNumericPrefix(string source, char separate)
        {
            // Null passes through, and a source with no separator is returned whole.
            if (source == null)
            {
                return source;
            }
            int index = source.LastIndexOf(separate);
            if (index == -1)
            {
                return source;
            }

            // Text before the last separator; "Floor.3" with '.' gives "Floor", while "12.3" gives
            // "12", which isInteger accepts, so "" is returned.
            string prefix = source.Substring(0, index);
            if (isInteger(prefix))
                return "";

            return prefix;
         }



        /// <summary>
        /// get a unique project ID fromm database
        /// </summary>
        /// <returns>a unique project ID</returns>
        public static int GetPKForProject(DataManager dbManager)
        {
            // Each GetPKFor method works the same way: it runs its named sequence procedure
            // through ExecSP and returns the @ID output value, so every call asks the database for
            // a new key.
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_projectsequence", dbManager);
         
        }

        /// <summary>
        /// get a unique Site ID from database
        /// </summary>
        /// <returns>a unique Site ID</returns>
        public static int GetPKForSite(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_sitesequence", dbManager);
        }

        /// <summary>
        /// get a unique MaterialList ID from database
        /// </summary>
        /// <returns>a unique MaterialList ID</returns>
        public static int GetPKForMaterialList(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_materiallistsequence", dbManager);
        }

        /// <summary>
        /// get a unique MaterialListDetail ID from database
        /// </summary>
        /// <returns>a unique MaterialListDetails ID</returns>
        public static int GetPKForMaterialDetail(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_materiallistDetailsequence", dbManager);
        }

        /// <summary>
        /// get a unique CuttingOperation ID from database
        /// </summary>
        /// <returns>a unique CuttingOperation ID</returns>
        public static int GetPKForCuttingOperation(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_CutOperationSequence", dbManager);
        }


        /// <summary>
        /// get a unique markingOperation ID from database
        /// </summary>
        /// <returns>a unique markingOperation ID</returns>
        public static int GetPKFormarkingOperation(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_MarkOperationSequence", dbManager);
        }

        /// <summary>
        /// Same sequence pattern as above, for ProjectGrouping keys.
        /// </summary>
        public static int GetPKForProjectGrouping(DataManager dbManager)
        {
            int db_uid = 0;
            return ExecSP(ref db_uid, "usp_projectgroupingsequence", dbManager);
        }

        public static WorkflowJobType GetWorkflowJobType(DataManager dbManager, string typeName)
        {
            // Criteria are cleared first so that only the condition added below applies to this
            // query on the shared dbManager.
            dbManager.QueryCriteria.Clear();
            dbManager.QueryCriteria.And(JoinPath.WorkflowJobType.Columns.WorkflowJobTypeName, typeName, MatchType.Exact);
            return dbManager.GetWorkflowJobType();
        }

        public static JobLocation GetJobLocation(DataManager dbManager, string locationName)
        {
            dbManager.QueryCriteria.Clear();
            dbManager.QueryCriteria.And(JoinPath.JobLocation.Columns.JobLocationName, locationName, MatchType.Exact);
            return dbManager.GetJobLocation();
        }

        public static WorkflowJobGroupToWorkflowJobTypeAssignment GetWorkflowJobGroupToWorkflowJobTypeAssignmentByName(DataManager dbManager, string groupName, string typeName)
        {
            dbManager.QueryCriteria.Clear();
            // Both names are matched exactly through the joined group and type tables, so the
            // result is the assignment linking that group to that type.
            dbManager.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.Columns.WorkflowJobGroupName, groupName, MatchType.Exact);
            dbManager.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.Columns.WorkflowJobTypeName, typeName, MatchType.Exact);
            return dbManager.GetWorkflowJobGroupToWorkflowJobTypeAssignment();
        }

        public static WorkflowJobGroupToJobLocationAssignment GetWorkflowJobGroupToJobLocationAssignmentByName (DataManager dbManager, string groupName, string loationName)
        {
            dbManager.QueryCriteria.Clear();
            dbManager.QueryCriteria.And(JoinPath.WorkflowJobGroupToJobLocationAssignment.WorkflowJobGroup.Columns.WorkflowJobGroupName, groupName, MatchType.Exact);
            dbManager.QueryCriteria.And(JoinPath.WorkflowJobGroupToJobLocationAssignment.JobLocation.Columns.JobLocationName, loationName, MatchType.Exact);
            return dbManager.GetWorkflowJobGroupToJobLocationAssignment();
        }

        /// <summary>
        /// execute stored procedure
        /// </summary>
        /// <param name="ID">the id</param>
        /// <param name="spName">the procedure name</param>
        /// <returns>the id</returns>
        private static int ExecSP(ref int ID, string spName, DataManager dbManager)
        {
            // Builds a one-element parameter array, because ExecuteProcedure takes a
            // SqlParameter[].
            ArrayList parameters = new ArrayList();
            SqlParameter param = new SqlParameter("@ID", ID);
            // Case-insensitive Enum.Parse turns "int" into SqlDbType.Int.
            param.SqlDbType = (SqlDbType)Enum.Parse(typeof(SqlDbType), "int", true);
            // As an output parameter, the starting value of ID is not what comes back; the
            // procedure fills @ID and the caller's ref variable is left as it was.
            param.Direction = ParameterDirection.Output;
            parameters.Add(param);
            dbManager.ExecuteProcedure(spName, (SqlParameter[])parameters.ToArray(typeof(SqlParameter)));
            // The unboxing cast throws if the procedure leaves @ID as DBNull.
            return (int)param.Value;
        }
       
        /// <summary>
        /// get projectgrouping id by uid
        /// </summary>
        public static int GetID(DataManager dm, int uid)
        {
            // Looks up the ProjectGrouping whose Uid equals uid and returns its ChildID.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, uid, MatchType.Exact);
            ProjectGrouping pg = dm.GetProjectGrouping();
            // -1 signals that no grouping matched the uid.
            if (pg == null)
            {
                return -1;
            }
            return (int)pg.ChildID;
        }

        /// <summary>
        /// Matches pId against the Uid column, the same key GetID uses, and returns that grouping's
        /// FullName.
        /// </summary>
        public static string GetFullNameByParentID(DataManager dm, int pId)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, pId, MatchType.Exact);
            ProjectGrouping pg = dm.GetProjectGrouping();
            return pg.FullName;
        }
        /// <summary>
        /// clone a xml node
        /// </summary>
        public static XmlNode CloneXmlNode(XmlNode orgNode)
        {
            // The copy is built in a fresh XmlDocument, so the returned node belongs to that
            // document and not to the original's owner document.
            XmlDocument xmlTempDoc = new XmlDocument();
            // With no resolver, LoadXml does not fetch external DTDs or entities named in the
            // markup.
            xmlTempDoc.XmlResolver = null;
            xmlTempDoc.LoadXml(orgNode.OuterXml);
            // orgNode must serialize to a well-formed document such as a single element, or
            // LoadXml throws; for an element, FirstChild is its copy.
            XmlNode tempNode = xmlTempDoc.FirstChild;

            return tempNode;
        }

        /// <summary>
        /// Fetches the WorkOrder whose WorkOrderID exactly equals woID.
        /// </summary>
        public static WorkOrder GetWorkorderByID(int woID, DataManager dm)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.WorkOrder.Columns.WorkOrderID, woID, MatchType.Exact);
            return dm.GetWorkOrder();
        }

        /// <summary>
        /// Fetches the TJProduct whose ProductID exactly equals proID.
        /// </summary>
        public static TJProduct GetTJProductByID(int proID, DataManager dm)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, proID, MatchType.Exact);
            return dm.GetTJProduct();
        }

        /// <summary>
        /// True when every character is numeric, e.g. "10452" passes and "A104" fails; an empty
        /// string also returns true.
        /// </summary>
        public static bool IsTJProduct(string productID)
        {
            char[] cs = productID.ToCharArray();
            foreach (char c in cs)
            {
                if (!Char.IsNumber(c))
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// get uid from current thread
        /// </summary>
        public static string GetUserId(out string sessionId)
        {
            // The principal name is expected in the "uid|session" form that SetUserId writes.
            string uid=Thread.CurrentPrincipal.Identity.Name;
            string[] uids=uid.Split('|');
            // Requires exactly one '|', so a name with no bar or more than one fails here with
            // ApplicationException.
            if(uids.Length!=2)
            {
                throw new ApplicationException("The uid is not in correct format in principal.");
            }
            // Both parts are trimmed, so "u1 | s9" yields user "u1" and session "s9".
            sessionId=uids[1].Trim();
            return uids[0].Trim();
        }

        /// <summary>
        /// Same parsing and format check as the overload above, but drops the session part.
        /// </summary>
        public static string GetUserId()
        {
            string uid=Thread.CurrentPrincipal.Identity.Name;
            string[] uids=uid.Split('|');
            if(uids.Length!=2)
            {
                throw new ApplicationException("The uid is not in correct format in principal.");
            }
            return uids[0].Trim();
        }

        /// <summary>
        /// Replaces the principal on the current thread only; a uid or sessionId containing '|'
        /// would make the GetUserId overloads throw later.
        /// </summary>
        public static void SetUserId(string uid, string sessionId)
        {
           IIdentity identity=new GenericIdentity(uid+"|"+sessionId);
           // The principal is created with an empty role list.
           IPrincipal principal=new GenericPrincipal(identity, new string[]{});
           Thread.CurrentPrincipal=principal;
        }

        /// <summary>
        /// Fetches the User whose UserID exactly equals uid.
        /// </summary>
        public static User GetUserById(string uid, DataManager dm)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.User.Columns.UserID, uid, MatchType.Exact);
            return dm.GetUser();
        }

        /// <summary>
        /// Fetches the ProcessStatus whose ProcessStatusID exactly equals processId.
        /// </summary>
        public static ProcessStatus GetProcessStatusById(string processId, DataManager dm)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessStatus.Columns.ProcessStatusID, processId, MatchType.Exact);
            return dm.GetProcessStatus(); 
        }
        /// <summary>
        /// Opens its own DataManager on conn, recomputes the State of each listed job and commits.
        /// </summary>
        public static void UpdateJobState(ArrayList jobIds, string conn)
        {
            DataManager dm = new DataManager(conn);
            // An empty list skips both the query and the commit.
            if (jobIds.Count > 0)
            {
                dm.QueryCriteria.Clear();
                // InList matching loads every MaterialList whose ID is in jobIds in one query.
                dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobIds, MatchType.InList);
                MaterialListCollection jobs = dm.GetMaterialListCollection();
                foreach (MaterialList job in jobs)
                {
                    // A job whose state procedure returns no table or no row keeps its current
                    // State.
                    DataSet dsState = StoredProcedures.usp_GetJobStateByID(job.MaterialListID);
                    if (dsState.Tables.Count > 0)
                        if (dsState.Tables[0].Rows.Count > 0)
                        {
                            string s = dsState.Tables[0].Rows[0][0].ToString();
                            // The first cell is parsed as a JobStatus name or number and stored
                            // back as the enum's name, e.g. a numeric cell becomes the matching
                            // name; a value that is not a JobStatus throws.
                            job.State = ((JobStatus)Enum.Parse(typeof(JobStatus), s)).ToString();
                        }
                }
                // A single commit persists all state changes made in the loop.
                dm.CommitAll();
            }
        }

        /// <summary>
        /// Looks up the group-to-location link by the two ID columns, as opposed to the ByName
        /// variant that joins on names.
        /// </summary>
        public static WorkflowJobGroupToJobLocationAssignment GetWorkflowJobGroupToJobLocationAssignment(DataManager dm, string groupId, string locationId)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToJobLocationAssignment.Columns.WorkflowJobGroupID, groupId, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToJobLocationAssignment.Columns.JobLocationID, locationId, MatchType.Exact);
            return dm.GetWorkflowJobGroupToJobLocationAssignment();
        }

        /// <summary>
        /// get default workflow by name
        /// </summary>
        public static WorkflowJobGroupToWorkflowJobTypeAssignment GetWorkflowAssignmentByName(DataManager dm, string groupName, string typeName)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessToWorkflowAssignment.Workflow.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroup.Columns.WorkflowJobGroupName, groupName);
            dm.QueryCriteria.And(JoinPath.ProcessToWorkflowAssignment.Workflow.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobType.Columns.WorkflowJobTypeName, typeName);
            dm.QueryCriteria.And(JoinPath.ProcessToWorkflowAssignment.Columns.IsActive, true);
            // The fetch paths load the process statuses, predecessor and successor links, process
            // groups and the workflow with its group-to-type assignments in the same call.
            ProcessToWorkflowAssignmentCollection pwfs = dm.GetProcessToWorkflowAssignmentCollection(FetchPath.ProcessToWorkflowAssignment.ProcessStatus,
                FetchPath.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessID,
                FetchPath.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID,
                FetchPath.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup,
                FetchPath.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process,
                FetchPath.ProcessToWorkflowAssignment.Workflow,
                FetchPath.ProcessToWorkflowAssignment.Workflow.WorkflowJobGroupToWorkflowJobTypeAssignment);
            if (pwfs != null && pwfs.Count > 0)
            {
                // Takes the first matching process assignment's workflow and that workflow's first
                // group-to-type assignment; null means no active match.
                return pwfs[0].Workflow.WorkflowJobGroupToWorkflowJobTypeAssignments[0];
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Looks up the group-to-type link by the two ID columns.
        /// </summary>
        public static WorkflowJobGroupToWorkflowJobTypeAssignment GetWorkflowJobGroupToWorkflowJobTypeAssignment(DataManager dm, string groupId, string typeId)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowJobTypeID, typeId, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Columns.WorkflowJobGroupID, groupId, MatchType.Exact);
            return dm.GetWorkflowJobGroupToWorkflowJobTypeAssignment();
        }

        /// <summary>
        /// Either updates the job's existing concrete process assignments in place or rebuilds them
        /// from workflow templates, choosing by the first entity's JobProcessId.
        /// </summary>
        public static void ModifyConcreteJobtToProcess(DataManager dm, List<ProcessEntity> processEntities, JobToWorkflowAssignment jwa)
        {
            if (processEntities.Count == 0)
            {
                return;
            }
            // A positive JobProcessId on the first entity is taken to mean the whole list refers
            // to existing concrete rows.
            if (processEntities[0].JobProcessId>0)
            {
                foreach (ProcessEntity pe in processEntities)
                {
                    // Each entity's JobProcessId selects the existing row whose status and start
                    // and end dates are overwritten; SqlDateTime throws for dates outside its
                    // range.
                    ConcreteJobToProcessAssignment cjp=jwa.ConcreteJobToProcessAssignments.FindByConcreteJobToProcessAssignmentID(pe.JobProcessId);
                    cjp.JobProcessStatusID=pe.StatusId;
                    cjp.JobProcessStartDate=new SqlDateTime(pe.StartDate);
                    cjp.JobProcessEndDate=new SqlDateTime(pe.EndDate);
                }
            }
            else
            {
                // Rebuild path: all existing concrete rows and their links are marked deleted
                // before new ones are created from the templates.
                DeleteConcretes(dm, jwa);
                Hashtable templateIdHash = new Hashtable();
                foreach (ProcessEntity p in processEntities)
                {
                    // Keys on TemplateId; Hashtable.Add throws if two entities share a template
                    // ID.
                    templateIdHash.Add(p.TemplateId, p);
                }
                dm.QueryCriteria.Clear();
                // Loads only active templates among the given IDs, so entities whose template is
                // inactive get no concrete row.
                dm.QueryCriteria.And(JoinPath.ProcessToWorkflowAssignment.Columns.ProcessToWorkflowAssignmentID, templateIdHash.Keys, MatchType.InList);
                dm.QueryCriteria.And(JoinPath.ProcessToWorkflowAssignment.Columns.IsActive, true, MatchType.Exact);
                ProcessToWorkflowAssignmentCollection pwfs = dm.GetProcessToWorkflowAssignmentCollection(
                    FetchPath.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_PredecessorProcessID,
                    FetchPath.ProcessToWorkflowAssignment.ProcessToProcessAssignment_by_SuccessorProcessID,
                    FetchPath.ProcessToWorkflowAssignment.ProcessStatus);
                Dictionary<int, ConcreteJobToProcessAssignment> hctPwf2Cjp = new Dictionary<int,ConcreteJobToProcessAssignment>();
                List<ProcessToProcessAssignment> ps = new List<ProcessToProcessAssignment>();
                List<int> hctPtp = new List<int>();
                foreach (ProcessToWorkflowAssignment pwf in pwfs)
                {
                    ProcessEntity pe = (ProcessEntity)templateIdHash[pwf.ProcessToWorkflowAssignmentID];
                    // One concrete row per template, taking its dates and status from the matching
                    // entity; the dictionary maps template ID to the new row for the linking pass.
                    ConcreteJobToProcessAssignment cjp = dm.NewConcreteJobToProcessAssignment(new SqlDateTime(pe.StartDate), new SqlDateTime(pe.EndDate), jwa, GetProcessStatusById(pe.StatusId.ToString(), dm), pwf);
                    hctPwf2Cjp.Add(pwf.ProcessToWorkflowAssignmentID, cjp);
                }
                // A template link shows up both as a successor link of one template and a
                // predecessor link of another, so hctPtp keeps each link ID once, e.g. link 7 from
                // A to B is added when A is visited and skipped at B.
                foreach (ProcessToWorkflowAssignment pwf in pwfs)
                {
                    ProcessToProcessAssignmentCollection pps = pwf.ProcessToProcessAssignment_by_PredecessorProcessIDs;
                    foreach (ProcessToProcessAssignment pp in pps)
                    {
                        if (!hctPtp.Contains(pp.ProcessToProcessAssignmentID))
                        {
                            ps.Add(pp);
                            hctPtp.Add(pp.ProcessToProcessAssignmentID);
                        }
                    }
                    ProcessToProcessAssignmentCollection spnn = pwf.ProcessToProcessAssignment_by_SuccessorProcessIDs;
                    foreach (ProcessToProcessAssignment sp in spnn)
                    {
                        if (!hctPtp.Contains(sp.ProcessToProcessAssignmentID))
                        {
                            ps.Add(sp);
                            hctPtp.Add(sp.ProcessToProcessAssignmentID);
                        }
                    }
                }
                // Each template link is copied to a concrete link between the concrete rows made
                // for its predecessor and successor.
                foreach (ProcessToProcessAssignment pp in ps)
                {
                    ProcessToWorkflowAssignment pre = pp.ProcessToWorkflowAssignment_by_PredecessorProcessID;
                    // Both ends must be among the templates loaded above, or the dictionary lookup
                    // throws KeyNotFoundException.
                    ConcreteJobToProcessAssignment cjpPre = hctPwf2Cjp[pre.ProcessToWorkflowAssignmentID];
                    ProcessToWorkflowAssignment suc = pp.ProcessToWorkflowAssignment_by_SuccessorProcessID;
                    ConcreteJobToProcessAssignment cjpSuc = hctPwf2Cjp[suc.ProcessToWorkflowAssignmentID];
                    dm.NewConcreteProcessToProcessAssignment(cjpPre, cjpSuc);
                }

            }            
        }

        /// <summary>
        /// Returns null unless XpertID parses as an int.
        /// </summary>
        public static ProductInfor GetProductInfor(string XpertID)
        {
            int id;
            // int.TryParse allows surrounding whitespace and a sign, so " 12" is accepted.
            if (int.TryParse(XpertID,out id))
            {
                ProductInfor proInfo = ProductInfor.GetInstance();
                DataSet ds = StoredProcedures.usp_GetProductInfor(id);
                // Column 0 of the first row fills RootProductID and column 1 fills ProductLabel on
                // the object from GetInstance.
                proInfo.RootProductID = ds.Tables[0].Rows[0][0].ToString();
                proInfo.ProductLabel = ds.Tables[0].Rows[0][1].ToString();
                return proInfo;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// FullName is a backslash-separated path whose last segment is SName; e.g. FullName
        /// "A\B\C", SName "C" and sname "D" give "A\B\D".
        /// </summary>
        public static void ReplaceFullName(string sname, ProjectGrouping pg)
        {
            // The old SName is read here, which is why SName is only overwritten at the end.
            int index = pg.FullName.LastIndexOf("\\" + pg.SName);
            if (index > -1)
            {
                pg.FullName = pg.FullName.Substring(0, index) + "\\" + sname;
            }
            // SName is updated even when the old segment was not found and FullName stayed the
            // same.
            pg.SName = sname;
        }

        /// <summary>
        /// Best-effort send to toHostName; the native return code is not checked and any exception
        /// is discarded.
        /// </summary>
        public static void NetSend(string toHostName, string fromHostName, string msg)
        {
            try
            {
                // A null server name makes the call run on the local machine; msg.Length * 2 is
                // the message size in UTF-16 bytes.
                int retVal = NetMessageBufferSend(null, toHostName, fromHostName, msg, msg.Length * 2);
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// release all the locks of current session
        /// </summary>
        public static void ReleaseLocksofCurrentSession()
        {
            string sessionId = string.Empty;
            string  userId = string.Empty;
            // Throws ApplicationException if the principal name is not in "uid|session" form.
            userId = GetUserId(out sessionId);
            
            // Uses its own DataManager on Config.Dsn, so the deletions commit apart from any
            // caller's pending work.
            DataManager dm = new DataManager(Config.Dsn);

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.Lock.Columns.UserID, userId);
            dm.QueryCriteria.And(JoinPath.Lock.Columns.SessionID, sessionId);

            LockCollection locks = dm.GetLockCollection();

            // Locks are copied into a separate list first, so the delete loop does not enumerate
            // the collection it may be changing.
            ArrayList objsDel = new ArrayList();
            foreach (Lock l in locks)
            {
                objsDel.Add(l);
            }
            if(objsDel.Count>0)
            {
                foreach (BusinessBase bb in objsDel)
                    bb.Delete();
            }
            // A failed commit is swallowed, so the locks may stay in the database with no error
            // reported to the caller.
            try
            {
                dm.CommitAll();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Creates a new JobToWorkflowAssignment for materialList and its group-to-type link; the
        /// caller commits.
        /// </summary>
        public static JobToWorkflowAssignment InsertJobToWorkflowAssignment(DataManager dbManager, MaterialList materialList, string groupId, string locationid, string typeid)
        {
            // The location link is looked up before the null-or-"0" check, so that lookup runs
            // even when it will not be used.
            WorkflowJobGroupToJobLocationAssignment wjg2jl = GetWorkflowJobGroupToJobLocationAssignment(dbManager, groupId, locationid);
            WorkflowJobGroupToWorkflowJobTypeAssignment wjg2wjt = GetWorkflowJobGroupToWorkflowJobTypeAssignment(dbManager, groupId, typeid);
           JobToWorkflowAssignment jw = dbManager.NewJobToWorkflowAssignment(materialList, wjg2wjt);
           // A null location or "0" means no location link. Otherwise the looked-up wjg2jl is
           // linked.
           if (locationid != null && locationid != "0")
           {
               jw.WorkflowJobGroupToJobLocationAssignment = wjg2jl;
           }
           return jw;
        }

        /// <summary>
        /// Loads the job's existing workflow assignment along with its location link, type link and
        /// all concrete process children.
        /// </summary>
        public static JobToWorkflowAssignment UpdateJobToWorkflowAssignment(DataManager dbManager,MaterialList materialList, string groupId, string LocationId, string typeId)
        {
            dbManager.QueryCriteria.Clear();
            // The query matches on the job ID alone, and the call returns a single assignment.
            dbManager.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobID, materialList.MaterialListID);
            JobToWorkflowAssignment jw = dbManager.GetJobToWorkflowAssignment(
                FetchPath.JobToWorkflowAssignment.WorkflowJobGroupToJobLocationAssignment,
                FetchPath.JobToWorkflowAssignment.WorkflowJobGroupToWorkflowJobTypeAssignment,
                FetchPath.JobToWorkflowAssignment.ConcreteJobToProcessAssignment.AllChildren);
            // int.Parse throws FormatException on a non-numeric groupId or typeId; the type link
            // is replaced only when the group or the type differs, e.g. group 3 and type 5 against
            // stored 3 and 6 triggers a lookup.
            if (!((jw.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobGroupID == int.Parse(groupId))
                && (jw.WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobTypeID == int.Parse(typeId))))
            {
                WorkflowJobGroupToWorkflowJobTypeAssignment wjg2wjt = GetWorkflowJobGroupToWorkflowJobTypeAssignment(dbManager, groupId, typeId);
                jw.WorkflowJobGroupToWorkflowJobTypeAssignment = wjg2wjt;
            }
            // The location link is always replaced with the lookup result, without the null-or-"0"
            // check that InsertJobToWorkflowAssignment applies.
            WorkflowJobGroupToJobLocationAssignment wjg2jl = GetWorkflowJobGroupToJobLocationAssignment(dbManager, groupId, LocationId);
            jw.WorkflowJobGroupToJobLocationAssignment = wjg2jl;
            return jw;
        }

        /// <summary>
        /// Marks a job's concrete process rows and their concrete links deleted; nothing is
        /// committed here.
        /// </summary>
        public static void DeleteConcretes(DataManager dm, JobToWorkflowAssignment jwa)
        {
            List<Business> bizs = new List<Business>();
           // Gathers each row and its predecessor and successor links into a list first, so no
           // Delete runs while these collections are being enumerated.
           foreach (ConcreteJobToProcessAssignment cjp in jwa.ConcreteJobToProcessAssignments)
           {
                bizs.Add(cjp);
                foreach (ConcreteProcessToProcessAssignment cpp in cjp.ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs)
                {
                    bizs.Add(cpp);
                }
                foreach (ConcreteProcessToProcessAssignment cpp in cjp.ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs)
                {
                    bizs.Add(cpp);
                }
            }
           // Deletions happen in a second pass once collection is done.
           foreach (Business biz in bizs)
           {
               biz.Delete();
           }
        }
    }
}
