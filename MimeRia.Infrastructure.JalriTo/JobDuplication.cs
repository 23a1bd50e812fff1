/*
 * Copies the material list details that are in state Init, with their cut and mark operations,
 * onto another material list, and gives each new row a key from Util. The first Duplicate overload
 * owns a DataManager, fetches both lists by id and commits. The second works inside a caller's
 * DataManager and target list and leaves committing to the caller. Each Clone helper builds one
 * new object through the DataManager and copies fields from its source; the Clone for MaterialList
 * creates a target that can be passed to the second overload. Both overloads return a JobEntity
 * describing the new list.
 */
using System;

using OrmLib;

namespace MimeRia.Infrastructure.JalriTo {
    /// <summary>
    /// This class provides job duplication functionality. Only be duplicated 
    /// are the jobs with state "Init".
    /// </summary>
    public class JobDuplication {
        /// <summary>
        /// Connection string for the DataManager that the first Duplicate overload creates on each
        /// call.
        /// </summary>
        string connstr;

        public JobDuplication(string connstr) {
            this.connstr = connstr;
        }
        /// <summary>
        /// Plain constructor using OptiFab connection string.
        /// </summary> 
        public JobDuplication() {
            connstr = Config.Dsn;
        }

        /// <summary>
        /// Duplicates a job
        /// </summary>
        /// <param name="orgJobId">id of original job</param>
        /// <param name="newJobId">id of the cloned job</param>
        public JobEntity Duplicate(int orgJobId, int newJobId) {
            // A fresh manager is made for each call, so the fetched objects and the new rows of
            // one duplication are all handed to the single CommitAll below.
            DataManager mgr = new DataManager(connstr);

            // retrieving the data of original job
            mgr.QueryCriteria.Clear();
            mgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, orgJobId, MatchType.Exact);
            // The fetch paths load the details, their cut and mark operations and the site, which
            // the loop below walks.
            MaterialList oMl = mgr.GetMaterialList(new DataManagerBase.FetchPathRelation[] {
                FetchPath.MaterialList.MaterialListDetail, 
                FetchPath.MaterialList.Site, 
                FetchPath.MaterialList.MaterialListDetail.CutOperation,
                FetchPath.MaterialList.MaterialListDetail.MarkOperation
            });

            // retrieving the cloned job for primary key
            mgr.QueryCriteria.Clear();
            mgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, newJobId, MatchType.Exact);
            // No fetch paths are requested because the target only serves as the parent of the new
            // details and as the source of the returned name and site.
            MaterialList nMl = mgr.GetMaterialList(new DataManagerBase.FetchPathRelation[] { });

            // creating the new job, materiallistdetail, and operation
            foreach (MaterialListDetail oMld in oMl.MaterialListDetails) {
                // This is an exact, case-sensitive string comparison with the Init name; a detail
                // in any other state is skipped together with all its operations.
                if (oMld.State != JobStatus.Init.ToString()) {
                    continue;
                }
                // Operations are attached to the new detail, not to the new list, so the detail
                // has to be cloned before them.
                MaterialListDetail nMld = Clone(oMld, nMl, mgr);
                foreach (CutOperation oCo in oMld.CutOperations) {
                    Clone(oCo, nMld, mgr);
                }
                foreach (MarkOperation oMo in oMld.MarkOperations) {
                    Clone(oMo, nMld, mgr);
                }
            }

            // save to the database
            mgr.CommitAll();

