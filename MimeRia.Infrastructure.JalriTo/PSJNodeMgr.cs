/*
 * Builds PSJNode trees from ProjectGrouping, job, material-list and product data in the database.
 * Each public Get method returns a root node whose Children ArrayList holds one level of child
 * nodes, so a caller fetches one level per call. Most queries run through the single dbmgr, and
 * its QueryCriteria is shared state: each method clears and rebuilds it before querying. The
 * exception is GetNodes for uid "-1", which relies on the criteria GetRoot sets just before
 * calling it. GetProductState and FillProductFeature each open their own DataManager on Config.Dsn
 * and release its connection in finally.
 */
#region using directives

using System ;
using System.Collections ;
using System.Data ;
using OrmLib;

#endregion using directives

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Summary description for PSJNodeMgr.
	/// </summary>
	[CLSCompliant(true)]
	public class PSJNodeMgr
	{
		#region variables
		/// <summary>
		/// Shared by every query method here; criteria added to its QueryCriteria stay in place
		/// until the next Clear.
		/// </summary>
		private DataManager dbmgr;
		/// <summary>
		/// Passed to usp_GetJobs when GetNodes lists jobs; it stays DateTime.MinValue until
		/// JobCutOffData is set.
		/// </summary>
		private DateTime jobCutOffData;
		#endregion variables

		#region constructors

		public PSJNodeMgr()
		{
			dbmgr = new DataManager (Config.Dsn);
		}

		public PSJNodeMgr(string connString)
		{
			dbmgr = new DataManager (connString);
		}

		/// <summary>
		/// Write-only; set it before calling GetNodes with isJob true, or the job listing runs with
		/// DateTime.MinValue.
		/// </summary>
		public DateTime JobCutOffData
		{
			set{jobCutOffData = value;}
		}

		/// <summary>
		/// Passes childId 0, which means no ChildID filter is added.
		/// </summary>
		public PSJNode GetNodes (string uid, bool isJob)
		{
			return (GetNodes(uid, 0, isJob));
		}

		/// <summary>
		/// Returns the procedure's only table, or null when the procedure returns no DataSet or
		/// returns more than one table.
		/// </summary>
		public DataTable GetNoChildrenNodes()
		{
			DataSet ds = StoredProcedures.usp_GetNoChildrenNodes();
			if (ds != null && ds.Tables.Count == 1)
			{
				return ds.Tables[0];
			}
			else
				return null;
		}


		/// <summary>
		/// Picks its source by case. With isJobNode, it runs usp_GetJobs with uid as an integer id
		/// and the cut-off date. With any uid other than "-1", it selects non-deleted groupings
		/// whose ParentID is uid, plus ChildID when childId is not 0, sorted by FullName. With
		/// "-1", it uses whatever criteria are already on dbmgr.
		/// </summary>
		public PSJNode GetNodes(string uid, int childId, bool isJobNode)
		{
			ProjectGroupingCollection pgc = null;
			PSJNode RootNode = new PSJNode();
			RootNode.Uid = uid;
			if (isJobNode)
			{
				// Convert.ToInt32 throws FormatException if uid is not numeric.
				pgc = ConvertToPG(StoredProcedures.usp_GetJobs(Convert.ToInt32(uid), jobCutOffData));
			}
			else if (uid != "-1")
			{
				dbmgr.QueryCriteria.Clear();
				dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ParentID, uid);
				dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.IsDelete, false);

				if (childId != 0)
				{
					dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ChildID, childId);
				}
				pgc = dbmgr.GetProjectGroupingCollection().SortByFullName(SortDirection.Ascending);
			}
			else
			{
				// No Clear here, so the query runs with the criteria left on dbmgr; GetRoot adds
				// ParentID = -1 just before calling.
				pgc = dbmgr.GetProjectGroupingCollection().SortByFullName(SortDirection.Ascending);
			}

			ArrayList al = new ArrayList();

			foreach (ProjectGrouping pg in pgc)
			{
				// For "-1", the first grouping in FullName order becomes the root itself and the
				// loop stops, so Children ends up empty.
				if (uid == "-1")
				{
					RootNode.Uid = pg.Uid.ToString();
					RootNode.Nodetext = pg.SName;
					RootNode.Imageindex = (int)pg.ImageIndex;

					break;
				}
				else
				{
					PSJNode node = new PSJNode();
                    
					node.Nodetext = pg.SName;
					node.Uid = pg.Uid.ToString();
					// Example: with uid "12", a row with ImageIndex 3 and ChildID 40 gives
					// ProjectId 12, JobId "0", SiteId 40, and a status from GetSiteStatus("40").
					node.ProjectId = pg.ImageIndex == 3 ? Convert.ToInt32(uid) : 0;
					node.JobId = pg.ImageIndex == 4 ? pg.ChildID.ToString() : "0";
					if (pg.ImageIndex == 4)
						node.SiteId = node.SiteId;
					else if (pg.ImageIndex == 3)
						node.SiteId = Convert.ToInt32(pg.ChildID.ToString());
					else
						node.SiteId = 0;
					
					node.Imageindex = (int)pg.ImageIndex;
					node.ParentId = Convert.ToInt32(pg.ParentID.ToString()); 
					node.ChildId = pg.ChildID.ToString() ;
					node.CompletionDateTime = pg.CreationDateTime.ToString();
					// ImageIndex 3 rows read Status from Site and ImageIndex 2 rows from Project,
					// both keyed by ChildID. Both helpers clear and refill dbmgr's criteria, so
					// any later query must rebuild its own.
					if (pg.ImageIndex == 3)
					{
						node.Status = GetSiteStatus(pg.ChildID.ToString());
					}
					else if (pg.ImageIndex == 2)
					{
						node.Status = GetProjectStatus(pg.ChildID.ToString());
					}
					node.FullName = pg.FullName;
					// FillJobFeature can overwrite SiteId and Status with values from JobEntity.
					if (pg.ImageIndex == 4)
					{
						FillJobFeature (ref node, node.JobId);
					}
					al.Add (node);
				}
			}

			RootNode.Children = al;

			return RootNode;
		}

		/// <summary>
		/// Reads only the first table; every row becomes a ProjectGrouping bound to dbmgr.
		/// </summary>
		private ProjectGroupingCollection ConvertToPG(DataSet ds)
		{
			ProjectGroupingCollection pgc = new ProjectGroupingCollection();
			foreach (DataRow dr in ds.Tables[0].Rows)
			{
				ProjectGrouping pg = new ProjectGrouping(dbmgr,dr);
				pgc.Add(pg);
			}
			return pgc;
		}


		/// <summary>
		/// Throws if no project matches, because pjcol[0] is read without a count check. It runs on
		/// dbmgr, and the finally block releases only the separate dManager, leaving dbmgr open.
		/// </summary>
		private string GetProjectStatus(string projectId)
		{
			string status = String.Empty;
			DataManager dManager = new DataManager (Config.Dsn);
			try
			{
				dbmgr.QueryCriteria.Clear();
				dbmgr.QueryCriteria.And(JoinPath.Project.Columns.ProjectID, projectId);
				ProjectCollection pjcol = dbmgr.GetProjectCollection();
				status = pjcol[0].Status;
			}
			catch
			{
				throw;
			}
			finally
			{
				ReleaseConnection(dManager);
			}
			return status;
		}


		/// <summary>
		/// Reads Status from the first Site row with that id. If no Site row matches, reading
		/// stcol[0] fails and the exception is rethrown to GetNodes.
		/// </summary>
		private string GetSiteStatus(string siteId)
		{
			string status = String.Empty;
			try
			{
				dbmgr.QueryCriteria.Clear();
				dbmgr.QueryCriteria.And(JoinPath.Site.Columns.SiteID, siteId);
				SiteCollection stcol = dbmgr.GetSiteCollection();
				status = stcol[0].Status;
			}
			catch
			{
				throw;
			}
			return status;
		}

		/// <summary>
		/// Closes and disposes the connection only when one exists and its state is not Closed; a
		/// null manager is ignored. It always returns true.
		/// </summary>
		private bool ReleaseConnection(DataManager dManager)
		{
			if(dManager != null)
			{
				if(dManager.Connection != null && dManager.Connection.State != ConnectionState.Closed)
				{  
					dManager.Connection.Close();
					dManager.Connection.Dispose();
				}
			}
			return true;
		}

		/// <summary>
		/// Lists the rows of material list uid that have IsCuttable set, as image 5 nodes. With
		/// isGroupBy true, rows sharing a ProductDescription yield one node, so rows A, A, B give
		/// two nodes; with false they give three. Each node costs two extra queries, through
		/// GetProductState and FillProductFeature.
		/// </summary>
		public PSJNode GetProductForJob(int uid, bool isGroupBy)
		{
			PSJNode RootNode = new PSJNode();
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, uid);
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.IsCuttable, "true");
			ArrayList al = new ArrayList();
			ArrayList alAggregatedProductDescription = new ArrayList();

			foreach (MaterialListDetail mld in dbmgr.GetMaterialListDetailCollection())
			{
				if(!alAggregatedProductDescription.Contains(mld.ProductDescription)||(isGroupBy==false))
				{
					PSJNode node = new PSJNode();
                    
					node.Nodetext = mld.ProductDescription;
					node.Uid = mld.ProductID;
					node.ProductId = mld.ProductID;
					node.Imageindex = 5;
					node.JobId = uid.ToString() ;
					// GetProductState queries through its own DataManager, so dbmgr's criteria
					// stay untouched while its collection is being looped.
					node.State = this.GetProductState(mld.ProductID, uid.ToString());
					node.OutfeedOptimization = mld.OutfeedOptimization;
					FillProductFeature(ref node, node.ProductId);
					al.Add (node);
					alAggregatedProductDescription.Add(mld.ProductDescription);
				}
				
			}

			RootNode.Children = al;

			return RootNode;
		}


		/// <summary>
		/// Copies job fields from JobEntity and swallows any exception. Fields set before the
		/// failure keep their new values, and the remaining fields keep whatever they held before.
		/// </summary>
		private void FillJobFeature(ref PSJNode jobNode, string jobId)
		{
			string strJobState = String.Empty;

			try
			{
				JobEntity je = new JobEntity(jobId);
				strJobState = je.PopulateData().ToString();
				jobNode.OutfeedOptimization = je.OutfeedOptimization;
				jobNode.State = strJobState;
				jobNode.Status = je.JOBStatus;
				jobNode.AltJobNo = je.AltJob;
				jobNode.PlanLevel = je.PlanLevel;
				jobNode.SiteId = je.SiteId;
                jobNode.DeliveryDateTime = je.DeliveryDate.ToString();
			}
			catch(Exception)
			{
			}
		}

		/// <summary>
		/// Returns "Batch" if at least one row for this job and product has State "Batch",
		/// otherwise "Init". Exceptions propagate after the connection is released.
		/// </summary>
		private string GetProductState(string productId, string jobId)
		{
			DataManager dManager = new DataManager (Config.Dsn);
			string productState = String.Empty;

			try
			{
				dManager.QueryCriteria.Clear();
				dManager.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, jobId);
				dManager.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.ProductID, productId);
				dManager.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.State, "Batch");
                
				MaterialListDetailCollection mlcol  = dManager.GetMaterialListDetailCollection();

				if (mlcol.Count > 0)
					productState = "Batch";
				else
					productState = "Init";
			}
			catch
			{
				throw;
			}
			finally
			{
				this.ReleaseConnection(dManager);
			}

			return productState;
		}

		/// <summary>
		/// Sets series and width only when exactly one TJProduct row matches; zero or several
		/// matches leave the node unchanged. A non-numeric productId makes Convert.ToInt32 throw,
		/// and the exception is rethrown after the connection is released.
		/// </summary>
		private void FillProductFeature(ref PSJNode productNode, string productId)
		{
			DataManager dManager = new DataManager (Config.Dsn);
			try
			{
				dManager.QueryCriteria.Clear();
				dManager.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, Convert.ToInt32(productId));
				TJProductCollection tjProdCol  = dManager.GetTJProductCollection();
				if (tjProdCol.Count == 1)
				{
					productNode.ProductSeries = tjProdCol[0].Series;
					productNode.ProductWidth = tjProdCol[0].Width.ToString();
				}
			}
			catch
			{
				throw;
			}
			finally
			{
				this.ReleaseConnection(dManager);
			}
		}

		/// <summary>
		/// Returns image 7 leaf nodes for one job, product and bundle. A null or empty bundleId
		/// matches rows whose BundleNumber is null or empty, the same rows GetBundlesForProduct
		/// groups under an empty Uid.
		/// </summary>
		public PSJNode GetPiecesForBundle(string jobId, string productId, string bundleId)
		{
			PSJNode RootNode = new PSJNode();
			
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, jobId);
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.ProductID, productId);
			if (bundleId == String.Empty || bundleId == null )
			{
				DataManager.CriteriaGroup cg = new DataManager.CriteriaGroup();
				cg.Or(JoinPath.MaterialListDetail.Columns.BundleNumber, null);
				cg.Or(JoinPath.MaterialListDetail.Columns.BundleNumber, String.Empty);
				dbmgr.QueryCriteria.And(cg);
			}
			else
			{			
				dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.BundleNumber, bundleId);
			}
			MaterialListDetailCollection mlcol  = dbmgr.GetMaterialListDetailCollection();

			ArrayList al = new ArrayList();
			foreach (MaterialListDetail mld in mlcol)
			{
				PSJNode node = new PSJNode();

				node.CutOrder = mld.CutOrder;
				node.Nodetext = mld.PlotLabel;
				node.Imageindex = 7;
				node.Quantity = (int)mld.ProductQuantity;
				node.DecimalLength = (decimal)mld.DecimalLength;
				node.PanelNumber = mld.PanelNumber;
				node.Uid = mld.MaterialListDetailID.ToString();
				node.JobId = jobId;
				// Copies the requested bundleId rather than the row's BundleNumber.
				node.BundleNumber = bundleId;
				node.PlotLabel = mld.PlotLabel;
				node.ProductId = mld.ProductID;
				node.ProductDescription = mld.ProductDescription;
				node.IsBlocking = (bool)mld.IsBlocking;
				node.IsCuttable = (bool)mld.IsCuttable;
				node.ArchiCADID = mld.ArchiCADID.ToString();
				node.OutfeedOptimization = mld.OutfeedOptimization;
				node.LengthDescription = mld.LengthDescription;
				node.State = mld.State;
				node.UOM = mld.UnitOfMeasurement;
				al.Add (node);
			}
			RootNode.Children = al;
			return RootNode;
		}

		/// <summary>
		/// Builds one image 6 node per distinct BundleNumber among the rows for this job and
		/// product, in the order the collection returns them.
		/// </summary>
		public PSJNode GetBundlesForProduct(string jobId, string productId)
		{
			PSJNode RootNode = new PSJNode();
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, jobId);
			dbmgr.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.ProductID, productId);
			MaterialListDetailCollection mlcol  = dbmgr.GetMaterialListDetailCollection();
			ArrayList al = new ArrayList();
			ArrayList alBundle = new ArrayList();

			foreach (MaterialListDetail mld in mlcol)
			{
				if(!alBundle. Contains (mld.BundleNumber))
				{
					PSJNode node = new PSJNode();
					// DBNull.Value.ToString() is the empty string, so null and empty bundle
					// numbers both give an empty Uid. Nodetext and BundleNumber keep the raw
					// value.
					node.Uid = mld.BundleNumber == System.DBNull.Value.ToString() || mld.BundleNumber == null ? String.Empty : mld.BundleNumber;
					node.Nodetext = mld.BundleNumber;
					node.Imageindex = 6;
					node.JobId = jobId;
					node.BundleNumber = mld.BundleNumber;
					node.OutfeedOptimization = mld.OutfeedOptimization;
					node.ProductId = productId;
					al.Add (node);
					alBundle.Add (mld.BundleNumber);
				}
				
			}
			RootNode.Children = al;
			return RootNode;
		}

        /// <summary>
        /// Marks a project grouping as deleted
        /// </summary>
        /// <param name="uid"></param>
		public void DeleteNode(int uid)
		{
			dbmgr.QueryCriteria.Clear();
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.Uid, uid);
            dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.IsDelete, false);

            ProjectGrouping pg = dbmgr.GetProjectGrouping();

            if (pg == null)
				throw new ApplicationException ("No projectgrouping found for " + uid.ToString());

			pg.IsDelete = true;
			dbmgr.CommitAll();
		}

		/// <summary>
		/// Sets criteria that GetNodes("-1") then queries without clearing. Clearing dbmgr between
		/// the two calls would make the root the first grouping in the whole table, sorted by
		/// FullName.
		/// </summary>
		public PSJNode GetRoot()
		{
			dbmgr.QueryCriteria.Clear();
			dbmgr.QueryCriteria.And(JoinPath.ProjectGrouping.Columns.ParentID, -1);

			return GetNodes ("-1", false);
		}
		#endregion constructors
	}
}
