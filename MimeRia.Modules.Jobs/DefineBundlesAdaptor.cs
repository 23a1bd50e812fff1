/*
 * Drives the define-bundles dialog for one job. It wires a new view to the injected presenter,
 * fills a Hashtable keyed by product description and a TreeView of job, product and bundle nodes,
 * and turns each product's pieces into bundle data grouped by bundle number. BoardListBuilder lays
 * a bundle's pieces into a cut pattern level by level in ascending cut order, and ViolatedLength
 * and ViolatedUnitSize check those patterns against the cart length and unit size from
 * configuration. SavePieces turns bundles back into Product rows, merging matching pieces, and
 * hands them to the job service in one call. MakeBundleDataCollection must run for a product
 * before unit-size lookups and saving, since it fills the products list and the material list
 * detail IDs those steps read.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.Helper;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.VisualBasic;
using MimeRia.Infrastructure.CutServices;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface.Constants;
using Product = MimeRia.Infrastructure.Interface.BusinessEntities.Product;

namespace MimeRia.Modules.Jobs
{
	public class DefineBundlesAdaptor : IDefineBundlesAdaptor
	{
		/// <summary>
		/// Maps each distinct integer cut order to the child index where it first appears.
		/// indexCutOrders rebuilds it on every BoardListBuilder call, and buildPiecesForLevel reads
		/// it. Keys are sorted ascending, so key 0 (blank cut orders) comes first.
		/// </summary>
		private SortedList _sortedCutOrders;

		#region Properties

		public PSJData Job {
			get {
				return job;
			}
			set {
				job = value;
			}
		}
		[ServiceDependency]
		public IJobDataService JobService {
			set {
				jobService = value;
			}
		}
		[ServiceDependency]
		public RenvoRaConfigService ConfigService {
			set {
				configService = value;
			}
		}
		/// <summary>
		/// Each injected presenter gets a fresh view and an empty products list, so later unit-size
		/// lookups only see products loaded for this presenter.
		/// </summary>
		[CreateNew]
		public DefineBundlesPresenter Presenter {
			set {
				products = new ProductCollection ();

				_presenter = value;
				var view = new frmDefineBundles ();
				_presenter.IMVPView = view;
			}
		}

		PSJData job;
		/// <summary>
		/// IDs, as strings, of every piece loaded through MakeBundleDataCollection; the list stays
		/// null until then. Condensing removes an ID once a saved group claims it, so an ID still
		/// present has not been reused yet.
		/// </summary>
		List<string> materialListDetailIDs;
		IJobDataService jobService;
		RenvoRaConfigService configService;
		DefineBundlesPresenter _presenter;
		/// <summary>
		/// Products fetched by MakeBundleDataCollection and searched by description in getUnitSize;
		/// a product loaded twice appears twice.
		/// </summary>
		ProductCollection products;
		PSJData PSJproduct;

		/// <summary>
		/// When set, the tree and hashtable are limited to the job child whose Description equals
		/// this one's; when null, every non-batched product is shown.
		/// </summary>
		public PSJData Product {
			get {
				return PSJproduct;
			}
			set {
				PSJproduct = value;
			}
		}

		#endregion

		/// <summary>
		/// The presenter reads this adaptor as its data model, so DataModel must be set before the
		/// dialog opens.
		/// </summary>
		public void Show ()
		{
			_presenter.DataModel = this;
			_presenter.ShowDialog ();
		}

		#region public functions

		/// <summary>
		/// Builds the cut pattern for one bundle. Each distinct cut order becomes one pass, walked
		/// in ascending key order, and blank or non-numeric cut orders are grouped under key 0. For
		/// children with cut orders "2", "" and "1", the keys run 0, 1, 2, and AddPieceList is
		/// called after each key's pieces are added.
		/// </summary>
		public MasterCutPiecePattern BoardListBuilder (BundleDataModel bundle, int height, int width)
		{
			
			indexCutOrders (bundle.Children);

			bundle.CutPieceBundle = MasterCutPiecePattern.GetInstance ();
            bundle.CutPieceBundle.HasNullCutOrders = false;

			////Build pieces for Null levels as well
            foreach (object key in _sortedCutOrders.Keys)
            {
                // Key 0 means at least one child had a blank or non-numeric cut order.
                // setCutOrderToPiece later reads the flag to map level 0 back to an empty cut
                // order.
                if ((int)key == 0)
                {
                    bundle.CutPieceBundle.HasNullCutOrders = true;
                }
                buildPiecesForLevel(key, bundle.Children, bundle.CutPieceBundle);
			    bundle.CutPieceBundle.AddPieceList();
            }
            

			return bundle.CutPieceBundle;
		}

		/// <summary>
		/// Bundle nodes are the only nodes built without a Tag; job and product nodes carry their
		/// PSJData.
		/// </summary>
		public bool IsBundleNode (TreeNode node)
		{
			return node.Tag == null;
		}

		/// <summary>
		/// Bundle nodes have a null Tag, so check IsBundleNode first: the cast gives null and
		/// reading NodeType would throw.
		/// </summary>
		public bool IsJobNode (TreeNode node)
		{
			return ((PSJData)node.Tag).NodeType == PSJNodeType.Job;
		}

		public bool IsProductNode (TreeNode node)
		{
			return ((PSJData)node.Tag).NodeType == PSJNodeType.Product;
		}


		/// <summary>
		/// Rebuilds the children of a job or product node from scratch, so repeated calls do not
		/// duplicate nodes. Job nodes get one child per shown product, and product nodes get one
		/// child per bundle in the hashtable entry for their text.
		/// </summary>
		public void IterateTreeNodes (TreeNode parentNode, ref Hashtable pProductHT)
		{
			var job = (PSJData)parentNode.Tag;
			parentNode.Nodes.Clear ();
			if ((job).NodeType == PSJNodeType.Job) {
				this.walkThroughJobNode (parentNode, pProductHT);
			} else {
				walkThroughProductNode (parentNode, pProductHT);
			}
		}



        /// <summary>
        /// Registers every shown product description in pProductHT with a null bundle collection,
        /// then builds the root job node. Because those values are null, the first pass adds
        /// product nodes without bundle children. Hashtable.Add throws if two non-batched products
        /// share a description. When Product is set, its node is selected, which needs at least one
        /// matching non-batched child; otherwise the Nodes[0] index throws.
        /// </summary>
        public void LoadTree(object DataModel, ref Image bundleImage, ref Hashtable pProductHT, ref TreeView tree)
        {
            
            bundleImage = (Bitmap) bribeLioUtility.GetImageFromResx("Bundle");
            ((frmDefineBundles)_presenter.IMVPView).Icon = (System.Drawing.Icon)bribeLioUtility.GetImageFromResx("BundleIcon");
			foreach (PSJData prod in job.Children) {
				if (ProductIsNotBatched (prod)) {
					if (Product != null) {
						if (prod.Description.Equals (Product.Description)) {
							pProductHT.Add (prod.Description, null);
						}
					} else {
						pProductHT.Add (prod.Description, null);
					}
				}
			}

			TreeNode jobNode = new TreeNode (this.Job.Description);
			jobNode.Tag = this.Job;
			jobNode.ImageIndex = 0;
			jobNode.SelectedImageIndex = 0;
			tree.Nodes.Add (jobNode);
			IterateTreeNodes (jobNode, ref pProductHT);	
			if (Product != null) {
				tree.SelectedNode = tree.Nodes[0].Nodes[0];
			}
            
        }

		/// <summary>
		/// Loads the full product and records it for unit-size lookup, along with its piece IDs for
		/// saving. It then makes one BundleDataModel per distinct bundle number. Pieces are fetched
		/// by the original number but shown under the renumbered ID: for example, "7", "" and "3"
		/// sort to "3", "7", "" and display as "1", "2", "Undefined".
		/// </summary>
		public Collection MakeBundleDataCollection (TreeNode prodNode)
		{
			Product prod = jobService.GetProduct ((PSJData)prodNode.Tag);
			products.Add (prod);

			keepListOfMaterialListDetailIDs (prod);

			var bundleNumbers = getBundles (prod);
			sortProductsBundles (bundleNumbers);
			var outputBundleNumbers = 
				setBundleNumbers (bundleNumbers);
			Collection data = new Collection ();

			for (int i = 0; i < bundleNumbers.Count; i++) {
				BundleDataModel bundleData = BundleDataModel.GetInstance ();
				bundleData.Image = (Bitmap) bribeLioUtility.GetImageFromResx("Bundle");
				bundleData.BundleID = outputBundleNumbers[i];
				bundleData.Children = getPiecesForBundle (prod, bundleNumbers[i]);
				
				data.Add(bundleData, null, null, null);
			}
			return data;

		}

		/// <summary>
		/// Bundles without a cut pattern save their loaded pieces directly, while patterned bundles
		/// are split into single-quantity temp pieces. The temp pieces are merged only after every
		/// product has been walked, and then everything is saved in a single service call.
		/// </summary>
		public void SavePieces (Hashtable pProductHT)
		{
			
			ProductCollection completedSavedPieces = new ProductCollection ();
			ProductCollection tempPieces = new ProductCollection ();

			foreach (string key in pProductHT.Keys) {
				getPiecesToSaveForProduct (completedSavedPieces,
				                           key,
				                           pProductHT,
				                           tempPieces);
			}

			condenseTempPieces (completedSavedPieces, tempPieces);

			jobService.SaveDefineBundles (completedSavedPieces, job);
		}


		/// <summary>
		/// Reads the cart length in feet, cuts it at the first apostrophe and converts it to
		/// millimetres, so "72'" gives 72 feet, about 21945.6 mm. A bundle with a cut pattern and a
		/// defined ID is reported if any level is longer than that, and the message quotes the
		/// trimmed config text.
		/// </summary>
		public Collection ViolatedLength (Hashtable pProductHT)
		{
			Collection retVal = new Collection ();
			string cartStr = configService.GetConfigValue (Configs.InventoryCartLength.Name).NewValue;
			int indexOfTick = cartStr.IndexOf ("'");
			if (indexOfTick != -1) {
				cartStr = cartStr.Substring (0, indexOfTick);
			}
			double cart;

			if (!double.TryParse (cartStr, out cart)) {
				// this shouldn't happen but is a fallback if it does
				cart = 72;
			}
			// database is unit agnostic and computaions are always in mm.
			cart = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UnitConversion.GetInstance ().Convert (cart, 
			                                                                                                MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.feet.Name, 
			                                                                                                MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name);
		
			foreach (var prod in job.Children) {
				Collection bundleCollection = (Collection)pProductHT [prod.Description];
				if (bundleCollection != null) {
					foreach (BundleDataModel bundleData in bundleCollection) {
						if (bundleData.CutPieceBundle != null &&
                            !bundleData.BundleID.Equals("Undefined")) {
							for (int i = 0; i < bundleData.CutPieceBundle.LevelCount (); i++) {
								var piece = bundleData.CutPieceBundle.Level (i);
								if (piece.Length () > cart) {
									retVal.Add ("Product: " + prod.Description + ", Bundle: " + bundleData.BundleID + " breaks cart length of " + cartStr);
									// Only one message per bundle, however many levels are too
									// long.
									break;
								}
							}
						}
					}
				}
			}
		

			return retVal;
		}

		/// <summary>
		/// Reports every bundle whose pattern has more levels than the product's unit size; for
		/// example, 32 levels against a unit size of 30 gives one message. Bundles with no pattern
		/// are skipped.
		/// </summary>
		public Collection ViolatedUnitSize (Hashtable pProductHT)
		{
			Collection retVal = new Collection ();

			foreach (var prod in job.Children) {
				int unit = getUnitSize (prod.Description);
				Collection products = (Collection)pProductHT [prod.Description];
				if (products != null) {
					foreach (BundleDataModel bundleData in products) {
						if (bundleData.CutPieceBundle != null) {
							if (bundleData.CutPieceBundle.LevelCount () > unit) {
								retVal.Add ("Product: " + prod.Description + ", Bundle: " + bundleData.BundleID + " breaks unit size: " + unit);
							}
						}
					}
				}
			}

			return retVal;
		}


		/// <summary>
		/// Product nodes are labelled with the product description, so the node text serves as the
		/// lookup key.
		/// </summary>
		public int getUnitSize (TreeNode node)
		{
			return getUnitSize (node.Text);
		}
		
		#endregion

		#region protected methods

		/// <summary>
		/// The loop does not stop at the first hit, so with repeated descriptions the last loaded
		/// product decides. Only products loaded through MakeBundleDataCollection are searched.
		/// </summary>
		protected int getUnitSize (string product)
		{
			// find the IPSJ product corresponding to the string name
			Product prod = null;
			foreach (Product sjProd in products) {
				if (sjProd.Description.Equals (product)) {
					prod = sjProd;
				}
			}
			
			if (prod != null) {
				return configService.GetUnitSize (prod.ProductID);
			}

			// if not found, use the largest possible unit size (30)
			return 30;
		}


		/// <summary>
		/// Adds ProductQuantity copies of each child whose cut order maps to key, so a child with
		/// quantity 3 gives three pieces sharing one PieceID; the template piece itself is never
		/// added. key and the parsed cut order are both boxed ints, so Equals compares values.
		/// Level is the child index stored for that key in _sortedCutOrders.
		/// </summary>
		protected void buildPiecesForLevel (object key,
		                                    ArrayList children,
		                                    RenvoRaPiecePattern pattern)
		{
			foreach (Product prod in children) {
				if (key.Equals (getCutOrderFromProduct (prod.CutOrder))) {
					BundlePieceData piece = BundlePieceData.GetInstance ();
					piece.Length = Convert.ToDouble (prod.DecimalLength);
					piece.PieceID = prod.MaterialListDetailID;
                    piece.IsMovable = true;
                    piece.Level = (int)_sortedCutOrders[key];
                    piece.PlotLabel = prod.PlotLabel;
				    for (int i = 0; i < prod.ProductQuantity; i++)
				    {
				        BundlePieceData clone = BundlePieceData.GetInstance();
				        clone.Length = piece.Length;
				        clone.PieceID = piece.PieceID;
				        clone.IsMovable = true;
				        clone.Level = piece.Level;
				        clone.PlotLabel = piece.PlotLabel;
				        pattern.AddPiece(clone);
				    }
				}
			}
		}

		/// <summary>
		/// Lists products from the job field rather than the node's Tag, and applies the same batch
		/// and Product filters as LoadTree so the tree and hashtable stay in step.
		/// </summary>
		protected void walkThroughJobNode (TreeNode node, Hashtable pProductHT)
		{
			foreach (PSJData prod in job.Children) {
				if (ProductIsNotBatched (prod)) {
					if (Product == null) {
						pProductHT = populateProductNode (node, pProductHT, prod);
					} else if (prod.Description.Equals (Product.Description)) {
						pProductHT = populateProductNode (node, pProductHT, prod);
					}
				}
			}

		}

		/// <summary>
		/// Products whose State is exactly "Batch" are left out of both the hashtable and the tree.
		/// </summary>
		protected static bool ProductIsNotBatched (PSJData prod)
		{
			return !prod.State.Equals ("Batch");
		}

		/// <summary>
		/// Bundle children are added only when the hashtable already holds a collection for this
		/// description; otherwise the product node has no children.
		/// </summary>
		protected Hashtable populateProductNode (TreeNode node,
		                                         Hashtable pProductHT,
		                                         PSJData prod)
		{
			TreeNode productNode = new TreeNode (prod.Description);
			productNode.Tag = prod;
			productNode.ImageIndex = 1;
			productNode.SelectedImageIndex = 1;
			node.Nodes.Add (productNode);
			Collection bundleData = (Collection)pProductHT [prod.Description];
			if (bundleData != null) {
				IterateTreeNodes (productNode, ref pProductHT);
			}
			return pProductHT;
		}

		/// <summary>
		/// Expects a collection under the node's text; a missing entry makes the foreach throw.
		/// Bundles with the ID "New Bundle" get no node, and bundle nodes get no Tag, which
		/// IsBundleNode relies on.
		/// </summary>
		protected static void walkThroughProductNode (TreeNode parentNode, Hashtable pProductHT)
		{
			var BundleCollection = (Collection)pProductHT [parentNode.Text];
			foreach (BundleDataModel bundleData in BundleCollection) {
				if (!bundleData.BundleID.Equals ("New Bundle")) {
					TreeNode bundleNode = new TreeNode (bundleData.BundleID);
					bundleNode.ImageIndex = 2;
					bundleNode.SelectedImageIndex = 2;
					parentNode.Nodes.Add (bundleNode);
				}
			}
		}
		/// <summary>
		/// Returns all of the pieces for a given bundle number
		/// </summary>
		/// <param name="product">the product with all the bundles</param>
		/// <param name="bundleNumber">the bundle number to search for</param>
		/// <returns></returns>
		protected static ArrayList getPiecesForBundle (Product product, string bundleNumber)
		{
			ArrayList retVal = new ArrayList ();
			foreach (Product prod in product.ProductCollection) {
				// Uses string equality, so an empty bundle number collects exactly the pieces that
				// have none.
				if (prod.BundleNumber == bundleNumber) {
					retVal.Add (prod);
				}
			}
			return retVal;
		}

		/// <summary>
		/// Numbers entries by position in the sorted list, not by their old value. Because the
		/// comparer puts non-numeric entries last, numbered IDs normally run 1 to n. An empty entry
		/// becomes "Undefined", which setBundleIDToPiece maps back to empty.
		/// </summary>
		protected static List<string> setBundleNumbers (List<string> list)
		{
			List<string> retVal = new List<string> ();
			for (int i = 0; i < list.Count; i++) {
				if (list [i].Equals (string.Empty)) {
					retVal.Add ("Undefined");
				} else {
					retVal.Add ((i + 1).ToString ());
				}
			}
			return retVal;
		}

		/// <summary>
		/// Returns distinct bundle numbers in first-seen order; sorting happens separately.
		/// </summary>
		protected static List<string> getBundles (Product prod)
		{
			List<string> retVal = new List<string> ();
			foreach (Product piece in prod.ProductCollection) {
				if (!retVal.Contains (piece.BundleNumber)) {
					retVal.Add (piece.BundleNumber);
				}
			}
			return retVal;
		}

		protected static void sortProductsBundles (List<string> bundleList)
		{
			bundleList.Sort (new DefineBundles.BundleListComparer ());
		}

		/// <summary>
		/// Each value is the index of the first child carrying that cut order, and the counter
		/// advances for every child. For cut orders "2", "2", "1", the list holds 1 mapped to 2 and
		/// 2 mapped to 0.
		/// </summary>
		protected void indexCutOrders (ArrayList children)
		{
			_sortedCutOrders = new SortedList ();
			int counter = 0;
			foreach (Product prod in children) {
				if (!_sortedCutOrders.Contains (getCutOrderFromProduct (prod.CutOrder))) {
					_sortedCutOrders.Add (getCutOrderFromProduct (prod.CutOrder), counter);
				}
				counter++;
			}
		}

		/// <summary>
		/// Blank or non-numeric cut orders become 0, so they share one level with an explicit "0".
		/// </summary>
		protected static int getCutOrderFromProduct (string cutOrder)
		{
			int cutOrderInt;
			if (Int32.TryParse (cutOrder, out cutOrderInt)) {
				return cutOrderInt;
			} else {
				return 0;
			}
		}
		/// <summary>
		/// Accumulates across products without clearing, so IDs from every product loaded so far
		/// stay available when saving.
		/// </summary>
		private void keepListOfMaterialListDetailIDs (Product prod)
		{
			if (materialListDetailIDs == null) {
				materialListDetailIDs = new List<string> ();
			}
			foreach (Product piece in prod.ProductCollection) {
				if (!materialListDetailIDs.Contains (piece.MaterialListDetailID.ToString ())) {
					materialListDetailIDs.Add (piece.MaterialListDetailID.ToString ());
				}
			}
		}

		/// <summary>
		/// Reverses setBundleNumbers for the undefined case. Numbered IDs are written as shown, so
		/// the saved bundle numbers are the renumbered ones.
		/// </summary>
		protected static void setBundleIDToPiece (BundleDataModel bundleData, Product piece)
		{
			if (bundleData.BundleID == "Undefined") {
				piece.BundleNumber = string.Empty;
			} else {
				piece.BundleNumber = bundleData.BundleID;
			}
		}

		/// <summary>
		/// k is the level index. With a null-cut-order level, level 0 is that level and saves an
		/// empty cut order, while level k saves k; otherwise numbering starts at 1. Levels 0, 1, 2
		/// thus save "", "1", "2" in the first case and "1", "2", "3" in the second.
		/// </summary>
		protected static void setCutOrderToPiece (BundleDataModel bundleData, int k, Product piece)
		{
            if (bundleData.CutPieceBundle.HasNullCutOrders)
            {
                if (k == 0)
                {
                    piece.CutOrder = string.Empty;
                }
                else
                {
                    piece.CutOrder = k.ToString();
                }
            }
            else
            {
                piece.CutOrder = (k + 1).ToString();
            }
		}

		/// <summary>
		/// Takes the first temp piece and merges into it every remaining piece with the same root
		/// ID, bundle number and cut order, adding 1 to its quantity for each. It then recurses on
		/// what is left, so recursion depth equals the number of distinct groups. Three pieces with
		/// ID 42 in bundle "1" at cut order "2" become one piece of quantity 3.
		/// </summary>
		protected void condenseTempPieces (
												ProductCollection completedSavedPieces,
												ProductCollection tempPieces)
		{
			if (tempPieces.Count != 0) {
				ArrayList tempPieceToBeCondensed = new ArrayList ();
				Product current = tempPieces [0];
				tempPieces.Remove (current);
				if (!materialListDetailIDs.Contains (current.MaterialListDetailID.ToString ())) {
					// this is required as we modify the material rows instead of creating new rows
					current.MaterialListDetailID = 0;
				} else {
					// Removing the ID means the first group for a detail row keeps that row's ID,
					// and any later group with the same ID is saved with 0.
					materialListDetailIDs.Remove (current.MaterialListDetailID.ToString ());
				}

				foreach (Product compare in tempPieces) {
					//if the parents are the same then condense
					if (current.MaterailListDetailRootID == compare.MaterailListDetailRootID &&
						    current.BundleNumber == compare.BundleNumber &&
						    current.CutOrder == compare.CutOrder) {
						current.ProductQuantity += 1;
						tempPieceToBeCondensed.Add (compare);
					}
				}

				foreach (Product condensed in tempPieceToBeCondensed) {
					tempPieces.Remove (condensed);
				}
				completedSavedPieces.Add (current);
				condenseTempPieces (completedSavedPieces, tempPieces);
			}
		}

		/// <summary>
		/// Bundles with no cut pattern are saved with their original pieces right away; patterned
		/// bundles only contribute temp pieces, which are condensed later.
		/// </summary>
		protected void getPiecesToSaveForProduct (
												ProductCollection completedSavedPieces,
												string key,
												Hashtable pProductHT,
												ProductCollection tempPieces)
		{
			var Bundles = (Collection)pProductHT [key];
			if (Bundles != null) {
				foreach (BundleDataModel bundleData in Bundles) {
					if (bundleData.CutPieceBundle == null) {
						saveBundleIDToMaterialListDetails (bundleData, completedSavedPieces);
					} else {
						setTempPiecesForProduct (bundleData, tempPieces);
					}
				}
			}
		}

		protected void setTempPiecesForProduct (BundleDataModel bundleData, ProductCollection tempPieces)
		{
			for (int levelIndex = 0; levelIndex < bundleData.CutPieceBundle.LevelCount (); levelIndex++) {
				IMultiPieceModel level = bundleData.CutPieceBundle.Level (levelIndex);
				for (int pieceIndex = 0; pieceIndex < level.PieceCount (); pieceIndex++) {
					addPieceToTempPieces (bundleData, pieceIndex, levelIndex, level, tempPieces);
				}
			}
		}

		/// <summary>
		/// i is the piece within the level and k is the level index. Both the detail ID and the
		/// root ID start as the piece ID, and condensing groups on the root ID.
		/// </summary>
		protected void addPieceToTempPieces(BundleDataModel bundleData,
		                                    int i,
		                                    int k,
		                                    IMultiPieceModel level,
		                                    ProductCollection tempPieces)
		{
			IPiece pieceData = level.Piece (i);
			if (pieceIDNotUsed (pieceData)) {
				Product piece = new Product ();
				piece.MaterialListDetailID = pieceData.PieceID;
				piece.MaterailListDetailRootID = pieceData.PieceID;
				piece.ProductQuantity = 1;
				setBundleIDToPiece (bundleData, piece);
				setCutOrderToPiece (bundleData, k, piece);
				piece.JobID = job.PrimaryKey;

				tempPieces.Add (piece);
			}
		}

		/// <summary>
		/// Returns true when the piece ID is still in materialListDetailIDs, so only pieces loaded
		/// through MakeBundleDataCollection become temp pieces.
		/// </summary>
		protected bool pieceIDNotUsed (IPiece pieceData)
		{
			return materialListDetailIDs.Contains (pieceData.PieceID.ToString ());
		}

		/// <summary>
		/// Saves the bundle's loaded pieces unchanged apart from the bundle number and job ID.
		/// </summary>
		protected void saveBundleIDToMaterialListDetails (
												BundleDataModel bundleData,
												ProductCollection completedSavedPieces)
		{
			foreach (Product piece in bundleData.Children) {
				setBundleIDToPiece (bundleData, piece);
				piece.JobID = job.PrimaryKey;
				completedSavedPieces.Add (piece);
				materialListDetailIDs.Remove (piece.ProductID);
			}

		}

		#endregion
	}

    namespace DefineBundles
    {
        /// <summary>
        /// Orders numeric strings by value and puts non-numeric ones, including empty, after all
        /// numeric ones; two non-numeric strings compare equal. So "10", "", "2" sorts to "2",
        /// "10", "". Each failed parse throws and is caught at once, which acts as the branch.
        /// </summary>
        internal class BundleListComparer : IComparer<string>
        {

            #region IComparer<string> Members

            public int Compare(string x, string y)
            {
                int xInt;
                int yInt;
                try
                {
                    if (!Int32.TryParse(x, out xInt))
                    {
                        throw new Exception();
                    }
                }
                catch (Exception)
                {
                    try
                    {
                        if (!Int32.TryParse(y, out yInt))
                        {
                            throw new Exception();
                        }
                    }
                    catch (Exception)
                    {
                        return 0;
                    }
                    return 1;
                }
                
                try
                {
                    if (!Int32.TryParse(y, out yInt))
                    {
                        throw new Exception();
                    }
                }
                catch (Exception)
                {
                    return -1;
                }
                return xInt.CompareTo(yInt);
            }

            #endregion
        }
    }
}
