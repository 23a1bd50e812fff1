/*
 * Converts data-layer rows into business entities and writes some changes back. The rows are
 * material lists, material list details, cut and mark operations, project groupings and workflow
 * assignments. The read helpers are plain field conversions, and PopulateProduct also gets product
 * depth from a product collection that is cached in a static field on first use.
 * SaveDefinedBundles loads a job's material list, grouping row and "Init" cuttable details,
 * creates or updates one detail row per product, then commits once. Move locks the source, old
 * parent and target grouping rows, checks their versions against the caller's, reparents, bumps
 * versions, updates the child table's foreign key and commits before the lock is released.
 */
using System;
using System.Collections.Generic;
using System.Text;
using OrmLib;
using Infrastructure.PersistenceManager.Helper;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using BusinessEntities = MimeRia.Infrastructure.Interface.BusinessEntities;
using bribeLioSharedServices = MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    internal static class EntityAccessHelper
    {
        /// <summary>
        /// Message returned by GetStaleResult, which Move uses when a stored version differs from
        /// the caller's cached one.
        /// </summary>
        public static string OutOfDateError = "Data is stale, please refresh.";

        /// <summary>
        /// Key under which GetDataManager registers and looks up its shared DataManager in the
        /// DBPortal singleton.
        /// </summary>
        private static string portalKey = "EntityAccessHelper";
        /// <summary>
        /// Custom format with one digit after the decimal point in the current culture, e.g. 5
        /// gives "5.0" and 12.34 gives "12.3".
        /// </summary>
        private static string OneDecimal = "{0:0.0}";
        /// <summary>
        /// Product collection loaded by the first GetTJProduct call; nothing in this class clears
        /// it, so later calls search the same in-memory rows.
        /// </summary>
        private static JalriTo.TJProductCollection TJpc = null;

        /// <summary>
        /// This function is only served for the purpose of 
        /// getting product depth value.
        /// </summary>
        /// <param name="productId"></param>
        /// <returns></returns>
        private static JalriTo.TJProduct GetTJProduct(int productId)
        {
            // Only the first call hits the database; the criteria are cleared so that fetch
            // returns every product row.
            if (TJpc == null)
            {
                JalriTo.DataManager dm = new MimeRia.Infrastructure.JalriTo.DataManager(JalriTo.Config.Dsn);
                dm.QueryCriteria.Clear();

                TJpc = dm.GetTJProductCollection();
            }
            return TJpc.FindByProductID(productId);
        }



        public static BusinessEntities.Job PopulateJob(BusinessEntities.Job job, JalriTo.MaterialList ml)
        {
            job.JobName = ml.MaterialListName;
            
            // The stored status text becomes an enum member only when it exactly names a defined
            // member (Enum.IsDefined on a string is case-sensitive); any other text falls back to
            // the enum's default value.
            job.Status = Enum.IsDefined(typeof(BusinessEntities.Constants.Status), ml.Status) ? 
                (BusinessEntities.Constants.Status)Enum.Parse(typeof(BusinessEntities.Constants.Status), ml.Status) : default(BusinessEntities.Constants.Status);
            job.OutfeedOptimization = (BusinessEntities.Constants.OutfeedOptimization)PersistenceUtility.GetEnumValue(ml.OutfeedOptimization, typeof(BusinessEntities.Constants.OutfeedOptimization));
            job.Notes = ml.Notes;
            job.JobNumber = ml.AltJobNo;
            job.ChildID = ml.MaterialListID;
            DateTime dt;
            // ShipDate is set only when the delivery value's string form parses as a date;
            // otherwise the job keeps whatever ShipDate it already had.
            if (DateTime.TryParse(ml.DeliveryDateTime.ToString(), out dt))
            {
                job.ShipDate = dt;
            }
            // Unlike ShipDate, CreationDate uses Convert.ToDateTime, which throws when the string
            // does not parse.
            job.CreationDate = Convert.ToDateTime(ml.CreationDateTime.ToString());
            // Size is the first column of the first row of the stored procedure's first table,
            // called in "Job" mode with this material list's ID.
            job.Size = JalriTo.StoredProcedures.usp_GetSizeForJobOrSite("Job", ml.MaterialListID).Tables[0].Rows[0][0].ToString();
            return job;
        }

        public static void PopulateProduct(BusinessEntities.Product prod, JalriTo.MaterialListDetail mld)
        {
            prod.ProductID = mld.ProductID;
            // A null bundle number becomes an empty string; otherwise surrounding whitespace is
            // trimmed.
            prod.BundleNumber = mld.BundleNumber != null ? mld.BundleNumber.Trim() : string.Empty;
            prod.IsBlocking = Convert.ToBoolean(mld.IsBlocking.ToString());
            // The stored length is treated as millimeters and shown as feet, inches and
            // sixteenths, while DecimalLength below keeps the raw number.
            prod.LengthDescription = SyncDecimalLength(mld.DecimalLength.ToDouble()); 
            prod.IsCuttable = Convert.ToBoolean(mld.IsCuttable.ToString());
            prod.ProductName = mld.ProductDescription;
            prod.OutfeedOptimization = BusinessEntities.Helper.EntityHelper.ConvertToOpfeedOptimization(mld.OutfeedOptimization);
            prod.ProductQuantity = Convert.ToInt32(mld.ProductQuantity.ToString());
            prod.DecimalLength = Convert.ToDecimal(mld.DecimalLength.ToString());
            prod.PlotLabel = mld.PlotLabel.ToString();
            prod.NodeType = BusinessEntities.PSJNodeType.Product;
            prod.MaterialListDetailID = mld.MaterialListDetailID;

            prod.MaterailListDetailRootID = (int)mld.MaterialListDetailRootID;
            prod.CutOperations = GetCutOperations(mld.CutOperations);
            prod.MarkOperations = GetMarkOperations(mld.MarkOperations);

            //Get product depth.
            int intProductID = 0 ;
            // ProductID is text, so depth is looked up only when it parses as an int; otherwise
            // ProductDepth is left unchanged.
            if (int.TryParse(mld.ProductID, out intProductID))
            {
                JalriTo.TJProduct tempProduct = GetTJProduct(intProductID);
                // A product not found in the cached collection, or one with a null depth, also
                // leaves ProductDepth unchanged.
                if (tempProduct != null && !tempProduct.ProductDepth.IsNull)
                {
                    prod.ProductDepth = Convert.ToDecimal( tempProduct.ProductDepth.Value);
                }

            }
            

            // CutOrder gets the same treatment as BundleNumber: null becomes empty, anything else
            // is trimmed.
            if (mld.CutOrder != null)
            {
                prod.CutOrder = mld.CutOrder.Trim();
            }
            else
            {
                prod.CutOrder = string.Empty;
            }
        }

        /// <summary>
        /// Builds one entity per operation row, in collection order, with every measurement as a
        /// one-decimal string; nullable measurements become empty strings rather than "0.0".
        /// </summary>
        public static BusinessEntities.CutoperationCollection GetCutOperations(JalriTo.CutOperationCollection cuts)
        {
            BusinessEntities.CutoperationCollection entity = new BusinessEntities.CutoperationCollection();
            foreach (JalriTo.CutOperation operation in cuts)
            {

                BusinessEntities.Cutoperation cutoperation = new BusinessEntities.Cutoperation();
                cutoperation.CutType = operation.CutType;
                // X and Y are formatted without a null check, unlike the optional measurements
                // below; e.g. 1250.24 becomes "1250.2".
                cutoperation.X = string.Format(OneDecimal, (decimal)operation.X);
                cutoperation.Y = string.Format(OneDecimal, (decimal)operation.Y);
                cutoperation.Angle = operation.Angle.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.Angle);
                cutoperation.Bevel = operation.Bevel.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.Bevel);
                cutoperation.Diameter = operation.Diameter.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.Diameter);
                cutoperation.Length = operation.Length.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.Length);
                cutoperation.Width = operation.Width.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.Width);
                cutoperation.CutOperationID = operation.CutOperationID;
                cutoperation.State = operation.State;
                entity.Add(cutoperation);

            }
            return entity;
        }

        /// <summary>
        /// Same conversion as GetCutOperations for mark rows: null or empty labels become empty,
        /// and the optional X2 and Justification become empty strings when null.
        /// </summary>
        public static BusinessEntities.MarkoperationCollection GetMarkOperations(JalriTo.MarkOperationCollection marks)
        {
            BusinessEntities.MarkoperationCollection entity = new BusinessEntities.MarkoperationCollection();
            foreach (JalriTo.MarkOperation operation in marks)
            {
                BusinessEntities.Markoperation markoperation = new BusinessEntities.Markoperation();
                markoperation.MarkType = operation.MarkType;
                markoperation.Label = string.IsNullOrEmpty(operation.Label) ? string.Empty : operation.Label;
                markoperation.X1 = string.Format(OneDecimal, (decimal)operation.X1);
                markoperation.X2 = operation.X2.IsNull ? string.Empty : string.Format(OneDecimal, (decimal)operation.X2);
                markoperation.Justification = operation.Justification.IsNull ? string.Empty : operation.Justification.ToString();
                markoperation.MarkOperationID = operation.MarkOperationID;
                markoperation.State = operation.State;
                entity.Add(markoperation);

            }
            return entity;
        }

        /// <summary>
        /// Copies the grouping row's IDs and version onto the node; a null version is stored as 0.
        /// </summary>
        public static void SetNodeTagData(BusinessEntities.PSJBase node, JalriTo.ProjectGrouping pg)
        {
            node.ChildID = (int)pg.ChildID;
            node.Version = !(pg.Version.IsNull) ? (int)pg.Version : 0;
            node.ParentID = (int)pg.ParentID;
        }

        /// <summary>
        /// Builds the failure result that Move returns when a version check shows a grouping row
        /// changed after the caller read it.
        /// </summary>
        public static BusinessEntities.UpdateResult GetStaleResult()
        {
            BusinessEntities.UpdateResult result = new BusinessEntities.UpdateResult();
            result.Message = OutOfDateError;
            result.Result = false;
            return result;
        }


        /// <summary>
        /// Builds a failure result carrying the lock manager's own message when a lock could not be
        /// obtained.
        /// </summary>
        public static BusinessEntities.UpdateResult GetFailResult(JalriTo.OptifabLock optifabLock)
        {
            BusinessEntities.UpdateResult result = new BusinessEntities.UpdateResult();
            result.Message = optifabLock.Message;
            result.Result = false;
            return result;
        }

        /// <summary>
        /// Check whether node is moved or deleted.
        /// The logic is to compare the cached parent Id with the parent ID that is fetched from server.
        /// The case of "Deleted" is also taken into consider.
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        public static NodeChangeType IsMovedOrDeleted(BusinessEntities.PSJData node)
        {
            // Uses the shared portal DataManager rather than a new one, so its criteria must be
            // cleared before each query.
            JalriTo.DataManager dm = GetDataManager();
            dm.QueryCriteria.Clear();

            // For a product, the lookup uses its parent's UID and the comparison below uses the
            // parent's cached ParentID, so a product is reported moved when its parent node has
            // moved.
            if (node.NodeType == BusinessEntities.PSJNodeType.Product)
            {
                dm.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.ProjectGrouping.Columns.Uid, node.Parent.UID);
            }
            else
            {
                dm.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.ProjectGrouping.Columns.Uid, node.UID);
            }

            JalriTo.ProjectGrouping pg = dm.GetProjectGrouping();

            // Deletion is checked first, so a deleted row is reported as Deleted even if its
            // parent also changed.
            if (pg.IsDelete)
            {
                return NodeChangeType.Deleted;
            }
            else
            {
                if (node.NodeType == BusinessEntities.PSJNodeType.Product)
                {
                    if (node.Parent.ParentID != (int)pg.ParentID)
                    {
                        return NodeChangeType.Moved;
                    }
                }
                else
                {
                    if (node.ParentID != (int)pg.ParentID)
                    {
                        return NodeChangeType.Moved;
                    }
                }
            }
            return NodeChangeType.Unchanged;
        }

        /// <summary>
        /// If product is new to SQL server, add it up to DB. If it already exists, update it.
        /// </summary>
        /// <param name="products"></param>
        /// <returns></returns>
        public static BusinessEntities.UpdateResult SaveDefinedBundles(BusinessEntities.ProductCollection products, BusinessEntities.PSJBase node)
        {
            BusinessEntities.UpdateResult result = new BusinessEntities.UpdateResult();

            // A null or empty collection returns a failure without touching the database.
            if (products == null || products.Count == 0)
            {
                result.Result = false;
                result.Message = "Production collection is empty. There is no update to proceed";
                return result;
            }

            // Only the first product's JobID is read; every product is treated as belonging to
            // that job.
            int jobId = products[0].JobID;

            JalriTo.DataManager dm = new JalriTo.DataManager(JalriTo.Config.Dsn);

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialList.Columns.MaterialListID, jobId);

            JalriTo.MaterialList materialList = dm.GetMaterialList();

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.ChildID, jobId);
            // The job's grouping row is found by ChildID and the ImageIndex value 4; its Version
            // is bumped in memory so the commit below raises it, and its values are copied onto
            // node after success.
            dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.ImageIndex, 4);

            JalriTo.ProjectGrouping pg = dm.GetProjectGrouping();
            pg.Version += 1;

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialListDetail.Columns.MaterialListID, jobId);
            // Only cuttable details in "Init" state are loaded, with their cut and mark
            // operations; these rows serve as both templates and update targets.
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialListDetail.Columns.State, "Init");
            dm.QueryCriteria.And(JalriTo.JoinPath.MaterialListDetail.Columns.IsCuttable, true);

            JalriTo.MaterialListDetailCollection mldc = dm.GetMaterialListDetailCollection(JalriTo.FetchPath.MaterialListDetail.CutOperation, JalriTo.FetchPath.MaterialListDetail.MarkOperation);

            foreach (BusinessEntities.Product product in products)
            {
                JalriTo.MaterialListDetail mld = null;

                // A MaterialListDetailID of 0 means the product has no row yet. A new row is
                // created with the same generated key passed for both ID arguments, and its fields
                // are copied from the root row found by MaterailListDetailRootID.
                if (product.MaterialListDetailID == 0)
                {
                    int pk = JalriTo.Util.GetPKForMaterialDetail(dm);
                    mld = dm.NewMaterialListDetail(pk, pk, materialList);
                    // Indexing [0] throws if the root row is not among the loaded "Init" cuttable
                    // rows.
                    JalriTo.MaterialListDetail templateMld = mldc.FilterByMaterialListDetailID(product.MaterailListDetailRootID)[0];
                    mld.ProductID = templateMld.ProductID;
                    mld.ProductDescription = templateMld.ProductDescription;
                    mld.OutfeedOptimization = templateMld.OutfeedOptimization.ToString();
                    mld.PlotLabel = templateMld.PlotLabel;
                    mld.PieceFunction = templateMld.PieceFunction;
                    mld.State = templateMld.State;
                    mld.PanelNumber = templateMld.PanelNumber;
                    mld.UnitOfMeasurement = templateMld.UnitOfMeasurement;
                    mld.PieceFunction = templateMld.PieceFunction;
                    mld.IsBlocking = templateMld.IsBlocking;
                    mld.IsCuttable = templateMld.IsCuttable;
                    mld.IsDelete = templateMld.IsDelete;
                    mld.DecimalLength = templateMld.DecimalLength;
                    mld.LengthDescription = templateMld.LengthDescription;

                    int archiCadID = 0;
                    // Each new row gets its own ArchiCADID from the sequence procedure instead of
                    // the template's value.
                    JalriTo.StoredProcedures.usp_GetArchiCADSequence(ref archiCadID); 
                    mld.ArchiCADID = archiCadID;
                    // The template's cut and mark operations are cloned through dm onto the new
                    // row, so they are written in the same commit.
                    foreach (JalriTo.CutOperation operation in templateMld.CutOperations)
                    {
                        JalriTo.JobDuplication.Clone(operation, mld, dm );
                    }

                    foreach (JalriTo.MarkOperation operation in templateMld.MarkOperations)
                    {
                        JalriTo.JobDuplication.Clone(operation, mld, dm);
                    }
                }
                else
                {
                    // For an existing product, the row to update is looked up by
                    // MaterailListDetailRootID.
                    mld = mldc.FilterByMaterialListDetailID(product.MaterailListDetailRootID)[0];
                }

                // Only these four values come from the product, and they are applied the same way
                // to new and existing rows.
                mld.CutOrder = product.CutOrder;
                mld.BundleNumber = product.BundleNumber;
                mld.LastMaintDate = System.DateTime.Now;
                mld.ProductQuantity = product.ProductQuantity;
                
            }

            try
            {
                // One commit writes new rows, cloned operations, field updates and the version
                // bump together; AcceptChanges then marks the in-memory dataset clean.
                dm.CommitAll();
                dm.DataSet.AcceptChanges();
                result.Result = true;
                result.Message = string.Empty;
                // The node is refreshed from the grouping row only after a successful commit,
                // which makes it the job node with the new version.
                node.UID = pg.Uid;
                node.ParentID = (int)pg.ParentID;
                node.ChildID = (int)pg.ChildID;
                node.Description = pg.SName;
                node.Version = (int)pg.Version;
                node.NodeType = BusinessEntities.PSJNodeType.Job;
                
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // Pending in-memory changes are discarded so the dataset matches the database
                // again after a failed commit.
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = "The define bundle action fails. Data cannot be save in database";
             }
            catch (Exception)
            {
                // Any non-SQL exception is reported with the connection-timeout message, whatever
                // its actual cause.
                dm.DataSet.RejectChanges();
                result.Result = false;
                result.Message = "The define bundle action fails due to database connection timeout error";
            }
            
            
            return result;
        }

        public static int GetRootNodeVersion()
        {
            JalriTo.DataManager dm = new JalriTo.DataManager(JalriTo.Config.Dsn);
            dm.QueryCriteria.Clear();
            // The grouping row with UID 1 is read as the root node, and its version is returned as
            // an int.
            dm.QueryCriteria.And(MimeRia.Infrastructure.JalriTo.JoinPath.ProjectGrouping.Columns.Uid, 1);
            JalriTo.ProjectGrouping pg = dm.GetProjectGrouping();
            return (int)pg.Version;
        }

        /// <summary>
        /// Moves the source node under the target node.
        /// </summary>
        /// <param name="source"></param>
        /// <param name="target"></param>
        /// <returns></returns>
        public static BusinessEntities.UpdateResult Move(BusinessEntities.PSJBase source, BusinessEntities.PSJBase target)
        {
            BusinessEntities.UpdateResult result = new BusinessEntities.UpdateResult();
            System.Collections.ArrayList list = new System.Collections.ArrayList();
            System.Collections.Hashtable hash = new System.Collections.Hashtable();


            // The three UIDs are source, its current parent and target; the same list is used for
            // both the lock and the fetch below.
            list.Add(source.UID);
            list.Add(source.ParentID);
            list.Add(target.UID);

            // A Hashtable throws on a duplicate key, so a source and target that share a UID
            // cause an exception here before any lock is taken. The old parent may be the target
            // itself, so its entry is set by index.
            hash.Add(source.UID, source.Version);
            hash.Add(target.UID, target.Version);
            hash[source.ParentID] = source.ParentVersion;


            // All involved grouping rows are locked before they are read, so the version check and
            // the commit happen while this caller holds the lock.
            JalriTo.ILock lockMgr = JalriTo.LockFactory.GetLockMgr(JalriTo.LockFactory.OptiFabLockMgr, JalriTo.Config.Dsn);
            JalriTo.OptifabLock optifabLock = lockMgr.GetLock(JalriTo.LockResource.ProjectGrouping, list);
            if (!optifabLock.Success)
            {
                // Returning here skips the try block, so no release is attempted for a lock that
                // was never granted.
                return GetFailResult(optifabLock);
            }
            try
            {
                JalriTo.DataManager dm = new JalriTo.DataManager(JalriTo.Config.Dsn);
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JalriTo.JoinPath.ProjectGrouping.Columns.Uid, list.ToArray(), MatchType.IN);
                JalriTo.ProjectGroupingCollection coll = dm.GetProjectGroupingCollection();
                foreach (JalriTo.ProjectGrouping pg in coll)
                {
                    // Each fetched row must still carry the version the caller cached. For
                    // example, a cached source version of 3 against a stored version of 4 returns
                    // the stale result, and the finally block still releases the lock.
                    int version = (int)hash[pg.Uid];
                    if (pg.Version != version)
                    {
                        return GetStaleResult();
                    }
                }

                JalriTo.ProjectGrouping sourcePg = coll.FindByUid(source.UID);
                JalriTo.ProjectGrouping targetPg = coll.FindByUid(target.UID);

                // Reparenting is a single field change on the source row: its ParentID becomes the
                // target's UID.
                sourcePg.ParentID = targetPg.Uid;
                // Source, old parent and target all get a version bump, so any other client's
                // cached versions of these nodes become stale.
                foreach (JalriTo.ProjectGrouping pg in coll)
                {
                    pg.Version = pg.Version + 1;
                }

                // Child-table foreign keys are changed on the same DataManager, so the next
                // CommitAll writes them together with the grouping changes.
                UpdateChildTable(source, target, dm);

                dm.CommitAll();
                // Cached versions are raised only after the commit succeeds, which keeps them
                // equal to the stored values for the next call.
                source.Version = source.Version + 1;
                source.ParentVersion = source.ParentVersion + 1;
                target.Version = target.Version + 1;

            }
            catch (System.Data.SqlClient.SqlException error)
            {
                // Only SQL errors are turned into a failure result; other exceptions propagate
                // after the finally block releases the lock.
                result.Result = false;
                result.Message = error.Message;
                return result;
            }
            finally
            {
                // The lock is released on every exit from the try block, including the
                // stale-result return and exceptions.
                if (optifabLock.Success)
                {
                    lockMgr.ReleaseLock(optifabLock);
                }
            }
            result.Result = true;

            return result;
        }

        /// <summary>
        /// Builds one JobProcess per concrete assignment, copying dates, IDs and the related
        /// process, process group and status, plus the predecessor and successor ID lists.
        /// </summary>
        public static BusinessEntities.JobProcessCollection PopulateProcessCollection(JalriTo.JobToWorkflowAssignment jwa)
        {
            BusinessEntities.JobProcessCollection jpc = new BusinessEntities.JobProcessCollection();
            foreach (JalriTo.ConcreteJobToProcessAssignment ca in jwa.ConcreteJobToProcessAssignments)
            {
                BusinessEntities.JobProcess jp = new BusinessEntities.JobProcess();
                // The start and end dates are cast directly, with no null handling.
                jp.EndDate = (DateTime)ca.JobProcessEndDate;
                jp.JobProcessID = ca.ConcreteJobToProcessAssignmentID;
                jp.StartDate = (DateTime)ca.JobProcessStartDate;
                jp.TemplateWorkflowProcessID = (int)ca.ProcessToWorkflowAssignmentID;
                jp.Process = new BusinessEntities.Process();
                jp.Process.ProcessID = ca.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessID;
                jp.Process.ProcessName = ca.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.Process.ProcessName;
                jp.ProcessGroup = new MimeRia.Infrastructure.Interface.BusinessEntities.ProcessGroup();
                jp.ProcessGroup.ProcessGroupID = ca.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup.ProcessGroupID;
                jp.ProcessGroup.ProcessGroupName = ca.ProcessToWorkflowAssignment.ProcessGroupToProcessAssignment.ProcessGroup.ProcessGroupName;
                jp.ProcessStatus = new MimeRia.Infrastructure.Interface.BusinessEntities.ProcessStatus();
                jp.ProcessStatus.ProcessStatusID = ca.ProcessStatus.ProcessStatusID;
                jp.ProcessStatus.ProcessStatusName = ca.ProcessStatus.ProcessStatusName;
                
                List<int> pdidList = new List<int>();
                // Predecessor IDs are read from the link collection keyed by successor IDs, and
                // successor IDs below from the one keyed by predecessor IDs.
                foreach (JalriTo.ConcreteProcessToProcessAssignment pa in ca.ConcreteProcessToProcessAssignment_by_SuccessorProcessIDs)
                {
                    pdidList.Add((int)pa.PredecessorProcessID);
                }
                jp.PredecessorIDs = pdidList;
                List<int> successorIDs = new List<int>();
                foreach (JalriTo.ConcreteProcessToProcessAssignment pa in ca.ConcreteProcessToProcessAssignment_by_PredecessorProcessIDs)
                {
                    successorIDs.Add((int)pa.SuccessorProcessID);
                }
                jp.SuccessorIDs = successorIDs;
                jpc.Add(jp);
            }
            return jpc;
        }

        /// <summary>
        /// Points the moved item's child-table row at the target's ChildID: a job's material list
        /// gets the target site, and a site gets the target project. Project sources and other node
        /// types change nothing, and nothing is committed here.
        /// </summary>
        private static void UpdateChildTable(BusinessEntities.PSJBase source, BusinessEntities.PSJBase target, JalriTo.DataManager dm)
        {
            if (source.NodeType == BusinessEntities.PSJNodeType.Job)
            {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JalriTo.JoinPath.MaterialList.Columns.MaterialListID, source.ChildID);
                JalriTo.MaterialList ml = dm.GetMaterialList();
                ml.SiteID = target.ChildID;
            }
            else if (source.NodeType == BusinessEntities.PSJNodeType.Site)
            {
                dm.QueryCriteria.Clear();
                dm.QueryCriteria.And(JalriTo.JoinPath.Site.Columns.SiteID, source.ChildID);
                JalriTo.Site site = dm.GetSite();
                site.ProjectID = target.ChildID;
            }
            else if (source.NodeType == BusinessEntities.PSJNodeType.Project)
            {
            }
        }

        /// <summary>
        /// Converts the length from millimeters to inches with the UnitConversion singleton, then
        /// formats those inches as feet, inches and sixteenths; e.g. 304.8 mm is 12 inches before
        /// formatting.
        /// </summary>
        private static string SyncDecimalLength( double decimalLength)
        {
            
            //  Convert millimeters to inches, then to: feet, inches and/or 1/16ths
            
            double inches = bribeLioSharedServices.UOM.UnitConversion.GetInstance().Convert(
                decimalLength, bribeLioSharedServices.UOM.UOM.millimeter.Name, bribeLioSharedServices.UOM.UOM.inch.Name);

           // The inches are passed as text produced by double.ToString in the current culture.
           string strlength = bribeLioSharedServices.UOM.StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(inches.ToString());
           return strlength;
        } 

        /// <summary>
        /// One DataManager per key is kept in the DBPortal singleton and reused; on first request
        /// it is registered with AddDbMgr and then fetched again.
        /// </summary>
        private static JalriTo.DataManager GetDataManager()
        {
            JalriTo.DBPortal portal = JalriTo.DBPortal.GetInstance();
            JalriTo.DataManager dm = portal.GetDBMagr(portalKey);
            if (dm == null)
            {
                portal.AddDbMgr(portalKey);

                return portal.GetDBMagr(portalKey);
            }
            else
            {
                return dm;
            }

        }
    }
}
