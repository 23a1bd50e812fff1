/*
 * Builds a tree of PSJData nodes from a DataSet that JobPersistenceManager reads, and converts
 * between those light tree nodes and full PSJBase entities so they can be read, saved, moved,
 * deleted, locked and have their status changed. Tree building needs the psjDataSet field loaded
 * first, through GetPSJData, GetPSJTreeData() or RefreshPSJDataSet; GetPSJTreeData(node) then
 * filters its rows by ParentId, recursing level by level. Entity reads copy a node's identity into
 * a PSJBase and let the persistence manager fill it. Child collections of the returned entities
 * are wired so that each change is saved and then raised again through EntityChanged. The lockObj
 * field holds the last lock taken, and Save and the one-argument ReleaseLock clear it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Xml;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.Jobs.Interface.Constants;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.PersistenceManager.JobManager;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Modules.SharedServices.Services.Interface;
using ProjectGrouping = MimeRia.Infrastructure.Interface.BusinessEntities.ProjectGrouping;
using Project = MimeRia.Infrastructure.Interface.BusinessEntities.Project;
using Site = MimeRia.Infrastructure.Interface.BusinessEntities.Site;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace MimeRia.Modules.Jobs.Services
{
	/// <summary>
	/// Gets the work item by constructor injection and the progress bar and config services by
	/// property injection.
	/// </summary>
	public class JobDataService : bribeLioBusinessService, IJobDataService
	{
		/// <summary>
		/// Filter expression for DataTable.Select, with {0} replaced by the parent id; parent 5
		/// gives ParentId='5'.
		/// </summary>
		string ROW_FILTER = "ParentId='{0}'";
		/// <summary>
		/// Used only by GetProducts, whose query criteria live on this shared instance.
		/// </summary>
		DataManager dataManager = (DataManager)EntityHelper.GetDataManager();
		/// <summary>
		/// The one persistence manager behind every read, save, move, delete, lock and status call
		/// in this class.
		/// </summary>
		JobPersistenceManager jobManager = new JobPersistenceManager();
		/// <summary>
		/// Shared by GetRows, GetPSJTreeData and GetDataSet and replaced on each reload; table 0 is
		/// looked up by UID parents, table 1 by job primary keys.
		/// </summary>
		DataSet psjDataSet;
		/// <summary>
		/// Starts at construction time; GetPSJData moves it back by the configured months, and
		/// RefreshPSJDataSet reuses whatever value it holds.
		/// </summary>
		DateTime cutOffDate = DateTime.Now;
		/// <summary>
		/// The lock from the latest GetLock call, overwritten on each call and set to null by the
		/// one-argument ReleaseLock.
		/// </summary>
		OptifabLock lockObj;
		RenvoRaConfigService cutConfigService;
		bribeLioWorkItem bribelioWI;
		IiLevelProgressBarService progressBarService;

		public JobDataService([ServiceDependency]bribeLioWorkItem bribelioWI)
		{
			this.bribelioWI = bribelioWI;
		}

		#region Public Variables and Events

		[ServiceDependency]
		public IiLevelProgressBarService ProgressBarService
		{
			get { return progressBarService; }
			set { progressBarService = value; }
		}

		[ServiceDependency]
		public RenvoRaConfigService CutConfigService
		{
			get { return cutConfigService; }
			set { cutConfigService = value; }
		}

		/// <summary>
		/// Raised after a change reported by a wired entity collection has been saved.
		/// </summary>
		public event EntityChangedHandler EntityChanged;
		#endregion

		#region Public Methods

		#region RetrieveHierarchy
		public PSJData GetPSJTreeData()
		{
			try
			{
				// Reloads with the Open filter and the current cutOffDate before the tree is built
				// from it.
				this.RefreshPSJDataSet("Open");
				PSJData parentNode = new PSJData();
				// UID 1 makes rows whose ParentId is '1' the top-level children of this root.
				parentNode.UID = 1;
				parentNode.NodeType = PSJNodeType.Root;
				parentNode.Version = GetRootNodeVersion();
				parentNode.Description = "bribeLio, by Midador";
				return GetPSJTreeData(parentNode);
			}
			catch (bribeLioException)
			{
				throw;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Reads a new data set for the given status filter, reusing the cutOffDate field as it
		/// stands.
		/// </summary>
		private void RefreshPSJDataSet(string statusfilter)
		{
			try
			{
				psjDataSet = jobManager.ReadPSJData(cutOffDate, statusfilter);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Reads the JobsLookbackMonths setting; a missing entry or empty value gives 0, which
		/// leaves the cut-off at the current time. A value of "6" gives 6, and Convert.ToInt32
		/// throws on non-numeric text.
		/// </summary>
		private int GetCutOffMonths()
		{
			int val = 0;
			try
			{
				if (CutConfigService.GetConfigValue("JobsLookbackMonths") != null
				   && !string.IsNullOrEmpty(CutConfigService.GetConfigValue("JobsLookbackMonths").NewValue))
				{
					val = Convert.ToInt32(CutConfigService.GetConfigValue("JobsLookbackMonths").NewValue);
				}

				return val;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Any change type other than Unchanged or Moved is reported as Deleted.
		/// </summary>
		public NodeStatus IsMovedOrDeleted(PSJData node)
		{
			NodeChangeType type = jobManager.IsMovedOrDeleted(node);
			if (type == NodeChangeType.Unchanged) return NodeStatus.UnChanged;
			if (type == NodeChangeType.Moved) return NodeStatus.Moved;
			return NodeStatus.Deleted;
		}

		public int GetRootNodeVersion()
		{
			try
			{
				return jobManager.GetRootNodeVersion();
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Rebuilds the subtree under parentNode from psjDataSet and returns the same instance. Job
		/// nodes look up their children by PrimaryKey in table 1, and all other nodes by UID in
		/// table 0. A job with key 42 therefore gets its children from table 1 rows with ParentId
		/// '42'.
		/// </summary>
		public PSJData GetPSJTreeData(PSJData parentNode)
		{
			try
			{
				int parentId = 0;
				if (parentNode.NodeType == PSJNodeType.Job) parentId = parentNode.PrimaryKey;
				else parentId = parentNode.UID;
				// Clearing first makes a repeated call rebuild the children instead of adding
				// duplicates.
				parentNode.Children.Clear();

				DataRow[] rows = this.GetRows(parentId, parentNode.NodeType == PSJNodeType.Job);
				foreach (DataRow currentRow in rows)
				{
					PSJData psjNode = new PSJData();
					psjNode.UID = Convert.ToInt32(currentRow["Uid"]);
					//We need the line after setting the UID, because ParentId will be a calculated field
					int chid;
					// When ChildId is empty or not a number, PrimaryKey keeps the value a new
					// PSJData has.
					if (int.TryParse(currentRow["ChildId"].ToString(), out chid))
					{
						psjNode.PrimaryKey = Convert.ToInt32(currentRow["ChildId"]);
					}
					psjNode.NodeType = GetNodeType(Convert.ToInt32(currentRow["ImageIndex"]));
					psjNode.Parent = parentNode;
					// Status and State are read only when the loaded table has those columns.
					if(currentRow.Table.Columns.Contains("Status"))
						psjNode.Status = currentRow["Status"].ToString();
					if (currentRow.Table.Columns.Contains("State"))
						psjNode.State = currentRow["State"].ToString();
					psjNode.Version = Convert.ToInt32(currentRow["Version"].ToString());
					psjNode.Description = currentRow["Description"].ToString();
					parentNode.Children.Add(psjNode);

					// Chooses the lookup key for this child the same way as for the parent:
					// PrimaryKey for jobs, UID otherwise.
					parentId = psjNode.NodeType == PSJNodeType.Job ? psjNode.PrimaryKey : psjNode.UID;
					switch (psjNode.NodeType)
					{
						// Products are leaves and are never expanded.
						case PSJNodeType.Product:
							break;
						case PSJNodeType.Job:
							// Recurses only when the child has rows, so nodes with no children
							// keep an empty Children list.
							if (psjNode.NodeType != PSJNodeType.Product && (this.GetRows(parentId, psjNode.NodeType == PSJNodeType.Job).Length > 0))
							{
								GetPSJTreeData(psjNode);
							}
							break;
						default:
							if (psjNode.NodeType != PSJNodeType.Product && (this.GetRows(parentId, psjNode.NodeType == PSJNodeType.Job).Length > 0))
							{
								GetPSJTreeData(psjNode);
							}
							break;
					}
				}
				return parentNode;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// True selects table 1 and false selects table 0; matches are sorted by Description, and
		/// an empty array is returned when none match. psjDataSet must already be loaded.
		/// </summary>
		public DataRow[] GetRows(int parentId, bool isProduct)
		{
			try
			{
				int tableIndex = isProduct ? 1 : 0;
				return psjDataSet.Tables[tableIndex].Select(string.Format(ROW_FILTER, parentId.ToString()), "Description");
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Builds product nodes from the cuttable material list details of parentNode.PrimaryKey,
		/// keeping only the first detail for each ProductDescription. Each node takes the parent's
		/// primary key as its UID.
		/// </summary>
		PSJDataCollection GetProducts(PSJData parentNode)
		{
			try
			{
				ArrayList prodList = new ArrayList();
				PSJDataCollection prodCol = new PSJDataCollection();
				// Clears criteria left on the shared data manager by earlier queries so they don't
				// narrow this one.
				dataManager.QueryCriteria.Clear();
				dataManager.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.MaterialListID, parentNode.PrimaryKey);
				dataManager.QueryCriteria.And(JoinPath.MaterialListDetail.Columns.IsCuttable, true);
				MaterialListDetailCollection matCol = (MaterialListDetailCollection)dataManager.GetMaterialListDetailCollection();
				foreach (MaterialListDetail materialListDetail in matCol)
				{
					if (!prodList.Contains(materialListDetail.ProductDescription))
					{
						PSJData psjNode = new PSJData();
						psjNode.PrimaryKey = materialListDetail.MaterialListDetailID;
						psjNode.NodeType = PSJNodeType.Product;
						psjNode.Description = materialListDetail.ProductDescription;
						psjNode.UID = parentNode.PrimaryKey;
						psjNode.Parent = parentNode;
						prodCol.Add(psjNode);
						prodList.Add(materialListDetail.ProductDescription);
					}
				}
				return prodCol;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Maps a tree image index to a node type; any index not listed maps to Root.
		/// </summary>
		PSJNodeType GetNodeType(int imageIndex)
		{
			try
			{
				switch (imageIndex)
				{
					case (int)MainTreeImages.PROJECT_GROUP: return PSJNodeType.ProjectGrouping;
					case (int)MainTreeImages.CLOSED_JOB: return PSJNodeType.Job;
					case (int)MainTreeImages.CLOSED_FOLDER: return PSJNodeType.Site;
					case (int)MainTreeImages.PROJECT: return PSJNodeType.Project;
					case (int)MainTreeImages.PRODUCT: return PSJNodeType.Product;
					case (int)MainTreeImages.MATERIAL_LIST: return PSJNodeType.Piece;
					default: return PSJNodeType.Root;
				}
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public PSJData GetPSJData(string status)
		{
			try
			{
				// A lookback of 3 months sets the cut-off to three months before now; 0 keeps it
				// at now.
				cutOffDate = DateTime.Now.AddMonths(-GetCutOffMonths());
				psjDataSet = jobManager.ReadPSJData(cutOffDate, status);
				PSJData node = new PSJData();
				// Root with UID 1, as in GetPSJTreeData(), but without setting NodeType or
				// Description.
				node.UID = 1;
				node.Version = GetRootNodeVersion();
				return GetPSJTreeData(node);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}


		}

		/// <summary>
		/// Reloads the data set with the current cutOffDate and rebuilds the given node's subtree
		/// in place.
		/// </summary>
		public PSJData RefreshPSJData(PSJData node, string statusfilter)
		{
			try
			{
				RefreshPSJDataSet(statusfilter);
				return GetPSJTreeData(node);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public bool HasChildNodes(PSJData node)
		{
			throw new Exception("The method or operation is not implemented.");
		}
		#endregion

		#region Retrieve ORM Data
		/// <summary>
		/// Each call reads a new entity and subscribes the save-and-notify handler to its project
		/// collection.
		/// </summary>
		public ProjectGrouping GetProjectGrouping(PSJData node)
		{
			try
			{
				ProjectGrouping entity = new ProjectGrouping();
				Read(node, entity);
				entity.ProjectCollection.EntityChanged += new EntityChangedHandler(PSJCollection_EntityChanged);
				return entity;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		#region EntityChanged
		/// <summary>
		/// Saves the changed entity first and raises EntityChanged only after the save returns;
		/// null args are ignored.
		/// </summary>
		private void PSJCollection_EntityChanged(EntityChangedEventArgs args)
		{
			try
			{
				if (args != null)
				{
					//Save the entity
					jobManager.Save(args.PSJEntity,null);
					//notify tree service
					if (this.EntityChanged != null)
					{
						this.EntityChanged(args);
					}
				}
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		#endregion
		/// <summary>
		/// Gives the manager the progress bar service, copies the node's identity into the entity,
		/// and then lets the manager fill it.
		/// </summary>
		private void Read(PSJData node, PSJBase psjEntity)
		{
			try
			{
				jobManager.ProgressBarService = progressBarService;
				CopyPSJDataToPSJBase(node, psjEntity);
				jobManager.Read(psjEntity);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Maps PrimaryKey to ChildID; a node with no parent gets ParentVersion 0.
		/// </summary>
		void CopyPSJDataToPSJBase(PSJData psjData, PSJBase psjBase)
		{
			try
			{
				if (jobManager.ProgressBarService == null)
				{
					jobManager.ProgressBarService = progressBarService;
				}
				psjBase.ChildID = psjData.PrimaryKey;
				psjBase.UID = psjData.UID;
				psjBase.ParentID = psjData.ParentID;
				psjBase.Version = psjData.Version;
				psjBase.Description = psjData.Description;
				psjBase.ParentVersion = (psjData.Parent != null) ? psjData.Parent.Version : 0;
				psjBase.NodeType = psjData.NodeType;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public Project GetProject(PSJData node)
		{
			try
			{
				Project entity = new Project();
				Read(node, entity);
				// The handler is attached only when the read produced a site collection.
				if (entity.SiteCollection != null)
					entity.SiteCollection.EntityChanged += new EntityChangedHandler(PSJCollection_EntityChanged);
				return entity;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public Site GetSite(PSJData node)
		{
			try
			{
				Site entity = new Site();
				Read(node, entity);
				// The handler is attached only when the read produced a job collection.
				if (entity.JobCollection != null)
					entity.JobCollection.EntityChanged += new EntityChangedHandler(PSJCollection_EntityChanged);
				return entity;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Throws EntityMoved with the node type when the tree node's path differs from the path on
		/// the stored entity.
		/// </summary>
		void CheckAndThrowNodeMovedException(PSJData node, PSJBase psj)
		{
			try
			{
				if (node.GetFullPathName() != psj.FullPathName)
					throw new bribeLioException("EntityMoved", node.NodeType.ToString());
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// An ApplicationException from the read is reported as JobDeletedAlready, and any other
		/// non-bribeLio exception as JobManagerReadError.
		/// </summary>
		public Job GetJob(PSJData node)
		{
			try
			{
				Job entity = new Job();
				Read(node, entity);
				return entity;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (ApplicationException ex)
			{
				throw new bribeLioException("JobDeletedAlready", ex);
			}
			catch (System.Exception ex)
			{
				throw new bribeLioException("JobManagerReadError", ex);
			}
		}

		/// <summary>
		/// Reads the job that owns the node and returns a text report with one block for each
		/// distinct cuttable product name. For that name it adds up quantity and quantity times
		/// length over every cuttable entry. Entries of 3 at 10 and 2 at 5 give quantity 5 and
		/// linear 40, which GetLinealFeetForJob then formats.
		/// </summary>
		public string GetJoblinearFootage(PSJData node)
		{
			StringDimenConvert strdim = StringDimenConvert.GetInstance();
			System.Text.StringBuilder str = new System.Text.StringBuilder();
			Job joblin = new Job();
			Product product = new Product();
			product.ProductCollection = new ProductCollection();
			try
			{
				// Needs node.Parent; without it the NullReferenceException is wrapped as
				// JobManagerReadError.
				joblin.ChildID = node.Parent.PrimaryKey;
				joblin.ParentID = node.Parent.ParentID;
				joblin.UID = node.Parent.UID;
				((PSJBase)joblin).CopyFromPsjData(node);
				jobManager.Read(joblin);
				product.UID = joblin.UID;
				int quant = 0;
				decimal linear = 0;
				ProductCollection ProductList = (ProductCollection)joblin.ProductCollection.FindBy("ProductName",FilterCriteria.Unique);
				foreach (Product prod1 in ProductList)
				{
					if (prod1.IsCuttable)
					{
						ProductCollection prodList = (ProductCollection)joblin.ProductCollection.FindBy("ProductName", prod1.ProductName);
						// Resets both totals for each product name so sums don't carry over
						// between blocks.
						linear = quant = 0;
						prodList.ForEach(delegate(Product prod)
						{
							if (prod.IsCuttable)
							{
								int quantity = prod.ProductQuantity;
								decimal length = prod.DecimalLength;
								quant += quantity;
								linear += (quantity * length);
							}
						});
						str.AppendLine("Product Name\t      : " + prod1.ProductName.ToString()                 + "");
						str.AppendLine("Quantity\t\t      : " + quant.ToString()                              + "");
						str.AppendLine("Total Linear Footage     :" + strdim.GetLinealFeetForJob(Decimal.ToDouble(linear)) + "\n");
						str.AppendLine("-----------------------------------------------------------\n");				
					}
				}
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (ApplicationException ex)
			{
				throw new bribeLioException("JobDeletedAlready", ex);
			}
			catch (System.Exception ex)
			{
				throw new bribeLioException("JobManagerReadError", ex);
			}
			return str.ToString();
		}

		/// <summary>
		/// Adds up quantity and quantity times length for every product of the parent job whose
		/// name equals node.Description, cuttable or not, and formats the totals as three lines.
		/// </summary>
		public string GetproductlinearFootage(PSJData node)
		{
			try {
				StringDimenConvert strdim = StringDimenConvert.GetInstance();
				System.Text.StringBuilder str = new System.Text.StringBuilder();
				Job joblin = new Job();
				Product product = new Product();

				product.ProductCollection = new ProductCollection();
				joblin.ChildID = node.Parent.PrimaryKey;
				joblin.ParentID = node.Parent.ParentID;
				joblin.UID      = node.Parent.UID;
				jobManager.Read(joblin);
				product.CopyFromPsjData(node);
				product.UID = joblin.UID;
				int quant      = 0;
				decimal linear = 0;				
				foreach (Product prod in joblin.ProductCollection) {
					if (prod.ProductName == node.Description) {
						int quantity = 0;
						decimal length = 0;
						quantity = prod.ProductQuantity;
						length = prod.DecimalLength;
						quant += quantity;
						linear += (quantity * length);
					}
				}

				str.Append("Product Name\t      : " + node.Description + "\n");
				str.Append("Quantity \t\t      : " + quant.ToString() + "\n");
				str.Append("Total Linear Footage     :" + strdim.GetLinealFeetForJob(Decimal.ToDouble(linear)) + "\n");
				return str.ToString();
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Get Product Details
		/// </summary>
		/// <param name="node"></param>
		/// <returns></returns>
		public Product GetProduct(PSJData node)
		{
			try {
				jobManager.ProgressBarService  = progressBarService;
				Product product                = new Product();
				product.ProductCollection      = new ProductCollection();
				Job job                        = new Job();
				
				job.ChildID                    = node.Parent.PrimaryKey;
				job.ParentID     			   = node.Parent.ParentID;
				job.UID                        = node.Parent.UID;
				jobManager.Read(job);
				product.JobID                  = job.ChildID;
				// Taken from the version just read for the job, before CopyFromPsjData(node) is
				// applied to the job.
				product.ParentVersion          = job.Version;
				job.CopyFromPsjData(node);
				product.UID                    = job.UID;
				product.JobStatus              = job.Status;
				job.ProductCollection.ForEach(delegate(Product prod) {
					if (prod.ProductName == node.Description) {
						prod.JobID 			   = job.ChildID;
						prod.UID 	           = job.UID;
						product.ProductCollection.Add(prod);
					}
				});
				if (product.ProductCollection.Count > 0) {
					product.OutfeedOptimization = product.ProductCollection[0].OutfeedOptimization;
					product.ProductName = product.ProductCollection[0].ProductName;
					product.ProductID   = product.ProductCollection[0].ProductID;
					product.IsBatched   = product.ProductCollection[0].IsBatched;
					product.Status      = job.Status;
				}

				product.NodeType = PSJNodeType.Product;
				return product;
			}
			catch (bribeLioException ex) {
				throw ex;
			}
			catch (System.Exception) {
				throw;
			}
		}

		/// <summary>
		/// Get Piece Details
		/// </summary>
		/// <param name="node"></param>
		/// <returns></returns>
		public Piece GetPiece(PSJData node)
		{
			throw new Exception("The method or operation is not implemented.");
		}
		#endregion
		#region DeleteData
		/// <summary>
		/// Builds an entity of the node's own type and asks the manager to delete it; a false
		/// result is raised as CannotBeDeleted with the manager's message.
		/// </summary>
		public UpdateResult DeleteNode(PSJData node)
		{
			UpdateResult result = null;
			try
			{
				PSJBase psj = node.NewEntity();
				psj.CopyFromPsjData(node);
				//Delete the node here
				result = jobManager.Delete(psj);
			}
			catch (System.Exception ex)
			{
				throw ex;
			}
			if (!result.Result)
				throw new bribeLioException("CannotBeDeleted", result.Message);
			return result;
		}
		#endregion
		#region SaveData
		/// <summary>
		/// Saves and then releases the lock held in lockObj, if any; the release is skipped when
		/// Save throws.
		/// </summary>
		public UpdateResult Save(PSJBase psjBase, PSJData data)
		{
			UpdateResult result = null;
			result = jobManager.Save(psjBase,data);
			ReleaseLock(psjBase);
			return result;
		}

		public void UpdateJobStatus(PSJBase node)
		{
			jobManager.UpdateStatus(node);
		}

		/// <summary>
		/// Only on success are the new keys and versions copied back into the tree node.
		/// </summary>
		public UpdateResult SaveDefineBundles(ProductCollection products, PSJData job)
		{
			try
			{
				PSJBase psj = new PSJBase();
				psj.CopyFromPsjData(job);
				UpdateResult result = jobManager.SaveDefinedBundles(products, psj);
				if (result.Result)
				{
					this.CopyPSJBaseToPSJData(job, psj);
				}
				return result;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public UpdateResult JobDuplicate(PSJBase psjData)
		{
			try
			{
				return jobManager.Duplicate(psjData);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public UpdateResult Import(List<ProcessEntity> processEntities, PSJBase psjData, XmlDataDocument doc, out JobImportResult jobImportResult)
		{
			try
			{
				return jobManager.Import(processEntities, psjData, doc, out jobImportResult);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		#region Move
		/// <summary>
		/// Works on parent-level copies of both nodes; on success their new keys and versions are
		/// written back so the tree in memory matches storage.
		/// </summary>
		public UpdateResult Move(PSJData source, PSJData target)
		{
			try
			{
				PSJBase sourceParent = new PSJBase();
				PSJBase targetParent = new PSJBase();
				this.CopyPSJDataToPSJBase(source, sourceParent);
				this.CopyPSJDataToPSJBase(target, targetParent);
				UpdateResult result = jobManager.Move(sourceParent, targetParent);
				if (result.Result)
				{
					//Update the Source and Target Parent Values
					this.CopyPSJBaseToPSJData(source, sourceParent);
					this.CopyPSJBaseToPSJData(target, targetParent);
				}
				return result;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		#endregion

		#endregion

		#region Lock and Unlock NodeDetails

		/// <summary>
		/// Releases only the lock kept in lockObj and clears the field so a later call does
		/// nothing.
		/// </summary>
		void ReleaseLock(PSJBase entity)
		{
			try
			{
				if (lockObj != null)
				{
					jobManager.ReleaseLock(entity, lockObj);
					lockObj = null;
				}
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// A product is locked at its parent's version, and its own version is put back afterwards;
		/// Version 4 with ParentVersion 9 locks at 9 and leaves 4 on the entity. The result is also
		/// stored in lockObj.
		/// </summary>
		public OptifabLock GetLock(PSJBase entity)
		{
			try
			{
				int nodeVersion = entity.Version;
				if (entity.NodeType == PSJNodeType.Product)
					entity.Version = entity.ParentVersion;
				lockObj = jobManager.GetLock(entity);
				entity.Version = nodeVersion;
				return lockObj;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Releases the given lock and leaves lockObj as it is; a null lock is skipped and true is
		/// still returned.
		/// </summary>
		public bool ReleaseLock(PSJBase entity, OptifabLock lckObj)
		{
			try
			{
				if (lckObj != null)
				{
					jobManager.ReleaseLock(entity, lckObj);
				}
				return true;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		#endregion

		#region Close Jobs
		public JobCollection CloseJobs(JobCollection jobs)
		{
			try
			{
				// Returns the jobs that could not be locked and so kept their old status.
				return setJobsStatus(jobs, Status.Closed);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		public JobCollection OpenJobs(JobCollection jobsInBatch)
		{
			try
			{
				return setJobsStatus(jobsInBatch, Status.Open);
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		/// <summary>
		/// Returns the shared data set, which is null until a tree load has run.
		/// </summary>
		public DataSet GetDataSet()
		{
			try
			{
				return psjDataSet;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		#endregion

		#region Private Methods
		/// <summary>
		/// Copies key, UID and version back to the node, and the parent version to the node's
		/// parent when it has one.
		/// </summary>
		void CopyPSJBaseToPSJData(PSJData psjData, PSJBase psjBase)
		{
			try
			{
				psjData.PrimaryKey = psjBase.ChildID;
				psjData.UID = psjBase.UID;
				psjData.Version = psjBase.Version;
				if (psjData.Parent != null)
				{
					psjData.Parent.Version = psjBase.ParentVersion;
				}
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}
		/// <summary>
		/// Sets a list of jobs to open and closed status
		/// </summary>
		/// <param name="jobs">Jobs to Set</param>
		/// <param name="jobStatus">OPEN or CLOSED</param>
		/// <returns>A collection of locked jobs, if any</returns>
		private JobCollection setJobsStatus(JobCollection jobs, Status jobStatus)
		{
			// Collects jobs whose lock was refused so the caller can report them.
			JobCollection lockedJobs = new JobCollection();
			jobs.ForEach(delegate(Job job)
			{
				// GetLock also stores this lock in the field that ReleaseLock(job) releases in the
				// finally block.
				OptifabLock lockObj = GetLock(job);
				if (lockObj.Success)
				{
					try
					{
						job.Status = jobStatus;
						UpdateJobStatus(job);
					}
					catch (System.Exception ex)
					{
						// The first failure ends the loop; jobs updated before it keep their new
						// status, and later jobs are not tried.
						throw (jobStatus == Status.Closed)
							? new bribeLioException("MSG_CloseJobFailed", ex)
							: new bribeLioException("MSG_OpenJobFailed", ex);
					}
					finally
						{
						ReleaseLock(job);
					}
				}
				else
				{
					lockedJobs.Add(job);
				}
			});
			return lockedJobs;
		}

		/// <summary>
		/// Inserts the entity and returns the same instance, with the manager's outcome in result.
		/// </summary>
		public PSJBase NewPSJ(PSJBase psjEntity, out UpdateResult result)
		{
			try
			{
				result = jobManager.Insert(psjEntity);
				return psjEntity;
			}
			catch (bribeLioException ex)
			{
				throw ex;
			}
			catch (System.Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Sets each job to Closed when all its workflow processes are completed and to Open
		/// otherwise, and persists only jobs whose status changed. The published collection holds
		/// every changed job, reopened ones included, and the event fires even when it is empty. No
		/// locks are taken here.
		/// </summary>
		public void UpdateJobStatusBasedOnWorkflowCompletionStatus(JobCollection jobs)
		{
			Status oldStatus;
			JobCollection jobsClosed = new JobCollection();
			
			foreach (Job job in jobs)
			{
				oldStatus = job.Status;
				if (JobWorkflowIsComplete(job))
				{
					job.Status = Status.Closed;
				}
				else
				{
					job.Status = Status.Open;
				}

				if (oldStatus != job.Status)
				{
					try
					{
						UpdateJobStatus(job);
						jobsClosed.Add(job);
					}
					catch (System.Exception ex)
					{
						throw ex;
					}
				}
			}

			bribelioWI.EventBrokerService.Fire("topic://bribeLioEventBroker/OneOrMoreJobsClosed", new EventBrokerArgs(jobsClosed));
		}

		/// <summary>
		/// A job with no processes counts as complete, so it is set to Closed.
		/// </summary>
		private bool JobWorkflowIsComplete(Job job)
		{
			bool isComplete = true;
			foreach (JobProcess jProcess in job.JobProcessCollection)
			{
				// Compares the status name text against the name of the Completed enum value.
				if (!jProcess.ProcessStatus.ProcessStatusName.Equals(SharedServices.Services.Interface.Constants.ProcessStatusEnum.Completed.ToString()))
				{
					isComplete = false;
					break;
				}
			}
			return isComplete;
		}

		#endregion
		#endregion 
	}
}
