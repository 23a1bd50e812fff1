/*
 * Reads per-location stock for one product and turns each stored row into an InventoryProductItem.
 * GetProducts uses Util.IsTJProduct to choose between two queries: TJ products are matched on
 * ProductID and the others on SupplierSeries. Both queries share the single DataManager field,
 * clearing and rebuilding its QueryCriteria before each fetch. Each query can be narrowed to a
 * list of locations, and each always excludes locations whose name contains "schedule".
 */
using System;
using System.Collections;

using MimeRia.Infrastructure.JalriTo;

using OrmLib;


namespace MimeRia.Infrastructure.JalriTo
{
    public class InventoryIStock {
        /// <summary>
        /// Shared by both query methods; its QueryCriteria persists between calls, so each query
        /// resets it first.
        /// </summary>
        private DataManager dm;

        public void AdjustProduct(ArrayList inventoryChanges){
        }

        /// <summary>
        /// Connects with Config.Dsn; the other constructor takes an explicit connection string
        /// instead.
        /// </summary>
        public InventoryIStock(){
                dm = new DataManager(Config.Dsn);
        }
        public InventoryIStock(string connStr){
                dm = new DataManager(connStr);
        }

        /// <summary>
        /// Returns an ArrayList of InventoryProductItem. A null or empty locations list means every
        /// location is searched.
        /// </summary>
        public ArrayList GetProducts(string productID, string productSKUToMatch,
            ArrayList locations)
        {
            if (Util.IsTJProduct(productID) )
            {
                return GetTJProduct(productID, locations);
            }
            else
            {
                return GetNonTJProduct(productID, locations);
            }
        }

        private ArrayList GetTJProduct(string productID, ArrayList locations)
        {
            ArrayList products = new ArrayList();
            // Without this Clear, conditions from an earlier query on the same DataManager would
            // be ANDed into this one.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(
                JoinPath.TJProductItem.Columns.ProductID, productID);
            if (null != locations && 0 < locations.Count)
            {
                dm.QueryCriteria.And(
                    JoinPath.TJProductItem.Columns.Location, locations, MatchType.InList);
            }
            
            // The % wildcards on both sides drop any location whose name contains "schedule"
            // anywhere, even when that location is in the requested list.
            dm.QueryCriteria.And(JoinPath.TJProductItem.Columns.Location, "%schedule%", MatchType.NotLike);

            TJProductItemCollection items = dm.GetTJProductItemCollection();
            InventoryProductItem itemVO;
            foreach(TJProductItem item in items)
            {
                itemVO = new InventoryProductItem();
                // A null Allocated or InStock becomes 0, so the quantity arithmetic below never
                // sees a null.
                itemVO.Allocated = (item.Allocated.IsNull)
                    ? 0 : (int)item.Allocated;
                itemVO.InStock = (item.InStock.IsNull)
                    ? 0 : (int)item.InStock;
                // Only TJ items carry a length and unit of measure; they get no description or
                // SKU.
                itemVO.DecimalLength = (decimal)item.Length;
                itemVO.Location = item.Location;
                itemVO.ProductID = item.ProductID.ToString();
                itemVO.ProductItemID =  item.ProductItemID;
                itemVO.LengthUOM = item.UnitOfMeasureID;

                // Available quantity is stock minus allocation, e.g. InStock 10 and Allocated 4
                // give 6. It goes negative when more is allocated than is in stock. OrigProductQty
                // starts with the same value.
                itemVO.ProductQty = itemVO.InStock - itemVO.Allocated;
                itemVO.OrigProductQty = itemVO.InStock - itemVO.Allocated;
                products.Add(itemVO);
            }
            return products;
        }

        private ArrayList GetNonTJProduct(string productID, ArrayList locations)
        {
            ArrayList products = new ArrayList();
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(
                JoinPath.NonTJProductItem.Columns.SupplierSeries, productID);
            if (null != locations && 0 < locations.Count)
            {
                dm.QueryCriteria.And(
                    JoinPath.NonTJProductItem.Columns.Location, locations, MatchType.InList);
            }

            dm.QueryCriteria.And(JoinPath.NonTJProductItem.Columns.Location, "%Schedule%", MatchType.NotLike);

            NonTJProductItemCollection items = dm.GetNonTJProductItemCollection();
            InventoryProductItem itemVO;
            foreach (NonTJProductItem item in items)
            {
                itemVO = new InventoryProductItem();
                itemVO.Allocated = (item.Allocated.IsNull)
                    ? 0 : (int)item.Allocated;
                itemVO.InStock = (item.InStock.IsNull)
                    ? 0 : (int)item.InStock;
                itemVO.Location = item.Location;
                // SupplierSeries is used as both ProductID and ProductSKU, with Series as the
                // description. Length and unit of measure are not set here.
                itemVO.ProductID = item.SupplierSeries;
                itemVO.ProductItemID = item.ProductItemID;
                itemVO.ProductDescription = item.Series;
                itemVO.ProductSKU = item.SupplierSeries;

                itemVO.ProductQty = itemVO.InStock - itemVO.Allocated;
                itemVO.OrigProductQty = itemVO.InStock - itemVO.Allocated;

                products.Add(itemVO);
            }
            return products;
        }

        public bool AddLocation(string locationName) {
            return true;
        }

        public bool RemoveLocation(string locationName) {
            return true;
        }

    }
}
