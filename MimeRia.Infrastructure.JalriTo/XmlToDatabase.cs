/*
 * Imports a material-list XML document into the database as a MaterialList with MaterialListDetail
 * rows and their cut and mark operations. Save needs Uid, resolves a DataManager from DBPortal and
 * turns Uid into a key with Util.GetID. When NodeType is Site, it creates a ProjectGrouping and a
 * new MaterialList under that site; otherwise it reloads the existing MaterialList with that key
 * and resets its state and name. Both paths apply the materialListHeader fields, then
 * CreateMaterialDetail adds the details. JobName, NodeType and ProcessEntities are read during
 * Save, so they must be set first. JobImportResult is filled only on the site path.
 */
using System;
using System.Xml;
using MimeRia.Infrastructure.JalriTo;
using System.Collections.Generic;

namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// Summary description for XmlToDatabase.
    /// </summary>
    public class XmlToDatabase
    {
        string connection_string;
        public string Connection_string
        {
            get { return connection_string; }
            set { connection_string = value; }
        }
    	
	    /// <summary>
	    /// Set by Save and used by every later step; it is null before Save.
	    /// </summary>
	    private DataManager dbManager;
        /// <summary>
        /// Created empty in the constructor. Only CreateMaterialListHeader fills it, so a non-site
        /// import returns it with default values.
        /// </summary>
        private JobImportResult jobImportResult;
        /// <summary>
        /// The list that every header and detail step writes to. It is set by
        /// CreateMaterialListHeader or by Save's reload path.
        /// </summary>
        private MaterialList materialList;
        private XmlDataDocument xmlDataDocument;
		/// <summary>
		/// The first site matching the key, which owns a newly created material list.
		/// </summary>
		private Site parentSite;
        
        /// <summary>
        /// Passed to Util.ModifyConcreteJobtToProcess whenever a workflow assignment is made.
        /// </summary>
        private List<ProcessEntity> processEntities;
        public List<ProcessEntity> ProcessEntities
        {
            get { return processEntities; }
            set { processEntities = value; }
        }

        /// <summary>
        /// -1 means not set, and Save throws while it holds that value.
        /// </summary>
        private int uid = -1;
        public int Uid
        {
            get { return uid; }
            set { uid = value; }
        }
        
        /// <summary>
        /// Key derived from uid by Util.GetID. It is used as SiteID on the site path and as
        /// MaterialListID otherwise.
        /// </summary>
        private int pkId = -1;

        /// <summary>
        /// Chooses the path in Save: Site creates a new list, and any other value reuses an
        /// existing one.
        /// </summary>
        private NodeType nodeType;
        public NodeType NodeType
        {
            get { return nodeType; }
            set { nodeType = value; }
        }
		
		/// <summary>
		/// Write-only. It becomes the list name and, on the site path, the grouping's short and
		/// full names. If left null, FullName ends in a bare backslash.
		/// </summary>
		private string jobName;
		public string JobName {
			set {jobName = value;}
		}

        /// <summary>
        /// Cached from NodeType in Save. AddMaterialListHeader uses it to choose between inserting
        /// and updating the workflow assignment.
        /// </summary>
        private bool fromSite;

	    /// <summary>
	    /// Takes the source document and starts an empty JobImportResult.
	    /// </summary>
	    public XmlToDatabase(XmlDataDocument xmlDataDocument)
        {
            this.xmlDataDocument = xmlDataDocument;
            jobImportResult = new JobImportResult();
        }

        /// <summary>
        /// Order matters: the list must exist, created or reloaded, before CreateMaterialDetail
        /// attaches details to it.
        /// </summary>
        public JobImportResult Save()
        {
            if (uid == -1)
            {
                throw new ApplicationException("Site Id or MaterialListId or projectGroup short is empty.");
            }

            dbManager = DBPortal.GetInstance().GetDBMagr(uid.ToString());

            // Util.GetID maps uid to the key used below. What that key identifies depends on
            // NodeType.
            pkId = Util.GetID(dbManager, uid);
            fromSite = nodeType == NodeType.Site;
            if (fromSite)
            {
            	CreateMaterialListHeader();
            }
            else
            {
            	// Reload path: fetches the list whose MaterialListID equals pkId and resets it to
            	// the Init state before the headers are reapplied.
            	dbManager.QueryCriteria.Clear();
                dbManager.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, pkId);
            	materialList = dbManager.GetMaterialList();
            	materialList.State = JobStatus.Init.ToString();
            	materialList.MaterialListName = jobName;
            	AddMaterialListHeader();
            }
            try
            {
                CreateMaterialDetail();
            }
            catch (Exception)
            {
                throw;
            }
            return jobImportResult;
        }

        /// <summary>
        /// Requires a site with SiteID pkId and takes the first match. Allocates a grouping key and
        /// a material-list key, links them through grouping.ChildID, records both in
        /// jobImportResult and creates the list under the site.
        /// </summary>
        private void CreateMaterialListHeader()
        {            
            dbManager.QueryCriteria.Clear();
            dbManager.QueryCriteria.And(JoinPath.Site.Columns.SiteID, pkId);
            SiteCollection siteCollection = dbManager.GetSiteCollection();
            if (siteCollection.Count == 0)
            {
                throw new ApplicationException("No such site found.");
            }
            parentSite = siteCollection[0];
            
            int jobGroupingId = Util.GetPKForProjectGrouping(dbManager);
            ProjectGrouping grouping = dbManager.NewProjectGrouping(jobGroupingId);
            grouping.ImageIndex = 4;
            grouping.SelectedImageIndex = 4;
            grouping.CreationDateTime = DateTime.Now;
            grouping.LastModifiedTime = DateTime.Now;
            grouping.ParentID = uid;
            grouping.SName = jobName;
			// For example, parent full name "Region\Plant" and JobName "Lot 5" give
			// "Region\Plant\Lot 5".
			grouping.FullName = Util.GetFullNameByParentID(dbManager, uid) + "\\" + jobName;
            
            jobImportResult.ParentId = uid;
            jobImportResult.Description = jobName;
            
            jobImportResult.Uid = jobGroupingId;
            // Every result from this path reports Version 1.
            jobImportResult.Version = 1;

            int matListId = Util.GetPKForMaterialList(dbManager);
            jobImportResult.ChildId = matListId;

            grouping.ChildID = matListId;
            materialList = dbManager.NewMaterialList(matListId, parentSite);

            materialList.MaterialListName = jobName;
            materialList.State = JobStatus.Init.ToString();

            AddMaterialListHeader();
        }
        
        /// <summary>
        /// Applies every materialListHeader element in document order, so with several headers the
        /// last one's values win. projectInformation and planLevel are required here; if either is
        /// missing, NullReferenceException is thrown.
        /// </summary>
        private void AddMaterialListHeader()
        {
            materialList.MaterialListName = jobName;
			
            XmlNodeList headerNodes = xmlDataDocument.GetElementsByTagName(XmlTag.MATERIAL_LIST_HEADER);
            foreach (XmlNode headerNode in headerNodes)
            {
                //set matlist
                materialList.PlanName = headerNode[XmlTag.PROJECT_INFORMATION].InnerText;
                materialList.PlanLevel = headerNode[XmlTag.PLAN_LEVEL].InnerText;

                materialList.State = JobStatus.Init.ToString();
                
                if (headerNode[XmlTag.OUTFEED_OPT] != null)
                {
                    materialList.OutfeedOptimization = headerNode[XmlTag.OUTFEED_OPT].InnerText;
                }
                
                if (headerNode[XmlTag.STATUS] != null)
                {
                    materialList.Status = headerNode[XmlTag.STATUS].InnerText;
                }

                // A shipmentDate also stamps LastMaintDate with the current time. DateTime.Parse
                // uses the current culture.
                if (headerNode[XmlTag.SHIPMENTDATE] != null)
                {
                    materialList.LastMaintDate = DateTime.Now;
                    materialList.DeliveryDateTime = DateTime.Parse(headerNode[XmlTag.SHIPMENTDATE].InnerText);
                }
                
                if (headerNode[XmlTag.NOTES] != null)
                {
                    materialList.Notes = headerNode[XmlTag.NOTES].InnerText;
                }
                
                if (headerNode[XmlTag.AltNo] != null)
                {
                    materialList.AltJobNo = headerNode[XmlTag.AltNo].InnerText;
                }
                
                // work flow ==> job group -> site name                                                         
                if (headerNode[XmlTag.Workflow_Job_Type_Id] != null
                    && headerNode[XmlTag.Workflow_Job_Location_Id] != null
                    && headerNode[XmlTag.Workflow_Group_Id] != null)
                {
					// Reached only when all three workflow ids are present. A new list gets an
					// inserted assignment and a reloaded list an updated one; the result then
					// drives the process changes for processEntities.
					JobToWorkflowAssignment res;
					if(fromSite){
	                    res = Util.InsertJobToWorkflowAssignment(dbManager,
	                                                             materialList,
	                                                             headerNode[XmlTag.Workflow_Group_Id].InnerText,
	                                                             headerNode[XmlTag.Workflow_Job_Location_Id].InnerText,
	                                                             headerNode[XmlTag.Workflow_Job_Type_Id].InnerText);
					} else {
						res = Util.UpdateJobToWorkflowAssignment(dbManager,
																 materialList,
	                                                             headerNode[XmlTag.Workflow_Group_Id].InnerText,
	                                                             headerNode[XmlTag.Workflow_Job_Location_Id].InnerText,
	                                                             headerNode[XmlTag.Workflow_Job_Type_Id].InnerText);
					}
					Util.ModifyConcreteJobtToProcess(dbManager, processEntities, res);
                }
            }
        }
       
        /// <summary>
        /// Runs after the header step. It re-reads the headers with projectInformation optional but
        /// planLevel still required. CreationDateTime is set only when the stored value is SQL
        /// null, so a reloaded list keeps its original creation time.
        /// </summary>
        private void CreateMaterialDetail()
        {
            XmlNodeList headerNodes = xmlDataDocument.GetElementsByTagName(XmlTag.MATERIAL_LIST_HEADER);
            foreach (XmlNode headerNode in headerNodes)
            {
                XmlElement projectInformationNode = headerNode[XmlTag.PROJECT_INFORMATION];
                if (projectInformationNode != null)
                {
                    materialList.PlanName = projectInformationNode.InnerText;
                }
                materialList.PlanLevel = headerNode[XmlTag.PLAN_LEVEL].InnerText;
                if (materialList.CreationDateTime.IsNull)
                {
                    materialList.CreationDateTime = DateTime.Now;
                }
            }

            XmlNodeList materialListNodes = xmlDataDocument.GetElementsByTagName(XmlTag.MATERIALLIST_DETAIL);

            // One MaterialListDetail is made per materialListDetail element anywhere in the
            // document, each with a fresh key used as both ids.
            foreach (XmlNode node in materialListNodes)
            {
                //Set the materialId                
                int materiallistDetailId = Util.GetPKForMaterialDetail(dbManager);
                MaterialListDetail materialListDetail = dbManager.NewMaterialListDetail(materiallistDetailId,materiallistDetailId, materialList);

				// Copies the list-level outfeed optimization, which comes from the header's
				// outfeedOpt when present.
				materialListDetail.OutfeedOptimization = materialList.OutfeedOptimization;
				
                // Only the first detail carrying designPath sets it, and only while the list's
                // DesignPath is still null.
                if (materialList.DesignPath == null)
                {
	                XmlElement designPathNode = node[XmlTag.DESIGN_PATH];
	                if (designPathNode != null)
	                {
	                    materialList.DesignPath = designPathNode.InnerText;
					}
                }
                
                XmlElement plotLabelNode = node[XmlTag.PLOT_LABEL];
                if (plotLabelNode != null)
                {
                    materialListDetail.PlotLabel = plotLabelNode.InnerText;
                }
                XmlElement panelIdNode = node[XmlTag.PANEL_ID];
                if (panelIdNode != null)
                {
                    materialListDetail.PanelNumber = panelIdNode.InnerText;
                }
                XmlElement bundleIdNode = node[XmlTag.BUNDLE_ID];
                if (bundleIdNode != null)
                {
                    materialListDetail.BundleNumber = bundleIdNode.InnerText;
                }

                XmlElement productQuantityNode = node[XmlTag.PRODUCT_QUANTITY];
                if (productQuantityNode != null)
                {
                    materialListDetail.ProductQuantity = int.Parse(productQuantityNode.InnerText);
                }

                XmlElement sortOrderNode = node[XmlTag.SORT_ORDER];
                if (sortOrderNode != null)
                {
                    materialListDetail.CutOrder = sortOrderNode.InnerText;
                }
                XmlElement archicadIDNode = node[XmlTag.ARCHICAD_ID];
                if (archicadIDNode != null)
                {
                    materialListDetail.ArchiCADID = decimal.Parse(archicadIDNode.InnerText);
                }
                XmlElement commentNode = node[XmlTag.COMMENT];
                // A comment fills Notes only when there are none yet, so after the first one the
                // value stays.
                if (materialList.Notes == null && commentNode != null)
                {
                    materialList.Notes = commentNode.InnerText;
                }
                
                // productDetail is required. Looping over ChildNodes by LocalName accepts any
                // child order and ignores unknown children, and a repeated child overwrites the
                // earlier value. Convert.ToBoolean accepts only true or false, ignoring case.
                XmlElement productDetailNode = node[XmlTag.PRODUCT_DETAIL];
                foreach (XmlNode productNode in productDetailNode.ChildNodes)
                {
                    if (productNode.LocalName == XmlTag.PRODUCT_ID)
                    {
                        materialListDetail.ProductID = productNode.InnerText;
                    }
                    if (productNode.LocalName == XmlTag.PRODUCT_DESCRIPTION)
                    {
                        materialListDetail.ProductDescription = productNode.InnerText;
                    }
                    if (productNode.LocalName == XmlTag.IS_CUTTABLE)
                    {
                        materialListDetail.IsCuttable = Convert.ToBoolean(productNode.InnerText);
                    }
                    if (productNode.LocalName == XmlTag.IS_BLOCKING)
                    {
                        materialListDetail.IsBlocking = Convert.ToBoolean(productNode.InnerText);
                    }
                }
                
                XmlElement lengthDetailNode = node[XmlTag.LENGTH_DETAIL];
                foreach (XmlNode lengthNode in lengthDetailNode.ChildNodes)
                {
                    if (lengthNode.LocalName == XmlTag.UNIT_OF_MEASUREMENT)
                    {
                        materialListDetail.UnitOfMeasurement = lengthNode.InnerText;
                    }
                    if (lengthNode.LocalName == XmlTag.LENGTH_DESCRIPTION)
                    {
                        materialListDetail.LengthDescription = lengthNode.InnerText;
                    }
                    if (lengthNode.LocalName == XmlTag.DECIMAL_LENGTH)
                    {
                        // With the invariant culture, "12.5" parses to 12.5 whatever the machine's
                        // locale.
                        materialListDetail.DecimalLength = decimal.Parse(lengthNode.InnerText, System.Globalization.CultureInfo.InvariantCulture);
                    }
                }

                
                // Operations are linked by the detail's key, so they receive materiallistDetailId
                // rather than the entity.
                XmlElement cuttingOperationsNode = node[XmlTag.CUTTING_OPERATIONS];
                if (cuttingOperationsNode != null)
                {
                    this.CreateCuttingOperation(cuttingOperationsNode, materiallistDetailId);
                }

                XmlElement markingOperationsNode = node[XmlTag.MARKING_OPERATIONS];
                if (markingOperationsNode != null)
                {
                    CreateMarkingOperation(markingOperationsNode, materiallistDetailId);
                }
            }
        }

        /// <summary>
        /// Each child node of cuttingOperations becomes one CutOperation, and the factory picks the
        /// operation type from the node. The new row is attached before Populate runs, and CutType
        /// is read from the operation afterward. The same fresh key serves as both ids.
        /// </summary>
        private void CreateCuttingOperation(XmlElement node, int mldId)
        {
            XmlNodeList cuttingOperationNodes = node.ChildNodes;
            foreach (XmlNode cuttingOperationNode in cuttingOperationNodes)
            {
                AbstractCuttingOperation op = CutOperationMgr.CreateCuttingOperation(cuttingOperationNode);
                
                int id = Util.GetPKForCuttingOperation(dbManager);
                CutOperation cuttingOperation = dbManager.NewCutOperation(id, id);
                op.CutOperation = cuttingOperation;
                
                op.Populate();
                cuttingOperation.MaterialListDetailID = mldId;
                cuttingOperation.State = XmlTag.Init_State;
                cuttingOperation.CutType = op.CutType;
            }
        }

        /// <summary>
        /// Mirrors CreateCuttingOperation for marks, using MarkOperationMgr and the
        /// marking-operation key sequence.
        /// </summary>
        private void CreateMarkingOperation(XmlElement node, int mldId)
        {
            XmlNodeList markingOperationNodes = node.ChildNodes;
            foreach (XmlNode markingOperationNode in markingOperationNodes)
            {
                AbstractMarkingOperation op = MarkOperationMgr.CreateMarkingOperation(markingOperationNode);
                
                int id = Util.GetPKFormarkingOperation(dbManager);
                MarkOperation markingOperation = dbManager.NewMarkOperation(id, id);
                op.MarkOperation = markingOperation;
                
                op.Populate();
                markingOperation.MaterialListDetailID = mldId;
                markingOperation.State = XmlTag.Init_State;
                markingOperation.MarkType = op.MarkType;
            }
        }
    }
}
