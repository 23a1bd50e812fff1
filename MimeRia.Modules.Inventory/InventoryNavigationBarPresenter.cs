/*
 * Builds the inventory navigation tree for a view. It takes product data from the inventory
 * service and reshapes it into a two-table DataSet of product groupings and their products, joined
 * by a relation. Each read of TreeSet rebuilds that DataSet, choosing products with items or all
 * products from a flag on the shared inventory work item. That work item is fetched in
 * OnViewReady, so the members that use it need the view to be ready first. Choices made in the
 * tree are written back to the work item as the current product key and text.
 */
using System.Collections.Generic;
using System.Drawing;
using MimeRia.Infrastructure.Interface;
using MimeRia.Modules.Inventory.Interface.Services;
using MimeRia.Modules.Inventory.Services;
using Microsoft.Practices.CompositeUI;
using System.Data;

namespace MimeRia.Modules.Inventory
{
	public class InventoryNavigationBarPresenter : bribeLioPresenterBase<IInventoryNavigationBar>
	{

        /// <summary>
        /// Holds the DataSet from the last setUpTreeSet call; each rebuild replaces it with a new
        /// instance rather than merging into it.
        /// </summary>
        private DataSet treeSet;
        private IInventoryService inventoryService;
        /// <summary>
        /// Null until OnViewReady assigns it.
        /// </summary>
        private InventoryWorkItem workItemInventory;
        /// <summary>
        /// Starts empty; the setter swaps the reference, so the presenter and the caller share
        /// whatever list is passed in.
        /// </summary>
        private List<string> productGroupingsOpenned;
        private string selectedNode;


        public InventoryNavigationBarPresenter()
        {
            productGroupingsOpenned = new List<string>();
            selectedNode = string.Empty;
        }

        public System.Data.DataSet TreeSet
        {
            get
            {
                // Reading this property has a side effect: every get calls the service and
                // rebuilds the tree, so two reads give two different DataSet instances.
                setUpTreeSet();

                return treeSet;
            }
        }

        public List<string> ProductGroupingsOpenned
        {
            get
            {
                return productGroupingsOpenned;
            }
            set
            {
                productGroupingsOpenned = value;
            }
        }

        /// <summary>
        /// The CompositeUI builder injects this when the presenter is built; it must be set before
        /// TreeSet is read.
        /// </summary>
        [ServiceDependency]
        public IInventoryService InventoryService
        {
            get
            {
                return inventoryService;
            }
            set
            {
                inventoryService = value;
            }
        }

        public string SelectedNode
        {
            get
            {
                return selectedNode;
            }
            set
            {
                selectedNode = value;
            }
        }

        public override void OnViewReady()
        {
            base.OnViewReady();
            // Looks up the child work item registered under the id "InventoryWorkItem". The cast
            // is needed to reach the WorkItems collection.
            workItemInventory = ((WorkItem)this.bribeLioWorkItem).WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");
        }

        public void OnCloseView()
        {
            this.CloseView();
        }

        public void SetWorkItemsShowInventory(bool boxChecked)
        {
            // Only changes the flag; the tree shows the change the next time TreeSet or
            // setUpTreeSet runs.
            this.WorkItemInventory.ShowProductsWithInventory = boxChecked;
        }

        public void setUpTreeSet()
        {
            if (WorkItemInventory.ShowProductsWithInventory)
                treeSet = createDataSetForTree(InventoryService.GetProductsWithItems());
            else
                treeSet = createDataSetForTree(InventoryService.GetAllProducts());
        }

        /// <summary>
        /// Keys come from the tree's Key column: a product ID for TJ products, or
        /// "groupingID,model" for non-TJ products.
        /// </summary>
        internal void SetProductKey(string key, string text)
        {
            this.workItemInventory.CurrentProductText = text;
            this.workItemInventory.CurrentProductKey = key;
        }

