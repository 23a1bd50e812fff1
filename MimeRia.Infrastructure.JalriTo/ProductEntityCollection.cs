/*
 * Turns the material list detail rows of one job into ProductEntity objects. PopulateSelectedData
 * loads the job's material list header and caches its project path. It keeps only the Init details
 * that no Batch detail has taken over and merges them into one entity per product ID, with summed
 * quantity and length, storing the result in Entities. GetProductList instead builds one entity
 * per job-piece detail without merging. Both methods write header values into instance fields
 * before their detail loop, and the entity builders copy those fields.
 */
using System;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    public class ProductEntityCollection
    {
        private string jobID;
        private ProductEntity[] entities;
        /// <summary>
        /// Shared by every query of this instance; each query clears QueryCriteria first, since
        /// conditions would otherwise pile up from the previous query.
        /// </summary>
        private DataManager dbmgr;
        /// <summary>
        /// Header values cached from the last material list load and copied into each entity built
        /// afterwards.
        /// </summary>
        private string projectGroup;
        private string project;
        private string site;
        private string jobType;
        private string uom;
        private string siteName;
        private string materialListName;
        private string level;
        private string outfeedOptimization;
        private string projectName;
        private string connStr;

        /// <summary>
        /// Maps a material list ID (as a string) to its project path from usp_GetProjectPath, so
        /// the stored procedure runs once per list for the life of this instance.
        /// </summary>
        private System.Collections.Hashtable ht = new System.Collections.Hashtable();

        public ProductEntityCollection(string jobID)
        {
            this.jobID = jobID;

            connStr = Config.Dsn;
            dbmgr = new DataManager(Config.Dsn);
        }

        public ProductEntityCollection(string jobID, string connStr)
        {
            this.jobID = jobID;
            this.connStr = connStr;
            dbmgr = new DataManager(connStr);
        }

        public String JobID
        {
            get { return jobID; }
            set { jobID = value; }
        }

        public ProductEntity[] Entities
        {
            get { return entities; }
            set { entities = value; }
        }

        /// <summary>
        /// Builds one entity per detail whose PieceFunction is "job", in ascending plot label
        /// order, with no merging: TotLinFtg is the row's own DecimalLength, not multiplied by
        /// quantity. outfeedOptimization and uom keep whatever an earlier PopulateSelectedData call
        /// left in them.
        /// </summary>
        private ProductEntity[] GetProductList()
        {
            System.Collections.ArrayList productsList = new System.Collections.ArrayList();

            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobID);

            MaterialList materialListRow = dbmgr.GetMaterialList(FetchPath.MaterialList.Site,
                FetchPath.MaterialList.Site.Project,
                FetchPath.MaterialList.Site.Project.ProjectGrouping);

            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, jobID);
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ImageIndex, 4);

            // Here the project group is always empty; only PopulateSelectedData fills it.
            projectGroup = "";

            project = materialListRow.Site.Project.ProjectName;

            site = materialListRow.Site.SiteName;
            materialListName = materialListRow.MaterialListName;
            projectName = materialListRow.Site.Project.ProjectName;
            level = materialListRow.PlanLevel;
            siteName = materialListRow.Site.SiteName;

            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, jobID);
            dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.PieceFunction, "job");

            MaterialListDetailCollection detailTable = dbmgr.GetMaterialListDetailCollection().SortByPlotLabel(SortDirection.Ascending);

            foreach (MaterialListDetail rowx in detailTable)
            {
                ProductEntity product = new ProductEntity();

                product.TotLinFtg = (decimal)rowx.DecimalLength;
                product.Quantity = (int)rowx.ProductQuantity;
                product.ProductId = rowx.ProductID;

                product.OutfeedOptimization = outfeedOptimization;
                product.Level = level;
                product.JobType = jobType;
                product.IsCuttable = (bool)rowx.IsCuttable;
                product.Job = materialListName;
                product.JobID = jobID;
                product.Project = project;
                product.Product = rowx.ProductDescription;
                product.ProjectName = projectName;
                product.Site = site;
                product.SiteName = siteName;
                product.MaterialListName = materialListName;
                product.ProjectGroup = projectGroup;
                product.Uom = uom;

                productsList.Add(product);
            }

            return (ProductEntity[])productsList.ToArray(typeof(ProductEntity));
        }

        /// <summary>
        /// Example after filtering and sorting: A qty 2 length 10, A qty 1 length 5, B qty 3 length
        /// 4. The first A gives sumQty 2 and sumLen 20, and the second gives 3 and 25. At B the
        /// product changes, so A is emitted with 3 and 25. B then starts at 3 and 12 and is emitted
        /// as the last row. With no unbatched rows the result is an empty array.
        /// </summary>
        public ProductEntity[] PopulateSelectedData()
        {
            System.Collections.ArrayList productsList = new System.Collections.ArrayList();

            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobID);


            MaterialList materialListRow = dbmgr.GetMaterialList(FetchPath.MaterialList.Site,
                                                                                                FetchPath.MaterialList.Site.Project,
                                                                                                FetchPath.MaterialList.Site.Project.ProjectGrouping);
            site = materialListRow.Site.SiteName;
            materialListName = materialListRow.MaterialListName;


            // The path comes back through the ref string and is cached per material list, so
            // repeated calls skip the stored procedure.
            if (!ht.Contains(materialListRow.MaterialListID.ToString()))
            {
                String temp = string.Empty;

                StoredProcedures.usp_GetProjectPath((int)materialListRow.Site.Project.Uid, ref temp);

                ht.Add(materialListRow.MaterialListID.ToString(), temp);
            }
            this.projectGroup = (string)ht[materialListRow.MaterialListID.ToString()];

            project = materialListRow.Site.Project.ProjectName;

            projectName = materialListRow.Site.Project.ProjectName;
            level = materialListRow.PlanLevel;
            siteName = materialListRow.Site.SiteName;
            outfeedOptimization = materialListRow.OutfeedOptimization;
            
            dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID,jobID);
            // The OR group is added as one AND term, so the filter reads ID AND state in (Init,
            // Batch) AND (job OR prepull); Batch rows are needed to tell which Init rows are
            // already covered.
            dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.State, new string[] { "Init", "Batch" }, MatchType.InSet);

            DataManagerBase.CriteriaGroup group = dbmgr.QueryCriteria.NewGroup();

            group.Or(JoinPath.MaterialListDetail.Columns.PieceFunction, "job");
            group.Or(JoinPath.MaterialListDetail.Columns.PieceFunction, "prepull");

            dbmgr.QueryCriteria.And(group);

            MaterialListDetailCollection detailTable = dbmgr.GetMaterialListDetailCollection().SortByArchiCADID(SortDirection.Ascending);

            System.Collections.ArrayList unbatchedDetails = GetUnbatchedMaterialListdetail(detailTable);

            // The collection is refilled with only the unbatched rows. Their order comes from
            // Hashtable keys, so they are re-sorted by product ID.
            detailTable.Clear();

            foreach(MaterialListDetail row in unbatchedDetails)
            {
                detailTable.Add(row);
            }
                
            // The grouping loop emits a product whenever the ID changes, so rows with the same ID
            // must be adjacent.
            detailTable.SortByProductID(SortDirection.Ascending);

            string productID = null;
            MaterialListDetail lastRow = null;
            int sumQty = 0;
            decimal sumLen = 0M;
            int count = 0;
            foreach (MaterialListDetail row in detailTable)
            {
                // Each entity takes its unit from its own row in CreateEntity; this field just
                // ends with the last row's unit.
                uom = row.UnitOfMeasurement;
                string curID = row.ProductID;

                // if this is new product
                if (productID != curID)
                {
                    if (productID != null)
                    {
                        CreateEntity(lastRow, sumLen, productsList, sumQty);
                    }

                    productID = curID;

                    sumQty = (int)row.ProductQuantity;
                    sumLen = (decimal)(int)row.ProductQuantity * (decimal)row.DecimalLength;
                }
                else
                {
                    sumQty += (int)row.ProductQuantity;
                    sumLen += (decimal)(int)row.ProductQuantity * (decimal)row.DecimalLength;
                }

                count++;
                // The last group has no following row to trigger it, so it is emitted when the
                // counter reaches the number of unbatched rows.
                if (count == unbatchedDetails.Count)
                {
                    CreateEntity(row, sumLen, productsList, sumQty);
                }

                lastRow = row;
            }

            entities = (ProductEntity[])productsList.ToArray(typeof(ProductEntity));

            return entities;
        }

        /// <summary>
        /// Quantity and length are the group sums. Product ID, description, cuttability and detail
        /// ID come from the row passed in, which is the group's last row.
        /// </summary>
        private void CreateEntity(
            MaterialListDetail row, decimal len,
            System.Collections.ArrayList products, int qty)
        {
            ProductEntity product = new ProductEntity();
            product.TotLinFtg = len;
            product.Quantity = qty;
            product.ProductId = row.ProductID;
            products.Add(product);

            product.OutfeedOptimization = outfeedOptimization;
            product.Level = level;
            product.JobType = jobType;
            product.IsCuttable = (bool)row.IsCuttable;
            product.Job = materialListName;
            product.JobID = jobID;
            product.Project = project;
            product.Product = row.ProductDescription;
            product.ProjectName = projectName;
            product.Site = site;
            product.SiteName = siteName;
            product.MaterialListName = materialListName;
            product.ProjectGroup = projectGroup;
            product.Uom = row.UnitOfMeasurement;

            product.materialListDetailId = row.MaterialListDetailID;
            // Overrides the header value set above, so each entity carries its row's own outfeed
            // optimization.
            product.OutfeedOptimization = row.OutfeedOptimization;
        }

        /// <summary>
        /// Returns the Init rows whose MaterialListDetailID is not the root ID of any job or
        /// prepull Batch row. For example, Init rows 7 and 9 plus a Batch row with root 7 leave
        /// only row 9. IDs are compared as strings, and a repeated Init ID keeps its first row.
        /// </summary>
        private System.Collections.ArrayList GetUnbatchedMaterialListdetail(MaterialListDetailCollection details)
        {
            System.Collections.ArrayList unBatched = new System.Collections.ArrayList();

            System.Collections.Hashtable initDetails = new System.Collections.Hashtable();
            System.Collections.Hashtable batchDetails = new System.Collections.Hashtable();

            foreach(MaterialListDetail row in details)
            {
                if (row.State.Equals("Init"))
                {
                    if (!initDetails.ContainsKey(row.MaterialListDetailID.ToString()))
                    {
                        initDetails.Add(row.MaterialListDetailID.ToString(), row);
                    }
                }

                if (row.State.Equals("Batch"))
                {
                    if (row.PieceFunction.Equals("job") || row.PieceFunction.Equals("prepull"))
                    {
                        if (!batchDetails.ContainsKey(row.MaterialListDetailRootID.ToString()))
                        {
                            batchDetails.Add(row.MaterialListDetailRootID.ToString(), row.MaterialListDetailRootID.ToString());
                        }
                    }
                }
            }

            foreach (string detailID in initDetails.Keys)
            {
                if (! batchDetails.ContainsKey(detailID))
                {
                    unBatched.Add(initDetails[detailID]);
                }
            }

            return unBatched;
        }

    }
}