            // Only the new id, original id, name and site are filled in; the other JobEntity
            // fields keep their defaults.
            JobEntity entity = new JobEntity();
            entity.JobID = nMl.MaterialListID.ToString();
            entity.OrginalJobID = orgJobId.ToString();
            entity.MaterialListName = nMl.MaterialListName;
            entity.Site = nMl.Site.SiteName;
            return entity;
        }

        /// <summary>
        /// Duplicates a job
        /// </summary>
        /// <param name="orgJobId">id of original job</param>
        /// <param name="newML">the cloned job</param>
        /// <param name="dm">data manager used for the duplication</param>
        public JobEntity Duplicate(int orgJobId, MaterialList newML, DataManager dm) {

            // retrieving the data of original job
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, orgJobId, MatchType.Exact);
            MaterialList oMl = dm.GetMaterialList(new DataManagerBase.FetchPathRelation[] {
                FetchPath.MaterialList.MaterialListDetail, 
                FetchPath.MaterialList.Site, 
                FetchPath.MaterialList.MaterialListDetail.CutOperation,
                FetchPath.MaterialList.MaterialListDetail.MarkOperation
            });

            // creating the new job, materiallistdetail, and operation
            foreach (MaterialListDetail oMld in oMl.MaterialListDetails) {
                if (oMld.State != JobStatus.Init.ToString()) {
                    continue;
                }
                MaterialListDetail nMld = Clone(oMld, newML, dm);
                foreach (CutOperation oCo in oMld.CutOperations) {
                    Clone(oCo, nMld, dm);
                }
                foreach (MarkOperation oMo in oMld.MarkOperations) {
                    Clone(oMo, nMld, dm);
                }
            }

            JobEntity entity = new JobEntity();
            entity.JobID = newML.MaterialListID.ToString();
            entity.OrginalJobID = orgJobId.ToString();
            entity.MaterialListName = newML.MaterialListName;
            entity.Site = newML.Site.SiteName;
            return entity;
        }
        
        /// <summary>
        /// Creates a list with the given id in the source's site and copies its fields. Status is
        /// set to "Open" and CreationDateTime to the current local time instead of being copied.
        /// Details are not copied; that is the second Duplicate overload's job.
        /// </summary>
        public static MaterialList Clone(MaterialList oml, int mlId, DataManager dm) {
            MaterialList ml = dm.NewMaterialList(mlId, oml.Site);
            ml.AltJobNo = oml.AltJobNo;
            ml.AmountInches = oml.AmountInches;
            ml.DeliveryDateTime = oml.DeliveryDateTime;
            ml.DesignPath = oml.DesignPath;
            ml.IDDKey = oml.IDDKey;
            ml.LastMaintDate = oml.LastMaintDate;
            ml.LastMaintUser = oml.LastMaintUser;
            ml.MaterialListName = oml.MaterialListName;
            ml.Notes = oml.Notes;
            ml.NSBPstockLengthFeet = oml.NSBPstockLengthFeet;
            ml.OutfeedOptimization = oml.OutfeedOptimization;
            ml.PlanLevel = oml.PlanLevel;
            ml.PlanName = oml.PlanName;
            ml.ProductionDateTime = oml.ProductionDateTime;
            ml.RimStockLengthFeet = oml.RimStockLengthFeet;
            ml.RoundBeamsUpToNearestFoot = oml.RoundBeamsUpToNearestFoot;
            ml.RoundRimUpToNearestFoot = oml.RoundRimUpToNearestFoot;
            ml.SiteID = oml.SiteID;
            ml.State = oml.State;
            ml.Status = "Open";
            ml.Style = oml.Style;
            ml.Version = oml.Version;
            ml.CreationDateTime = DateTime.Now;
            return ml;
        }

        /// <summary>
        /// Takes one new key from Util.GetPKForMaterialDetail and passes it as both of
        /// NewMaterialListDetail's first two arguments, under the new list. State and IsDelete are
        /// copied unchanged.
        /// </summary>
        public static MaterialListDetail Clone(MaterialListDetail omld, MaterialList nml, DataManager dm) {
            int mldId = Util.GetPKForMaterialDetail(dm);
            MaterialListDetail mld = dm.NewMaterialListDetail(mldId, mldId, nml);
            mld.ArchiCADID = omld.ArchiCADID;
            mld.BundleNumber = omld.BundleNumber;
            mld.IsBlocking = omld.IsBlocking;
            mld.IsCuttable = omld.IsCuttable;
            mld.IsDelete = omld.IsDelete;
            mld.LastMaintDate = omld.LastMaintDate;
            mld.LengthDescription = omld.LengthDescription;
            mld.OutfeedOptimization = omld.OutfeedOptimization;
            mld.PanelNumber = omld.PanelNumber;
            mld.PieceFunction = omld.PieceFunction;
            mld.PlotLabel = omld.PlotLabel;
            mld.ProductDescription = omld.ProductDescription;
            mld.ProductID = omld.ProductID;
            mld.CutOrder = omld.CutOrder;
            mld.ProductQuantity = omld.ProductQuantity;
            mld.State = omld.State;
            mld.Version = omld.Version;
            mld.DecimalLength = omld.DecimalLength;
            mld.UnitOfMeasurement = omld.UnitOfMeasurement;
            return mld;
        }

        /// <summary>
        /// Follows the same pattern with a key from Util.GetPKForCuttingOperation; the link to the
        /// new detail is set through the MaterialListDetail property rather than the constructor.
        /// </summary>
        public static CutOperation Clone(CutOperation oco, MaterialListDetail mld, DataManager dm) {
            int coId = Util.GetPKForCuttingOperation(dm);
            CutOperation co = dm.NewCutOperation(coId, coId);
            co.Angle = oco.Angle;
            co.Bevel = oco.Bevel;
            co.CutType = oco.CutType;
            co.Diameter = oco.Diameter;
            co.IsDelete = oco.IsDelete;
            co.LastMaintDate = oco.LastMaintDate;
            co.LastMaintDate = oco.LastMaintDate;
            co.Length = oco.Length;
            co.MaterialListDetail = mld;
            co.State = oco.State;
            co.Version = oco.Version;
            co.Width = oco.Width;
            co.X = oco.X;
            co.Y = oco.Y;
            return co;
        }

        /// <summary>
        /// Mirrors the cut operation clone, with a key from Util.GetPKFormarkingOperation and the
        /// detail attached through the property.
        /// </summary>
        public static MarkOperation Clone(MarkOperation mco, MaterialListDetail mld, DataManager dm) {
            int mcoId = Util.GetPKFormarkingOperation(dm);
            MarkOperation mo = dm.NewMarkOperation(mcoId, mcoId);
            mo.Justification = mco.Justification;
            mo.Label = mco.Label;
            mo.MarkType = mco.MarkType;
            mo.X1 = mco.X1;
            mo.X2 = mco.X2;
            mo.IsDelete = mco.IsDelete;
            mo.LastMaintDate = mco.LastMaintDate;
            mo.LastMaintDate = mco.LastMaintDate;
            mo.MaterialListDetail = mld;
            mo.State = mco.State;
            mo.Version = mco.Version;
            return mo;
        }
    }
}