        internal void SetWorkSpace(string title, string ImageName)
        {
            
            Image img = (Image)Properties.Resources.ResourceManager.GetObject(ImageName);
            
            // Passes the image name, not an Image, on to the work item.
            WorkItemInventory.SetTabWorkSpace(title, ImageName);
        }

        protected InventoryWorkItem WorkItemInventory
        {
            get
            {
                return workItemInventory;
            }
        }

        /// <summary>
        /// Adds one navigation row per grouping in the service set. It then scans both product
        /// tables in full for rows with the same grouping ID and copies them in. Example: grouping
        /// 7 with two TJ rows and one non-TJ row ends with a count of 3 and is kept; grouping 8
        /// with no matches ends with 0 and is removed, so empty groupings never reach the tree.
        /// </summary>
        protected static System.Data.DataSet createDataSetForTree(System.Data.DataSet serviceDataSet)
        {
            System.Data.DataSet treeDataSet = buildDataSet();
            // Looked up by Tag.ToString(), while the source table is read by Description; this
            // must match the name that buildDataSet gives the table.
            System.Data.DataTable productGroupingTable = treeDataSet.Tables[ProductGroupingTableNames.ProductGrouping.Tag.ToString()];
            System.Data.DataTable productTable = treeDataSet.Tables[ProductGroupingTableNames.Products.Name];
            System.Data.DataRow productGroupingRow;
            int productGroupingProductCount;
            System.Data.DataRow newProductGroupingRow;

            foreach (System.Data.DataRow dr in serviceDataSet.Tables[ProductGroupingTableNames.ProductGrouping.Description].Rows)
            {
                productGroupingRow = dr;
                productGroupingProductCount = 0;

                newProductGroupingRow = productGroupingTable.NewRow();
                newProductGroupingRow = buildProductGroupingRow(newProductGroupingRow, productGroupingRow);
                // The grouping row must be added before its products, because the relation's
                // foreign key rejects product rows whose FKey has no parent row.
                productGroupingTable.Rows.Add(newProductGroupingRow);

                foreach (System.Data.DataRow drt in serviceDataSet.Tables[ProductGroupingTableNames.TJProduct.Description].Rows)
                {
                    if (rowsProductGrouingIDsMatch(productGroupingRow, drt))
                    {
                        addNewTJProductRow(productTable, drt);
                        productGroupingProductCount++;
                    }
                }


                foreach (System.Data.DataRow drt in serviceDataSet.Tables[ProductGroupingTableNames.ProductGroupToNonTJProductModelMap.Name].Rows)
                {
                    if (rowsProductGrouingIDsMatch(productGroupingRow, drt))
                    {
                        addNewNonTJProductRow(productTable, drt);
                        productGroupingProductCount++;
                    }
                }

                // No product row points at this grouping, so removing it does not conflict with
                // the relation.
                if (productGroupingProductCount < 1)
                { productGroupingTable.Rows.Remove(newProductGroupingRow); } 
                
            }

            return treeDataSet;
        }

        /// <summary>
        /// Both rows must hold an int under the same column name. The unboxing cast throws
        /// InvalidCastException for DBNull or any other type.
        /// </summary>
        protected static bool rowsProductGrouingIDsMatch(System.Data.DataRow dr, System.Data.DataRow drt)
        {
            string columnName = TJProductColumnNames.ProductGroupingID.Name;
            return ((int)drt[columnName] == (int)dr[columnName]);

        }

        protected static void addNewTJProductRow(System.Data.DataTable products, System.Data.DataRow drt)
        {

            System.Data.DataRow productRow = products.NewRow();

            productRow[ProductGroupingNavigationColumnNames.DisplayText.Name] = drt[TJProductColumnNames.ProductLabel.Name].ToString();
            // The product ID, as text, becomes the primary key of the products table, so a
            // repeated ID throws a ConstraintException on Add.
            productRow[ProductGroupingNavigationColumnNames.Key.Name] = drt[TJProductColumnNames.ProductID.Name].ToString();
            productRow[ProductGroupingNavigationColumnNames.FKey.Name] = (int)drt[TJProductColumnNames.ProductGroupingID.Name];
            products.Rows.Add(productRow);
        }

