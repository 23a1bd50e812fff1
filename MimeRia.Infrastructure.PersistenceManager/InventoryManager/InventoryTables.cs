/*
 * Collects the table and relation names used in the inventory DataSets as read-only strings, in a
 * class that cannot be instantiated. BuildRelationship in the abstract manager renames
 * stored-procedure result tables to ProductGrouping, TJProducts and
 * ProductGroupToNonTJProductModelMap, and names its two relations with
 * TJProducts_ProductGrouping_Relation and ProductGrouping_NonTJModel_Relation.
 */
namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public sealed class InventoryTables
    {
        private InventoryTables()
        {
        }

        /// <summary>
        /// The dbo. prefix is part of the table name, so lookups such as Tables[ProductGrouping]
        /// must use this constant and not the bare word.
        /// </summary>
        public readonly static string ProductGrouping = "dbo.ProductGrouping";

        public readonly static string TJProducts = "dbo.TJProduct";
        public readonly static string NonTJProducts = "dbo.NonTJProduct"; 
        public readonly static string TJProducts_ProductGrouping_Relation = "TJProducts_ProductGrouping_Relation";

        public readonly static string NonTJProducts_ProductGrouping_Relation = "NonTJProducts_ProductGrouping_Relation";

        public readonly static string Location = "dbo.Location";
        public readonly static string TJProductItem = "dbo.TJProductItem";
        public readonly static string NonTJProductItem = "dbo.NonTJProductItem";

        /// <summary>
        /// Unlike the table names above, this one has no dbo. prefix.
        /// </summary>
        public readonly static string ProductGroupToNonTJProductModelMap = "ProductGroupToNonTJProductModelMap"; 
        public readonly static string TJProductItem_Location_Relation = "TJProductItem_Location_Relation";
        public readonly static string TJProducts_TJProductItems_Relation = "TJProducts_TJProductItems_Relation";

        public readonly static string NonTJProducts_NonTJProductItems_Relation = "NonTJProducts_NonTJProductItems_Relation";
        public readonly static string NonTJProductItem_Location_Relation = "NonTJProductItem_Location_Relation";

        public readonly static string ProductGrouping_NonTJModel_Relation = "ProductGrouping_NonTJModel_Relation";

        public readonly static string TJProducts_with_Inventory = "TJProducts_with_Inventory";

        public readonly static string NonTJProducts_with_Inventory = "NonTJProducts_with_Inventory";

        public readonly static string ProductGroups_to_TJProducts_with_Inventory_Relation = "ProductGroups_to_TJProducts_with_Inventory_Relation";

        public readonly static string ProductGroups_to_NonTJProducts_with_Inventory_Relation = "ProductGroups_to_NonTJProducts_with_Inventory_Relation";

        public readonly static string ProductSeries = "dbo.ProductSeries";

    }
}
