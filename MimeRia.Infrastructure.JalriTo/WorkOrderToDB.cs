/*
 * Turns a work-order XML document into ProductionRun, WorkOrder, MaterialListDetail and
 * BatchedMaterialListDetail records through a DataManager that DBPortal returns for the Uid
 * string. Save checks Uid, stores the manager in the shared dbMgr field and runs CreateWorkOrder.
 * That method makes one production run. For each workOrder element it derives a numeric id from
 * the name, writes the id back into the XML and imports every nested materialListDetail. The
 * public ProcessMLDetailNode and UpdateBatchedML fetch dbMgr themselves, so they can run later
 * against the same XML. Each query first clears QueryCriteria so earlier filters do not carry
 * over.
 */
using System;
using System.Xml;

namespace MimeRia.Infrastructure.JalriTo
{
	public class WorkOrderToDB
	{
		/// <summary>
		/// Element names read from the work-order XML. GetElementsByTagName and the XmlNode indexer
		/// match them case-sensitively.
		/// </summary>
		private const string WORK_ORDER = "workOrder";
		private const string WORK_ORDER_ID = "workOrderID";
		private const string NAME = "name";
		private const string CREATION_DATETIME = "creationDateTime";
        private const string BATCH_SECHEDULE_DATETIME = "BatchScheduleDate";
        
        
        private const string PRODUCTION_DATETIME = "productionDateTime";
		private const string DELIVERY_DATETIME = "deliveryDateTime";
		private const string STATUS = "status";
		private const string CREATOR = "creator";
        private const string JOB_ID = "jobID";
        private const string OUTFEED_OPTIMIZATION = "outfeedOptimization";
        /// <summary>
        /// Written into the State of every MaterialListDetail created here. It is the same text as
        /// XmlTag.Batch_State.
        /// </summary>
        private const string BATCHED_STATUS = "Batch";
		
		private const string MATERIALLIST_DETAIL_ID = "materialListDetailID";
		private const string PHYSICAL_CARTID = "physicalCartID";
		private const string OUTFEED_CARTID = "outfeedCartID";
		private const string OUTFEED_SEQUENCE = "outfeedSequence";
		private const string BUNDLE_ORDER = "bundleOrder";
		private const string PIECE_FUNCTION = "pieceFunction";
        private const string BOARD_SEQUENCE = "boardSequence";
        private const string PIECE_WITHINBOARDSEQUENCE = "pieceWithinBoardSequence";
        private const string PIECE_SEQUENCE = "pieceSequence";
        /// <summary>
        /// The source document, which is also changed in place: CreateWorkOrder inserts workOrderID
        /// elements and ProcessMLDetailNode rewrites materialListDetailID values.
        /// </summary>
        private XmlDataDocument doc;
        /// <summary>
        /// Shared by all import methods. Save, ProcessMLDetailNode(XmlNode, bool) and
        /// UpdateBatchedML set it, and it is null until one of them runs.
        /// </summary>
        private DataManager dbMgr;
        string productionRunName;
        DateTime batchScheduleDate;
        int _productionRunID;
        string _productionPath;
        /// <summary>
        /// Primary key passed to NewProductionRun. The caller supplies it, because nothing here
        /// allocates it.
        /// </summary>
        public int ProductionRunID { get { return _productionRunID; } set { _productionRunID = value; }}
        /// <summary>
        /// Copied unchanged onto the production run. If it is never set it stays DateTime.MinValue.
        /// </summary>
        public System.DateTime BatchScheduleDate { get { return batchScheduleDate; } set { batchScheduleDate = value; } }
        /// <summary>
        /// When this is null, CreateWorkOrder falls back to a fixed default run name.
        /// </summary>
        public string ProductionRunName{get{return productionRunName;}set{productionRunName = value;}}
        public string ProductionFilePath { get{return _productionPath;}set{_productionPath = value;}}
		/// <summary>
		/// The only constructor that sets doc, which CreateWorkOrder needs.
		/// </summary>
		public WorkOrderToDB(XmlDataDocument doc)
		{
			this.doc = doc;
		}

        /// <summary>
        /// Leaves doc null. An instance built this way can only use the methods that receive their
        /// own XmlNode: ProcessMLDetailNode and UpdateBatchedML.
        /// </summary>
        public WorkOrderToDB()
        {}

        /// <summary>
        /// Key passed to DBPortal to choose the DataManager. Save refuses to run while it is null.
        /// </summary>
        private string uid; 
        public string Uid
        {
            set { uid = value; }
            get { return uid; }
        }