        protected static void addNewNonTJProductRow(System.Data.DataTable products, System.Data.DataRow drt)
        {

            System.Data.DataRow productRow = products.NewRow();

            productRow[ProductGroupingNavigationColumnNames.DisplayText.Name] = drt[NonTJProductColumnNames.Model.Name].ToString();
            // Builds a composite key, e.g. grouping 7 and model "X200" give "7,X200", so the same
            // model under two groupings gets two distinct keys.
            productRow[ProductGroupingNavigationColumnNames.Key.Name] = drt[NonTJProductColumnNames.ProductGroupingID.Name] + "," + drt[NonTJProductColumnNames.Model.Name];
            productRow[ProductGroupingNavigationColumnNames.FKey.Name] = (int)drt[NonTJProductColumnNames.ProductGroupingID.Name];
            products.Rows.Add(productRow);

        }

        protected static System.Data.DataRow buildProductGroupingRow(System.Data.DataRow productGroupingRow, System.Data.DataRow dr)
        {
            productGroupingRow[ProductGroupingNavigationColumnNames.DisplayText.Name] = dr[ProductGroupingColumnNames.GroupingName.Name];
            productGroupingRow[ProductGroupingNavigationColumnNames.Key.Name] = dr[ProductGroupingColumnNames.ProductGroupingID.Name].ToString();
            // PKey stores the grouping ID as an int and is the parent column of the relation; Key
            // stores the same value as a string.
            productGroupingRow[ProductGroupingNavigationColumnNames.PKey.Name] = (int)dr[ProductGroupingColumnNames.ProductGroupingID.Name];

            return productGroupingRow;

        }

        /// <summary>
        /// Creates an empty schema that createDataSetForTree fills.
        /// </summary>
        protected static System.Data.DataSet buildDataSet()
        {
            System.Data.DataSet dataSet = new System.Data.DataSet();
            dataSet.DataSetName = "Inventory Manager";
            System.Data.DataTable productGroupingTable = new System.Data.DataTable();
            productGroupingTable.TableName = ProductGroupingTableNames.ProductGrouping.Tag.ToString();
            productGroupingTable.Columns.Add(ProductGroupingNavigationColumnNames.DisplayText.Name ,typeof(string));
            productGroupingTable.Columns.Add(ProductGroupingNavigationColumnNames.Key.Name ,typeof(string));
            productGroupingTable.Columns.Add(ProductGroupingNavigationColumnNames.PKey.Name ,typeof(int));
            dataSet.Tables.Add(productGroupingTable);

            System.Data.DataTable productsTable = new System.Data.DataTable();
            productsTable.TableName = ProductGroupingTableNames.Products.Name;
            productsTable.Columns.Add(ProductGroupingNavigationColumnNames.DisplayText.Name ,typeof(string));
            productsTable.Columns.Add(ProductGroupingNavigationColumnNames.Key.Name ,typeof(string));
            // The primary key is set on Key only, before the FKey column exists.
            productsTable.PrimaryKey = new DataColumn[] { productsTable.Columns[ProductGroupingNavigationColumnNames.Key.Name] };
            productsTable.Columns.Add(ProductGroupingNavigationColumnNames.FKey.Name ,typeof(int));
            dataSet.Tables.Add(productsTable);

            // By default this relation also adds a unique constraint on PKey and a foreign key on
            // FKey, so grouping IDs must be unique and products need an existing parent grouping.
            dataSet.Relations.Add("pp", productGroupingTable.Columns[ProductGroupingNavigationColumnNames.PKey.Name], productsTable.Columns[ProductGroupingNavigationColumnNames.FKey.Name]);

            return dataSet;

        }
            
	}

}
