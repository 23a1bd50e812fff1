/*
 * Carries one product line of a job as plain properties: product, quantity, total linear footage,
 * job, project, site and material-list fields. It sorts by product name through IComparable. Two
 * static helpers turn a list of ids into product item ids, one for TJ products and one for non-TJ
 * products. Each helper opens its own DataManager on the connection string it is given.
 */
#region using directives

using System ;
using System.Collections ;
using OrmLib;

#endregion using directives

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Summary description for ProductEntity.
	/// </summary>
	[CLSCompliant(true)]
	public class ProductEntity: IComparable
	{
		#region variables
		// attributes
		private string product;
		private int quantity;
		private decimal totLinFtg;
		private string outfeedOptimization;
		
		private string job;
		private string projectGroup;
		private string project;
		private string projectName;
		private string productId;
		private string site;
		private string jobType;
		public int materialListDetailId;
		private string materialListName;
		private bool isCuttable;
		private string jobID;
		private string level;
		private string uom;
		private string siteName;
		private DataManager dbmgr; 
		#endregion variables


		#region properties
		public bool IsCuttable
		{
			get{return isCuttable;}
			set{isCuttable = value;}
		}

		public string MaterialListName
		{
			get{return materialListName;}
			set{materialListName = value;}
		}

		public string SiteName
		{
			get{return siteName;}
			set{siteName = value;}
		}

		public string Uom
		{
			get{return uom;}
			set{uom = value;}
		}


		public string ProjectName
		{
			get{return projectName;}
			set{projectName = value;}
		}


		public string ProductId
		{
			get { return productId; }
			set { productId = value; }
		}


		public string Product
		{
			get { return product;}
			set { product = value; }
		}


		public int Quantity
		{
			get { return quantity; }
			set { quantity = value; }
		}


		public decimal TotLinFtg
		{
			get { return totLinFtg; }
			set { totLinFtg = value; }
		}


		public string OutfeedOptimization
		{
			get { return outfeedOptimization; }
			set { outfeedOptimization = value; }
		}


		public string Job
		{
			get { return job; }
			set { job = value; }
		}

		public string ProjectGroup
		{
			get { return projectGroup; }
			set { projectGroup = value; }
		}

		public string Project
		{
			get { return project; }
			set { project = value; }
		}

		public string Site
		{
			get { return site; }
			set { site = value; }
		}

		public string JobType
		{
			get { return jobType; }
			set { jobType = value; }
		}

		public string JobID
		{
			get { return jobID; }
			set { jobID = value; }
		}

		public string Level
		{
			get { return level; }
			set { level = value; }
		}
		#endregion properties

		#region constructor
		/// <summary>
		/// constructor
		/// </summary>
		public ProductEntity()
		{
			dbmgr = new DataManager (Config.Dsn);
		}

		/// <summary>
		/// Stores jobID, so JobID is already set after construction.
		/// </summary>
		public ProductEntity(string jobID, string connString)
		{
			this.jobID = jobID;
			dbmgr = new DataManager (connString);
		}
		#endregion constructor

		#region IComparable
		/// <summary>
		/// Orders by the product field using String.Compare, which is culture-sensitive and treats
		/// null as less than any string. Any object that is not a ProductEntity gets -1, which
		/// places this instance before it.
		/// </summary>
		public int CompareTo (object other)
		{
			if (other is ProductEntity)
			{
				ProductEntity o = (ProductEntity)other;
				return (String.Compare (product, o.product));
			}
			else
				return -1;
		}
		#endregion

		#region aggregate products
		/// <summary>
		/// Works in two steps. It first finds TJProduct rows for the given ids and collects their
		/// RootProductID. It then returns the ProductItemID of every TJProductItem row for those
		/// roots whose Location contains "sche". For example, ids 10 and 11 that share root 7
		/// return the matching items of product 7.
		/// </summary>
		public static ArrayList GetTJProductItemIds(ArrayList productIDs, string connectString)
		{
			ArrayList itemIDs = new ArrayList();
			DataManager dbm = new DataManager(connectString);

			dbm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, productIDs, MatchType.InList);
			dbm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, productIDs, MatchType.InList);
			TJProductCollection tpcol = dbm.GetTJProductCollection();
			ArrayList rootProdIds = new ArrayList();
			foreach(TJProduct tjp in tpcol)
			{
				rootProdIds.Add(tjp.RootProductID);
			}
			// Cleared so the TJProduct criteria do not carry into the TJProductItem query.
			dbm.QueryCriteria.Clear();
			dbm.QueryCriteria.And(JoinPath.TJProductItem.Columns.ProductID, rootProdIds, MatchType.InList);
			dbm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, "%sche%", MatchType.Like);
			TJProductItemCollection tpicol = dbm.GetTJProductItemCollection();
			foreach(TJProductItem tpi in tpicol)
			{
				itemIDs.Add(tpi.ProductItemID);
			}
			return itemIDs;
		}

		/// <summary>
		/// Matches the passed values against SupplierSeries, then keeps only items whose Location
		/// contains "sche". It returns one ProductItemID per matching row, or an empty list when
		/// none match.
		/// </summary>
		public static ArrayList GetNonTJProductItemIds(ArrayList productIDs, string connectString)
		{
			ArrayList itemIDs = new ArrayList();
			DataManager dbm = new DataManager(connectString);

			dbm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.SupplierSeries, productIDs, MatchType.InList);
			dbm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location, "%sche%", MatchType.Like);
			NonTJProductItemCollection tpicol = dbm.GetNonTJProductItemCollection();
			foreach(NonTJProductItem tpi in tpicol)
			{
				itemIDs.Add(tpi.ProductItemID);
			}
			return itemIDs;
		}


		#endregion
	}
}