        /// <summary>
        /// Entry point for a full import. It needs Uid, binds dbMgr and then builds the production
        /// run and its work orders.
        /// </summary>
        public void Save()
        {
            if (uid == null)
            {
                throw new ApplicationException("uniue id not found.");
            }

            dbMgr = DBPortal.GetInstance().GetDBMagr(uid);

            CreateWorkOrder();
        }

		/// <summary>
		/// Requires dbMgr, normally set by Save, and doc. Creates one ProductionRun and attaches a
		/// WorkOrder to it for each workOrder element anywhere in the document.
		/// </summary>
		public void CreateWorkOrder()
		{
            ProductionRun productionRun =  dbMgr.NewProductionRun(this._productionRunID);
            productionRun.ProductionRunName = (productionRunName == null) ? "VELMENEX-Optifab production Run" : productionRunName;
            productionRun.ProductionFilePath = this._productionPath;
            productionRun.BatchScheduleDate = batchScheduleDate;
            
            XmlNodeList workOrderNodes = doc.GetElementsByTagName(WORK_ORDER);			
			foreach(XmlNode workOrderNode in workOrderNodes)
			{
				// The name element is required; if it is missing, InnerText throws
				// NullReferenceException.
				string name = workOrderNode[NAME].InnerText;

                //the source xml has no workOrderID node, so add one as the first child
                //of the workOrder node.
                XmlElement node = doc.CreateElement(WORK_ORDER_ID);
                
                // The id is the text between the first three characters and the first space. For
                // example, "WO-123 North" gives i = 6 and Substring(3, 3) = "123". "WO-45" has no
                // space, so i = 5 and the id is "45". The prefix is skipped by length only. A name
                // shorter than three characters, or one with a space before index 3, makes
                // Substring throw.
                int i = name.IndexOf(" ");
                if (i == -1)
                {
                    i = name.Length;
                }

                int start = "WO-".Length;
                string id = name.Substring(start, i - start);
                node.InnerText = id;
             
                // Placed as a direct child so the public ProcessMLDetailNode can find it through
                // detailNode.ParentNode. That lookup works only for details that sit directly
                // under the workOrder.
                workOrderNode.InsertBefore(node, workOrderNode.FirstChild);

				// int.Parse throws FormatException if the derived id is not a plain integer. The
				// work order keeps the full name.
				WorkOrder workOrder = dbMgr.NewWorkOrder(int.Parse(id), productionRun);
                workOrder.WorkOrderName = name;

				// Passing false means details keep their incoming materialListDetailID as the
				// second id given to NewMaterialListDetail.
				ProcessWorkOrderNode(workOrder, workOrderNode, false);
			}
		}

		/// <summary>
		/// creationDateTime, productionDateTime and status are required. Convert.ToDateTime parses
		/// with the current culture, and isBP is only passed through to the detail import.
		/// </summary>
		private void ProcessWorkOrderNode(WorkOrder workOrder, XmlNode workOrderNode, bool isBP)
		{
			workOrder.CreationDateTime = Convert.ToDateTime(workOrderNode[CREATION_DATETIME].InnerText);
			workOrder.ProductionDateTime = Convert.ToDateTime(workOrderNode[PRODUCTION_DATETIME].InnerText);
			workOrder.Status = workOrderNode[STATUS].InnerText;
			
			XmlElement dNode = workOrderNode[DELIVERY_DATETIME];
			if(dNode != null)
			{
				workOrder.ProductionDateTime = Convert.ToDateTime(dNode.InnerText);
			}

			XmlElement cNode = workOrderNode[CREATOR];
			if(cNode != null)
			{
				workOrder.Creator = cNode.InnerText;
			}

			// GetElementsByTagName on the element searches all descendants, so materialListDetail
			// elements at any depth are imported for this work order.
			XmlElement elementEx = (XmlElement)workOrderNode;
			XmlNodeList nodes = elementEx.GetElementsByTagName("materialListDetail");
			foreach(XmlNode node in nodes)
			{
				ProcessMLDetailNode(node, workOrder, isBP);
			}
		}

        /// <summary>
        /// Imports one detail outside a full run. It fetches dbMgr by uid, then finds the work
        /// order from the workOrderID element of the detail's direct parent, which CreateWorkOrder
        /// inserts. If the parent has none, workOrderElement is null and the parse throws.
        /// </summary>
        public void ProcessMLDetailNode(XmlNode detailNode, bool isBP)
        {            
            dbMgr = DBPortal.GetInstance().GetDBMagr(uid);

            XmlElement workOrderElement = (XmlElement)detailNode.ParentNode[WORK_ORDER_ID];
		    int workOrderId = int.Parse(workOrderElement.InnerText);
            dbMgr.QueryCriteria.Clear();
            dbMgr.QueryCriteria.And(JoinPath.WorkOrder.Columns.WorkOrderID, workOrderId);
            ProcessMLDetailNode(detailNode, dbMgr.GetWorkOrder(), isBP);
        }
		
