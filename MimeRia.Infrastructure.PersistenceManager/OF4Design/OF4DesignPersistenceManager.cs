/*
 * Reads a job's material list and its detail rows and turns them into a PMD for output or a
 * Product for design editing. It also writes a batch of Product edits back as new, updated or
 * deleted detail rows, with their cut and mark operations, report rows and version numbers. All
 * methods share one DataManager taken from DBPortal under DBKey. Its DataSet and QueryCriteria are
 * reused state, so each query helper clears the criteria before adding its own filters. The same
 * class also replaces the product consider list, and it holds an OptiFab lock between GetLock and
 * ReleaseLock.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using Console = System.Diagnostics.Debug;
using OrmLib;


namespace MimeRia.Infrastructure.PersistenceManager.OF4Design
{
    public class OF4DesignPersistenceManager : IOF4DesignPersistenceManager
    {
        /// <summary>
        /// Key under which the constructor registers the DataManager with the portal and then looks
        /// it up.
        /// </summary>
        public static string DBKey = "OF4DesignPersistenceManager";
        /// <summary>
        /// ToString of these names gives the text stored in a report row's Operation column: "Add",
        /// "Modified" or "Delete".
        /// </summary>
        enum OperationForReport { Add, Modified, Delete };
        /// <summary>
        /// The one DataManager used by every method of this instance. Queries, pending edits and
        /// CommitAll calls all go through it, so calls on the same instance affect each other.
        /// </summary>
        private DataManager dm;
        /// <summary>
        /// Set by GetLock and read by ReleaseLock. It stays null until GetLock has run.
        /// </summary>
        private OptifabLock optiLock;
        /// <summary>
        /// Job-level values read from the material list header and copied into every PMD item. Each
        /// value starts as an empty string.
        /// </summary>
        private class PMDItemInfo
        {
            private string planeName = string.Empty;
            public string PlaneName
            {
                get { return planeName; }
                set { planeName = value; }
            }

            private string floor = string.Empty;
            public string Floor
            {
                get { return floor; }
                set { floor = value; }
            }

            private string notes = string.Empty;
            public string Notes
            {
                get { return notes; }
                set { notes = value; }
            }
        }
        /// <summary>
        /// Singleton portal that owns the DataManager instances, keyed by name.
        /// </summary>
        private DBPortal portal = DBPortal.GetInstance();

        public OF4DesignPersistenceManager()
        {
            // Registration must come before GetDBMagr, which fetches the manager under the same
            // key.
            portal.AddDbMgr(DBKey);
            dm = portal.GetDBMagr(DBKey);


        }

        /// <summary>
        /// Format with exactly one decimal place, used for PMD lengths; for example 1234.56 is
        /// written as "1234.6".
        /// </summary>
        private static string OneDecimal = "{0:0.0}";
        /// <summary>
        /// Used as a PMD item's Comments whenever the job notes are empty.
        /// </summary>
        private static string DefaultComments = "NC";
        /// <summary>
        /// Filter value for detail rows. Only rows whose State equals this value are put into a
        /// PMD.
        /// </summary>
        private static string State = "Init"; //for you of4, the materialListDetail.State = "Init" 

        /// <summary>
        /// Builds the PMD for a job. It reads the header for plan, floor and notes, then reads the
        /// detail rows in state "Init" with their cut and mark operations, converts each row to a
        /// PMDItem, and names the PMD after the material list.
        /// </summary>
        public PMD  GetPMD(int jobId)
        {
            dm.DataSet.Clear();
            PMDItemInfo pmdItemInfo = new PMDItemInfo();
            // The out parameter replaces the instance created just above, so that instance is
            // never used.
            MaterialList materialList =GetMaterialListInfo(jobId, out pmdItemInfo, dm);

            MaterialListDetailCollection details = GetMaterialListDetailInfo(jobId, dm);
            // Every item gets the header values read above, so the header query has to run before
            // this call.
            PMD pmd = GetPMDItenList(details, pmdItemInfo);
            pmd.JobName = materialList.MaterialListName;
            return pmd;
        }
        /// <summary>
        /// Returns a wrapper Product whose ProductCollection holds one Product per detail row of
        /// the material list. The helper filters only on the material list, so productId has no
        /// effect on which rows come back and all states are included.
        /// </summary>
        public Product GetProductForDesign(int materialListId, string productId)
        {
            dm.DataSet.Clear();
            MaterialListDetailCollection details =GetMaterialListDetailCollectinForDesign(materialListId, productId, dm);

            Product prod = populateProductForDesign(details);
            return prod;

        }      
        public ProductProperties GetProductPropertiesForDesign(string productId)
        {
            dm.DataSet.Clear();
            // int.Parse throws FormatException when productId is not a whole number.
            TJProduct product = GetProductProperties(int.Parse(productId));
            return populateProductProperties(product);
        }
        /// <summary>
        /// Applies a batch of design edits to one material list. Each Product in the batch is
        /// added, updated or deleted according to its corrected EntityAction. Products that
        /// received a new row have their other rows made cuttable. The project grouping version is
        /// then raised and everything is committed once. Returns Result true with an empty Message
        /// on success, or false with a message.
        /// </summary>
        public UpdateResult SaveProductForDesign(Product product)
        {
            dm.DataSet.Clear();
            UpdateResult updateResult= new UpdateResult();
            int MaterialListId = 0;
            string productId = string.Empty;
            int countForReport = 0;
            
            // A null product, or an empty collection, returns at once with the empty-collection
            // message and nothing is changed.
            if(product == null || product.ProductCollection.Count < 1)
            {
                updateResult.Message = ProductCollectionIsEmpty;
                updateResult.Result = false;
                return updateResult; 
            }
            
           
            // JobID is taken as the material list id. Every Product in the batch is assumed to
            // belong to this one list.
            MaterialListId =  product.JobID;
            productId =  product.ProductCollection[0].ProductID;

            try
            {
            // Loads all detail rows of the list with their cut and mark operations. The update and
            // delete cases look up their rows in this set, and the cuttable pass below works on
            // it.
            MaterialListDetailCollection details = GetMaterialListDetailCollectinForDesign(MaterialListId, productId, dm);
            // Keyed by ProductID. ContainsKey keeps each product id only once, even when several
            // NEW rows share it.
            Hashtable prodsForBlocking = new Hashtable();

            foreach (Product prod in product.ProductCollection)
            {
                // Must run before the switch so that unsaved rows (detail id 0) are never looked
                // up for update or delete.
                CorrectEntityActionForProd(prod);
                switch (prod.EntityAction)
                {
                    case EntityAction.NEW:
                        AddNewMaterialListDetail(dm, prod, MaterialListId);
                        if (!prodsForBlocking.ContainsKey(prod.ProductID))
                        {
                            prodsForBlocking.Add(prod.ProductID, prod);
                        }
                        break;
                    case EntityAction.DELETE:
                        // Takes the first loaded row with this detail id. The id has to be present
                        // in details, or indexing [0] fails.
                        MaterialListDetail newItem = ((MaterialListDetailCollectionOrmTemplate)details.FilterByMaterialListDetailID(prod.MaterialListDetailID))[0];
                        newItem.Delete();
                        // Marks the row's report entry as "Delete", or adds a report entry if none
                        // exists yet.
                        UpdateMaterialListDetailReportItems(dm, newItem, OperationForReport.Delete.ToString());
                        // Counts deletions only. NEW, UPDATE and NONE entries leave it unchanged.
                        countForReport++;
                        break;
                    case EntityAction.UPDATE:
                        UpdateMaterailListDetail(dm, prod, details);
                        break;
                    case EntityAction.NONE:
                        break;
                }
            }
            if(prodsForBlocking.Count>0)
            {
                // Loaded rows that are not cuttable. For each product id that got a new row, its
                // matching rows here are switched to cuttable. For example, a NEW entry for
                // product "A" turns two loaded non-cuttable rows of "A" cuttable.
                MaterialListDetailCollection prodsToBeCuttable = details.FilterByIsCuttable(false);

                foreach(string prodId in prodsForBlocking.Keys)
                {
                    MaterialListDetailCollection blockingProds = prodsToBeCuttable.FilterByProductID(prodId);
                    foreach (MaterialListDetail detail in blockingProds)
                    {
                        detail.IsCuttable = true;
                    }
                }
            }
            //increase pgVersion number
            IncreasePGVersionNumber(dm, product.UID);
            //update parent record state
            if (product.ProductCollection.Count == countForReport)
            {
                 // Runs only when every entry in the batch was a delete. For example, three
                 // products all marked DELETE give 3 == 3, and the header returns to Init. One
                 // NONE entry among them stops this from happening.
                 UpdateJobState(JobState.Init.ToString(), MaterialListId);
            }
          
        

                // No earlier step in this method commits. The adds, deletes, edits, report rows,
                // version bump and state change are all committed here together.
                dm.CommitAll();

                updateResult.Result = true;
                updateResult.Message = string.Empty; 
        }

            catch (SqlException sex)
            {
                // Only SqlException is turned into a failed result. Any other exception leaves the
                // method uncaught.
                updateResult.Result = false;
                updateResult.Message = CanotSaveChangesToDatabase;
            }

        return updateResult;
        }       
            
        /// <summary>
        /// make sure The EntityAction are correct.
        /// </summary>
        /// <param name="prod"></param>
        private void CorrectEntityActionForProd(Product prod)
        {
            // A zero MaterialListDetailID means the row has never been stored. An update becomes
            // an insert, and a delete becomes no action because there is nothing to remove.
            if (prod.MaterialListDetailID == 0)
            {
                if (prod.EntityAction == EntityAction.UPDATE)
                {
                    prod.EntityAction = EntityAction.NEW;
                }
                else if (prod.EntityAction == EntityAction.DELETE)
                {
                    prod.EntityAction = EntityAction.NONE;
                }
            }
        }

        #region getProductConsiderList
        public DataSet GetAvailableProducts()
        {
            // Runs the stored procedure usp_ConsiderList without parameters and returns the
            // DataSet it produces.
            return dm.ExecuteProcedure(ConsiderListSP, new SqlParameter[] { });
        }
        public DataSet GetProducts()
        {
            // Same as GetAvailableProducts but runs usp_SelectConsiderList.
            return dm.ExecuteProcedure(SelectConsiderListSP, new SqlParameter[] { });
        }

        private static string ConsiderListSP = "usp_ConsiderList";
        private static string SelectConsiderListSP = "usp_SelectConsiderList";
        #endregion

        #region SaveProductConsiderListForDesign
        /// <summary>
        /// Replaces the whole product consider list with newProductIds. All existing rows are
        /// deleted and committed, then one row is created for each id and committed. The deletion
        /// is committed first, so an SqlException in the second commit leaves the old rows already
        /// removed.
        /// </summary>
        public UpdateResult SaveProductConsiderList(ArrayList newProductIds)
        {
            UpdateResult updateResult = new UpdateResult();
            // With the criteria cleared, both collection reads below are unfiltered and return
            // every row.
            dm.QueryCriteria.Clear();
            try
            {

                ProductConsiderListCollection prods =  dm.GetProductConsiderListCollection();
                TJProductCollection collection = dm.GetTJProductCollection();
                // The loop stops only once Delete lowers prods.Count, and it always removes the
                // last element.
                while (prods.Count > 0)
                {
                    prods[prods.Count - 1].Delete();
                }
                dm.CommitAll();
                // Each element of the ArrayList is cast to int. Each id must match a TJProduct
                // row, because [0] is taken from the filtered collection.
                foreach (int newProductId in newProductIds)
                {
                    dm.NewProductConsiderList(collection.FilterByProductID(newProductId)[0]);
                }
                dm.CommitAll();
                updateResult.Result = true;
                updateResult.Message = string.Empty;

            }
            catch (SqlException sex)
            {
                updateResult.Result = false;
                updateResult.Message = CanotSaveProductConsiderList;
                return updateResult;
            }
            return updateResult;
        }
        #endregion
        private static string ProductCollectionIsEmpty = "Product collection is empty.";
        private static string CanotSaveChangesToDatabase = "Can't save the changes to database.";
        private static string CanotSaveProductConsiderList = "Can't save product consider list.";
        /// <summary>
        /// get optiFabLock.  
        /// </summary>
        /// <returns></returns>
        public string GetLock()
        {

            // Asks the OptiFab lock manager for the OPTITABLE resource and keeps the lock in
            // optiLock for ReleaseLock. Returns an empty string on success and the lock's message
            // on failure.
            ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
            optiLock = lockMgr.GetLock(LockResource.OPTITABLE, 0);
            if (optiLock.Success == true)
            {
                return string.Empty;
            }
            else //failed case
            {
                return optiLock.Message;
            }

        }

        /// <summary>
        /// release OptiLock
        /// </summary>
        public void ReleaseLock()
        {
            // Releases only a lock that GetLock actually obtained. A lock manager is fetched from
            // the factory again for the release.
            if (optiLock != null && optiLock.Success == true)
            {
                ILock lockMgr = LockFactory.GetLockMgr(LockFactory.OptiFabLockMgr, Config.Dsn);
                lockMgr.ReleaseLock(optiLock);
            }
        }


        /// <summary>
        /// Reads the header row for jobId and fills itemInfo. PlanName goes to PlaneName, PlanLevel
        /// goes to Floor, and null or empty notes become an empty string.
        /// </summary>
        private MaterialList GetMaterialListInfo(int jobId, out PMDItemInfo itemInfo, DataManager dm)
        {
            itemInfo = new PMDItemInfo();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobId, MatchType.Exact);
            MaterialList materialList = dm.GetMaterialList();
            itemInfo.PlaneName = materialList.PlanName;
            itemInfo.Floor = materialList.PlanLevel;
            itemInfo.Notes = string.IsNullOrEmpty(materialList.Notes) ? string.Empty : materialList.Notes;
            return materialList;
        }
        /// <summary>
        /// Returns the job's detail rows in state "Init", with their cut and mark operations
        /// fetched along with them.
        /// </summary>
        private MaterialListDetailCollection GetMaterialListDetailInfo(int jobId, DataManager dm)
        {
            //get all the details of the jobId
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, jobId, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.State, State,MatchType.Exact);
            MaterialListDetailCollection details =dm.GetMaterialListDetailCollection(FetchPath.MaterialListDetail.CutOperation,FetchPath.MaterialListDetail.MarkOperation);
            return details;

        }
        /// <summary>
        /// Same as GetMaterialListDetailInfo but without the State filter, so rows in every state
        /// are returned.
        /// </summary>
        private MaterialListDetailCollection GetMaterialListDetailCollectinForDesign(int materialListId,string productId, DataManager dm)
        {
            //get all the details of the jobId
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, materialListId, MatchType.Exact);
            MaterialListDetailCollection details =dm.GetMaterialListDetailCollection(FetchPath.MaterialListDetail.CutOperation, FetchPath.MaterialListDetail.MarkOperation);
            return details;

        }
        /// <summary>
        /// Reads the single TJProduct row whose ProductID matches.
        /// </summary>
        private TJProduct GetProductProperties(int productID)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, productID, MatchType.Exact);
            return dm.GetTJProduct();
        }       

        /// <summary>
        /// Builds one PMD line from a detail row and the job-level info. When Panel, Bundle or
        /// CutOrder are empty, the PMDItem keeps its own default for that field.
        /// </summary>
        private PMDItem GetPMDItem(MaterialListDetail detail, PMDItemInfo itemInfo)
        {
            PMDItem item = new PMDItem();
            //these viariables come cifrom Project level.
            item.PlanName = itemInfo.PlaneName;
            item.Floor = itemInfo.Floor;
            //this variables come cifrom MaterialListDetail level.
            item.CADID =   (int)detail.ArchiCADID;
            item.PlotLabel = detail.PlotLabel;
            item.Panel = string.IsNullOrEmpty(detail.PanelNumber)? item.Panel : detail.PanelNumber;
            item.Bundle = string.IsNullOrEmpty(detail.BundleNumber) ? item.Bundle : detail.BundleNumber;
            item.CutOrder = string.IsNullOrEmpty(detail.CutOrder)? item.CutOrder : detail.CutOrder;
            item.Quantity = (int)detail.ProductQuantity;
            // Notes from the header are shared by every item. When they are empty, DefaultComments
            // is used instead.
            item.Comments = string.IsNullOrEmpty(itemInfo.Notes) ? DefaultComments : itemInfo.Notes;
            item.XpertID = detail.ProductID;
            item.ProductName = string.IsNullOrEmpty(detail.ProductDescription)? string.Empty : detail.ProductDescription;
            // A cuttable row keeps PMDItem's default IsCuttable text, and any other row gets
            // "False". IsBlkPanel works the other way round: it is "True" only for blocking rows.
            item.IsCuttable = detail.IsCuttable ? item.IsCuttable : "False";
            item.IsBlkPanel = detail.IsBlocking ? "True": item.IsBlkPanel;
            item.Length = detail.LengthDescription;
            // For example, a stored length of 3048.25 is written as "3048.3".
            item.DecimalLength = string.Format(OneDecimal,(decimal) detail.DecimalLength);

            return item;
        }
        /// <summary>
        /// Produces one PMDItem per detail row, in the collection's order. Cut and mark lists are
        /// attached only when the row has at least one operation; otherwise the item keeps its own
        /// values.
        /// </summary>
        private PMD GetPMDItenList(MaterialListDetailCollection details, PMDItemInfo itemInfo)
        {
            //this one is for pmd.
            PMD pmd = new PMD();
            foreach (MaterialListDetail detail in details)
            {
                PMDItem item = GetPMDItem(detail, itemInfo);
                if (detail.CutOperations.Count > 0) //add cutOperations if the product has cut.
                {
                    item.CutOperations = EntityAccessHelper.GetCutOperations(detail.CutOperations);
                }
                if (detail.MarkOperations.Count > 0) //add MarkOperations if product has mark.
                {
                    item.MarkOperations = EntityAccessHelper.GetMarkOperations(detail.MarkOperations);
                }
                pmd.Items.Add(item);
            }
            //reutn PMD.
            return pmd;
        }

        /// <summary>
        /// to get a product from materialListDetail
        /// </summary>
        /// <param name="details">collection of materialListDetail</param>
        /// <returns></returns>
        private Product populateProductForDesign(MaterialListDetailCollection details)
        {
            // Only ProductCollection is filled on the wrapper. Each child comes from
            // populateProduct, and its cut and mark lists are set when present.
            Product product = new Product();
            product.ProductCollection = new ProductCollection();
            foreach (MaterialListDetail detail in details)
            {
                Product tmp =  populateProduct(detail);
                if (detail.CutOperations.Count > 0) //add cutOperations if the product has cut.
                {
                    tmp.CutOperations = EntityAccessHelper.GetCutOperations(detail.CutOperations);


                }
                if (detail.MarkOperations.Count > 0) //add MarkOperations if product has mark.
                {
                    tmp.MarkOperations = EntityAccessHelper.GetMarkOperations(detail.MarkOperations);
                }
                product.ProductCollection.Add(tmp);
                
            }
            return product;
        }
        /// <summary>
        /// Copies one detail row into a Product. Bundle number and cut order become empty strings
        /// when null.
        /// </summary>
        private Product populateProduct(MaterialListDetail detail)
        {
            Product product = new Product();

            product.BundleNumber = string.IsNullOrEmpty(detail.BundleNumber) ? string.Empty : detail.BundleNumber;
            product.CutOrder = string.IsNullOrEmpty(detail.CutOrder) ? string.Empty:detail.CutOrder;
            product.DecimalLength = (decimal)detail.DecimalLength;
            product.IsBlocking = (bool)detail.IsBlocking;
            product.IsCuttable = (bool)detail.IsCuttable;
            product.JobID = (int)detail.MaterialListID; 
            product.LengthDescription = detail.LengthDescription;
            product.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(detail.OutfeedOptimization);   
            product.PanelNumber =string.IsNullOrEmpty(detail.PanelNumber)? string.Empty : detail.PanelNumber;
            product.PlotLabel = detail.PlotLabel;
            product.ProductID = detail.ProductID;
            product.ProductName = detail.ProductDescription;
            product.ProductQuantity = (int) detail.ProductQuantity;
            product.MaterialListDetailID = detail.MaterialListDetailID;
            product.MaterailListDetailRootID = (int) detail.MaterialListDetailRootID;
            product.UOM = detail.UnitOfMeasurement;
            // This replaces the normalized PanelNumber set above, so the Product carries the
            // stored value as is, null included.
            product.PanelNumber = detail.PanelNumber;
            product.CADID = (decimal) detail.ArchiCADID;
            product.State = detail.State;
            product.PieceFunction = detail.PieceFunction;
            // The stored Version is passed to the client. On save, UpdateMaterialListDetail writes
            // this value plus one.
            product.Version = (int) detail.Version;

            return product;
        }
        /// <summary>
        /// Maps a TJProduct to ProductProperties. ProductLabel becomes the description, and depth
        /// and width are converted to double.
        /// </summary>
        private ProductProperties populateProductProperties(TJProduct product)
        {
            ProductProperties properties = new ProductProperties();

            properties.ProductId = product.ProductID.ToString();
            properties.ProductDescription = product.ProductLabel;
            properties.ProductSKU = product.ProductSKU;
            properties.ProductDepth = product.ProductDepth.ToDouble();
            properties.ProductWidth = product.Width.ToDouble();
            return properties;
        }
       // update for general cut and mark operation.
        private void NewCut(MaterialListDetail newItem, Cutoperation cut, DataManager dm)
        {
            int cutPK = Util.GetPKForCuttingOperation(dm);
            CutOperation cutOperation = dm.NewCutOperation(cutPK, cutPK);
            cutOperation.CutType = cut.CutType;
            cutOperation.X = System.Convert.ToDecimal(cut.X);
            cutOperation.Y = System.Convert.ToDecimal(cut.Y);
            if (!string.IsNullOrEmpty(cut.Angle))
            {
               cutOperation.Angle = System.Convert.ToDecimal(cut.Angle);
            }
            if (!string.IsNullOrEmpty(cut.Bevel))
            {
                cutOperation.Bevel = System.Convert.ToDecimal(cut.Bevel);
            }
            if (!string.IsNullOrEmpty(cut.Diameter))
            {
                cutOperation.Diameter = System.Convert.ToDecimal(cut.Diameter);
            }
            if (!string.IsNullOrEmpty(cut.Length))
            {
                cutOperation.Length = System.Convert.ToDecimal(cut.Length);
            }
            if (!string.IsNullOrEmpty(cut.Width))
            {
                cutOperation.Width = System.Convert.ToDecimal(cut.Width);

            }
            // This link is what ties the new cut to its detail row.
            cutOperation.MaterialListDetail = newItem;
            


        }
        /// <summary>
        /// Inserts one mark operation for newItem, keyed like NewCut. X1 is always converted.
        /// Label, X2 and Justification are set only when non-empty, and Justification must parse as
        /// an int.
        /// </summary>
        private void NewMark(MaterialListDetail newItem, Markoperation mark, DataManager dm)
        {
            int markPK = Util.GetPKFormarkingOperation(dm);
            MarkOperation newMark = dm.NewMarkOperation(markPK, markPK);
            newMark.MarkType = mark.MarkType;
            if (!string.IsNullOrEmpty(mark.Label))
            {
               newMark.Label = mark.Label;
            }
            newMark.X1 = System.Convert.ToDecimal(mark.X1);
            if (!string.IsNullOrEmpty(mark.X2))
            {
                newMark.X2 = System.Convert.ToDecimal(mark.X2);
            }
            if (!string.IsNullOrEmpty(mark.Justification))
            {
                newMark.Justification = System.Convert.ToInt32(mark.Justification);
            }

            newMark.MaterialListDetail = newItem;
        }

        private void UpdateJobState(string jobState, int materialListId)
        {
            //update parent record materialList.State, otherwise CheckJobLock will not work.
            dm.QueryCriteria.Clear();
            // No MatchType is passed here, unlike the other queries in this class. When no header
            // row is found, nothing changes.
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, materialListId);
            MaterialList orgJob = dm.GetMaterialList();
            if (orgJob != null)
            {
                orgJob.State = jobState;
            }
        }

        /// <summary>
        /// Creates a detail row under the material list with a key from Util. A header still in
        /// Init moves to NotAccepted; any other header state is kept. OutfeedOptimization comes
        /// from the header, and the remaining values come from prod.
        /// </summary>
        private MaterialListDetail NewMaterialListDetail(DataManager dm, Product prod, int materialListId)
        {
            MaterialListDetail newItem = null;

            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, materialListId);
            MaterialList materialList = dm.GetMaterialList();
            materialList.State = (materialList.State == JobState.Init.ToString()) ? JobState.NotAccepted.ToString() : materialList.State;
            int materialListPK = Util.GetPKForMaterialDetail(dm);

            newItem = dm.NewMaterialListDetail(materialListPK, materialListPK, materialList);

            newItem.ProductID = prod.ProductID;
            newItem.ProductDescription = prod.ProductName;
            newItem.ProductQuantity = prod.ProductQuantity;
            newItem.OutfeedOptimization = materialList.OutfeedOptimization;
            newItem.PlotLabel = prod.PlotLabel;
            newItem.PieceFunction = prod.PieceFunction;
            // The row's State is taken from the incoming product, not set from the State field
            // used for PMD reads.
            newItem.State = prod.State;
            newItem.PanelNumber = prod.PanelNumber;
            newItem.BundleNumber = prod.BundleNumber;
            newItem.CutOrder = prod.CutOrder;
            newItem.UnitOfMeasurement = prod.UOM;
            newItem.PieceFunction = prod.PieceFunction;
            newItem.IsBlocking = prod.IsBlocking;
            newItem.IsCuttable = prod.IsCuttable;
            // The stored length is recomputed from the text rather than taken from
            // prod.DecimalLength. The foot-inch-sixteenths text is parsed to inches and then
            // converted to millimetres; for example, 12 inches becomes 304.8.
            newItem.DecimalLength = System.Convert.ToDecimal(UnitConversion.GetInstance().Convert(System.Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(prod.LengthDescription, "")), UOM.inch.Name, UOM.millimeter.Name));
            newItem.LengthDescription = prod.LengthDescription; //lost in url.conversion feet-inch=>mm
            int cadId = 0;
            // The ArchiCAD id comes from a stored procedure sequence through the ref argument. It
            // starts at 0 if the procedure leaves it unset.
            StoredProcedures.usp_GetArchiCADSequence(ref cadId);
            newItem.ArchiCADID = (long)cadId;
            return newItem;
        }
        /// <summary>
        /// Adds the row, records an "Add" report entry for it, and then inserts every cut and mark
        /// that the product carries. No EntityAction on a cut or mark is consulted here. Null lists
        /// are skipped.
        /// </summary>
        private void AddNewMaterialListDetail(DataManager dm, Product prod, int materialListId)
        {
            //add new.
            MaterialListDetail newItem = NewMaterialListDetail(dm, prod, materialListId);

            //add record for report table.
            AddMaterialListDetailReportItems(newItem, materialListId, OperationForReport.Add.ToString());
            //start to add cut ,with correct EntiyAction
            if (prod.CutOperations != null)
            {
                foreach (Cutoperation cut in prod.CutOperations)
                {
                    NewCut(newItem, cut, dm);
                }

            }

            //start to add mark, with correct EntityAction
            if(prod.MarkOperations !=null)
            {
                foreach (Markoperation mark in prod.MarkOperations)
                {
                    NewMark(newItem, mark, dm);

                }
            }
           

        }
        /// <summary>
        /// Creates a report row keyed by list id and detail id, copying label, length, quantity and
        /// description from the detail row. It uses the dm field, not a DataManager argument.
        /// </summary>
        private void AddMaterialListDetailReportItems(MaterialListDetail newItem, int materialListId,string reportOperation)
        {
            MaterialListDetailReport newItemForReport = dm.NewMaterialListDetailReport(materialListId, newItem.MaterialListDetailID);
            newItemForReport.PlotLabel = newItem.PlotLabel;
            newItemForReport.DecimalLength = newItem.DecimalLength;
            newItemForReport.Quantity = newItem.ProductQuantity;

                newItemForReport.ProductDescription = newItem.ProductDescription;

            newItemForReport.Operation = reportOperation;
        }

        /// <summary>
        /// Copies the product's editable values onto the loaded row with the matching detail id.
        /// DecimalLength is taken as sent and is not recomputed from LengthDescription as it is on
        /// insert. For example, a Version of 3 is saved as 4.
        /// </summary>
        private MaterialListDetail UpdateMaterialListDetail(MaterialListDetailCollection details, Product prod, int materialListDetailID)
        {
            //update
            MaterialListDetail orgItem = ((MaterialListDetailCollectionOrmTemplate)details.FilterByMaterialListDetailID(prod.MaterialListDetailID))[0];
            orgItem.ProductID = prod.ProductID;
            orgItem.ProductDescription = prod.ProductName;
            orgItem.ProductQuantity = prod.ProductQuantity;
            orgItem.PlotLabel = prod.PlotLabel;
            orgItem.PieceFunction = prod.PieceFunction;
            orgItem.BundleNumber = prod.BundleNumber;
            orgItem.PanelNumber = prod.PanelNumber;
            orgItem.CutOrder = prod.CutOrder;
            orgItem.UnitOfMeasurement = prod.UOM;
            orgItem.IsBlocking = prod.IsBlocking;
            orgItem.IsCuttable = prod.IsCuttable;
            orgItem.DecimalLength = prod.DecimalLength;
            orgItem.LengthDescription = prod.LengthDescription;
            orgItem.Version = prod.Version + 1;
            return orgItem;
            
        }
        /// <summary>
        /// Keeps one report row per detail row. An existing row only has its Operation changed, for
        /// example from "Add" to "Modified" or "Delete"; otherwise a new report row is added with
        /// the given operation.
        /// </summary>
        private void UpdateMaterialListDetailReportItems(DataManager dm, MaterialListDetail newItem, string reportOperation)
        {

            MaterialListDetailReport newItemForReport = GetMaterialListDetailReport(dm, (int)newItem.MaterialListID, newItem.MaterialListDetailID);
            if (newItemForReport != null)
            {
                newItemForReport.Operation = reportOperation;
            }
            else
            {
                AddMaterialListDetailReportItems(newItem, (int)newItem.MaterialListID,reportOperation);

            }
        }
        /// <summary>
        /// Reads the report row for one list and detail pair, filtering on both ids.
        /// </summary>
        private MaterialListDetailReport GetMaterialListDetailReport(DataManager dm, int materiallListID, int materialListDetailID)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.MaterialListDetailReport.Columns.MaterialListID, materiallListID, MatchType.Exact);
            dm.QueryCriteria.And(JoinPath.MaterialListDetailReport.Columns.MaterialListDetailId, materialListDetailID, MatchType.Exact);
            MaterialListDetailReport report =dm.GetMaterialListDetailReport();
            return report;
        }
        /// <summary>
        /// Raises the version of the project grouping whose Uid equals pgID; the caller passes the
        /// product's UID.
        /// </summary>
        private void IncreasePGVersionNumber(DataManager dm, int pgID)
        {
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, pgID, MatchType.Exact);
            JalriTo.ProjectGrouping pgInfo = dm.GetProjectGrouping();
            pgInfo.Version = pgInfo.Version + 1;
        } 
       
        /// <summary>
        /// make sure The EntityAction are correct.
        /// </summary>
        /// <param name="cut"></param>
        private void CorrectEntityActionForCut(Cutoperation cut)
        {
            // A cut with id 0 has never been stored: an update is turned into an insert, and a
            // delete into no action.
            if (cut.CutOperationID == 0)
            {
                if (cut.EntityAction == EntityAction.UPDATE)
                {
                    cut.EntityAction = EntityAction.NEW;
                }
                else if (cut.EntityAction == EntityAction.DELETE)
                {
                    cut.EntityAction = EntityAction.NONE;
                }
            }
        }
        /// <summary>
        /// Applies each cut's corrected action to newItem's loaded cut operations. Deletes and
        /// updates look up the cut by id, and each update stores the incoming Version plus one.
        /// </summary>
        private void UpdateCutOperations(DataManager dm, MaterialListDetail newItem, Product prod)
        {
            CutOperation orgCut = null;
            foreach (Cutoperation cut in prod.CutOperations)
            {
                CorrectEntityActionForCut(cut);

                switch (cut.EntityAction)
                {
                    case EntityAction.NONE:
                        break;
                    case EntityAction.NEW:
                        NewCut(newItem, cut, dm);
                        break;
                    case EntityAction.DELETE:
                        orgCut = ((CutOperationCollectionOrmTemplate)newItem.CutOperations.FilterByCutOperationID(cut.CutOperationID))[0];
                        orgCut.Delete();
                        break;
                    case EntityAction.UPDATE:
                        orgCut = ((CutOperationCollectionOrmTemplate)newItem.CutOperations.FilterByCutOperationID(cut.CutOperationID))[0];
                        orgCut.CutType = cut.CutType;
                        orgCut.X = System.Convert.ToDecimal(cut.X);
                        orgCut.Y = System.Convert.ToDecimal(cut.Y);
                        if (!string.IsNullOrEmpty(cut.Angle))
                        {
                            orgCut.Angle = System.Convert.ToDecimal(cut.Angle);
                        }
                        if (!string.IsNullOrEmpty(cut.Bevel))
                        {
                            orgCut.Bevel = System.Convert.ToDecimal(cut.Bevel);
                        }
                        if (!string.IsNullOrEmpty(cut.Diameter))
                        {
                            orgCut.Diameter = System.Convert.ToDecimal(cut.Diameter);
                        }
                        if (!string.IsNullOrEmpty(cut.Length))
                        {
                            orgCut.Length = System.Convert.ToDecimal(cut.Length);
                        }
                        if (!string.IsNullOrEmpty(cut.Width))
                        {
                            orgCut.Width = System.Convert.ToDecimal(cut.Width);
                        }                       
                       
                        orgCut.Version = cut.Version + 1;
                        break;
                }

            }
        }       

        /// <summary>
        /// Same rule as for cuts: a mark with id 0 turns UPDATE into NEW and DELETE into NONE.
        /// </summary>
        private void CorrectEntityActionForMark(Markoperation mark)
        {
            if (mark.MarkOperationID == 0)
            {
                if (mark.EntityAction == EntityAction.UPDATE)
                {
                    mark.EntityAction = EntityAction.NEW;
                }
                else if (mark.EntityAction == EntityAction.DELETE)
                {
                    mark.EntityAction = EntityAction.NONE;
                }
            }
        }

        /// <summary>
        /// Applies each mark's corrected action to newItem's loaded mark operations. Deletes and
        /// updates look up the mark by id, and each update stores the incoming Version plus one.
        /// </summary>
        private void UpdateMarkOperations(DataManager dm, MaterialListDetail newItem, Product prod)
        {
            MarkOperation orgMark = null;
            foreach (Markoperation mark in prod.MarkOperations)
            {
                CorrectEntityActionForMark(mark);
                switch (mark.EntityAction)
                {
                    case EntityAction.NONE:
                        break;
                    case EntityAction.NEW:
                        NewMark(newItem, mark, dm);
                        break;
                    case EntityAction.DELETE:
                        orgMark = ((MarkOperationCollectionOrmTemplate)newItem.MarkOperations.FilterByMarkOperationID(mark.MarkOperationID))[0];
                        orgMark.Delete();
                        break;
                    case EntityAction.UPDATE:
                        orgMark = ((MarkOperationCollectionOrmTemplate)newItem.MarkOperations.FilterByMarkOperationID(mark.MarkOperationID))[0];
                        orgMark.MarkType = mark.MarkType;
                        orgMark.Label = mark.Label;
                        orgMark.X1 = System.Convert.ToDecimal(mark.X1);
                        if (!string.IsNullOrEmpty(mark.X2))
                        {
                            orgMark.X2 = System.Convert.ToDecimal(mark.X2);
                        }
                        // Unlike insert, update always overwrites Label, even when it is empty;
                        // Justification, as on insert, is converted only when it is given.
                        if (!string.IsNullOrEmpty(mark.Justification))
                        {
                            orgMark.Justification = System.Convert.ToInt32(mark.Justification);
                        }
                        orgMark.Version = mark.Version + 1;
                        break;
                }
            }

        }
        /// <summary>
        /// Updates the row and marks its report entry "Modified", then processes cuts and marks
        /// only when their lists are non-empty. Unlike the add path, both lists must be non-null
        /// here, because Count is read directly.
        /// </summary>
        private void UpdateMaterailListDetail(DataManager dm, Product prod, MaterialListDetailCollection details)
        {

            MaterialListDetail newItem = UpdateMaterialListDetail(details, prod, prod.MaterialListDetailID);
            //add record for report table.
            UpdateMaterialListDetailReportItems(dm, newItem, OperationForReport.Modified.ToString());

            
         
            
            if(prod.CutOperations.Count>0)
            {
                UpdateCutOperations(dm, newItem, prod);
            }            
            if(prod.MarkOperations.Count >0)
            {
                UpdateMarkOperations(dm, newItem, prod);
            }

        }
    }
}