		/// <summary>
		/// Core detail import shared by both paths. It requires dbMgr and a jobID element whose
		/// value is the MaterialListID of an existing material list.
		/// </summary>
		private void ProcessMLDetailNode(XmlNode detailNode, WorkOrder workOrder, bool isBP)
		{
			int jobId = int.Parse(detailNode[JOB_ID].InnerText);

			MaterialList materialList = GetMaterialListByJobId(jobId);
			if(materialList == null)
			{
				throw new ApplicationException(@"No parent materialList found for jobID:" + jobId);
			}
            // A fresh primary key is taken on every call, whichever branch runs.
            int mldId = Util.GetPKForMaterialDetail(dbMgr);
			MaterialListDetail detail = null;
			// With isBP, the new key serves as both ids and is written into the XML's
			// materialListDetailID, which must exist. Otherwise the old XML value is parsed, kept
			// as the second id and replaced by the new key. For example, an incoming 17 with new
			// key 240 gives NewMaterialListDetail(240, 17, ...) and the XML then reads 240. Either
			// way, a later UpdateBatchedML on the same node queries by the new key.
			if(isBP)
			{
				detail = dbMgr.NewMaterialListDetail(mldId, mldId, materialList);
                //update original xml.
                XmlElement mlidNode = detailNode[MATERIALLIST_DETAIL_ID];
                mlidNode.InnerText = mldId.ToString();
			}
			else
			{
                XmlElement mlidNode = detailNode[MATERIALLIST_DETAIL_ID];
                int oldId = int.Parse(mlidNode.InnerText);
                mlidNode.InnerText = mldId.ToString();

				detail = dbMgr.NewMaterialListDetail(mldId, oldId, materialList);
            }

            //tj's xml don't set colist detail state, so set it manually.
            detail.State = BATCHED_STATUS;
			
			XmlElement bundleNode = detailNode["bundleID"];
			if(bundleNode != null)
			{
				detail.BundleNumber = bundleNode.InnerText;
			}
			
			XmlElement panelNode = detailNode["panelID"];
			if(panelNode != null)
			{
				detail.PanelNumber = panelNode.InnerText;
			}
			
			XmlElement plotLabelNode = detailNode["plotLabel"];
			if(plotLabelNode != null)
			{
				detail.PlotLabel = plotLabelNode.InnerText;
			}
			
			// archicadID is required, and decimal.Parse here uses the current culture.
			XmlElement archicadIDNode = detailNode["archicadID"];
			detail.ArchiCADID = decimal.Parse(archicadIDNode.InnerText);
						
			XmlElement quantityNode = detailNode["productQuantity"];
            int productQuantity = 0;
			if(quantityNode != null)
            {
                productQuantity = int.Parse(quantityNode.InnerText);
				detail.ProductQuantity = productQuantity;
            }
							
			XmlElement optNode = detailNode[OUTFEED_OPTIMIZATION];
			if(optNode != null)
			{
				detail.OutfeedOptimization = optNode.InnerText;
			}
										
			// productDetail and its productID, productDescription, isCuttable and isBlocking
			// children are required. bool.Parse accepts only true or false, ignoring case.
			XmlElement productNode = detailNode["productDetail"];
			
			XmlElement productIDNode = productNode["productID"];
			detail.ProductID = productIDNode.InnerText;
			
			XmlElement productDescriptionNode = productNode["productDescription"];
			detail.ProductDescription = productDescriptionNode.InnerText;
						
			XmlElement isCuttableNode = productNode["isCuttable"];
			detail.IsCuttable = bool.Parse(isCuttableNode.InnerText);
			
			XmlElement isBlockingNode = productNode["isBlocking"];
			detail.IsBlocking = bool.Parse(isBlockingNode.InnerText);
			
			XmlElement sortOrderNode = detailNode["sortOrder"];
			if(sortOrderNode != null)
			{
				detail.CutOrder = sortOrderNode.InnerText;
			}

			XmlElement pieceFunction = detailNode[PIECE_FUNCTION];
			if(pieceFunction != null)
			{
				detail.PieceFunction = pieceFunction.InnerText;
			}
			
			// lengthDetail and its three children are required. decimalLength is parsed with the
			// current culture, unlike the invariant parse in XmlToDatabase.
			XmlElement lengthNode = detailNode["lengthDetail"];
			
			XmlElement unitNode = lengthNode["unitOfMeasurement"];
			detail.UnitOfMeasurement = unitNode.InnerText;
			
			XmlElement lengthDescriptionNode = lengthNode["lengthDescription"];
			detail.LengthDescription = lengthDescriptionNode.InnerText;
			
			XmlElement decimalLengthNode = lengthNode["decimalLength"];
			detail.DecimalLength = decimal.Parse(decimalLengthNode.InnerText);

			//create the batched material list detail for the work order
			BatchedMaterialListDetail batchedDetail =  dbMgr.NewBatchedMaterialListDetail(detail, workOrder);

			//process batched node
			XmlElement cartIdNode = detailNode[PHYSICAL_CARTID];
			// The batched record is created after all detail fields are set and links the detail
			// to the work order. The cart and bundle values below are optional and stay unset when
			// absent.
			if(cartIdNode != null)
			{
				batchedDetail.PhysicalCartID = cartIdNode.InnerText;
			}
			
			XmlElement outfeedCartIDNode = detailNode[OUTFEED_CARTID];
			if (outfeedCartIDNode != null)
			{
				batchedDetail.OutfeedCartID = outfeedCartIDNode.InnerText;
			}

			XmlElement bundleOrderNode = detailNode[BUNDLE_ORDER];
			if(bundleOrderNode != null)
			{
				batchedDetail.BundleOrder = bundleOrderNode.InnerText;
			}
		}

		/// <summary>
		/// Parsing the Outfeed Sequence node
		/// </summary>
		public void UpdateBatchedML(XmlNode mlNode, string pieceFunction)
		{            
            // Fetches dbMgr itself, so it works without Save. It looks up the batched detail whose
            // MaterialListDetailID equals the XML's materialListDetailID, which must be present.
            dbMgr = DBPortal.GetInstance().GetDBMagr(uid);

            string id = mlNode[MATERIALLIST_DETAIL_ID].InnerText;
            dbMgr.QueryCriteria.Clear();
            dbMgr.QueryCriteria.And(JoinPath.BatchedMaterialListDetail.Columns.MaterialListDetailID, id);

			try
			{
                // The fetch path also loads the related MaterialListDetail so PieceFunction can be
                // set on it. If no record matches, the method returns without changes.
                BatchedMaterialListDetail detail = dbMgr.GetBatchedMaterialListDetail(FetchPath.BatchedMaterialListDetail.MaterialListDetail);
                if (detail == null)
                {
                    return;
                }
                
                // Whenever a record is found, the argument overwrites the stored piece function,
                // even when the argument is null.
                detail.MaterialListDetail.PieceFunction = pieceFunction;

				// Each sequence child is optional. Any child that is present must hold an integer
				// for int.Parse.
				XmlElement outfeedSequenceNode = mlNode[OUTFEED_SEQUENCE];
				if(outfeedSequenceNode != null)
				{
					XmlElement boardNode = outfeedSequenceNode[BOARD_SEQUENCE];
					if(boardNode != null)
					{
						detail.BoardSequence = int.Parse(boardNode.InnerText);
					}
					
					XmlElement pieceWithinNode = outfeedSequenceNode[PIECE_WITHINBOARDSEQUENCE];
					if(pieceWithinNode != null)
					{
						detail.PieceWithinBoardSequence = int.Parse(pieceWithinNode.InnerText);
					}
					
					XmlElement pieceNode = outfeedSequenceNode[PIECE_SEQUENCE];
					if(pieceNode != null)
					{
						detail.PieceSequence = int.Parse(pieceNode.InnerText);
					}
				}
				
				XmlElement outfeedCartIdNode = mlNode[OUTFEED_CARTID];
				if(outfeedCartIdNode != null)
				{
					detail.OutfeedCartID = outfeedCartIdNode.InnerText;
				}

				XmlElement cartIdNode = mlNode[PHYSICAL_CARTID];
				if(cartIdNode != null)
				{
					detail.PhysicalCartID = cartIdNode.InnerText;
				}
				
				XmlElement bundleOrderNode = mlNode[BUNDLE_ORDER];
				if(bundleOrderNode != null)
				{
					detail.BundleOrder = bundleOrderNode.InnerText;
				}
			}
			catch(Exception e)
			{
				throw e;
			}
		}

		/// <summary>
		/// Clears earlier criteria so only the MaterialListID filter applies. The caller treats a
		/// null result as a missing list.
		/// </summary>
		private MaterialList GetMaterialListByJobId(int jobId)
		{
            dbMgr.QueryCriteria.Clear();
            dbMgr.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListID, jobId);
            return dbMgr.GetMaterialList();
		}
    }
}
