/*
 * Shows the inventory items of the product chosen in the inventory work item as a DataTable grid,
 * and passes edits, deletes and locks on to the inventory service. RefreshGrid drives the grid: it
 * builds a new empty table and fills it with TJ rows, whose lengths are converted from
 * millimetres, or with non-TJ rows. Non-TJ rows may be padded with zero-stock placeholder rows,
 * one per location. It then applies the in-stock and location filters. Most methods read the work
 * item that OnViewReady or SetWorkItem caches in a field, so one of those must run first.
 */
namespace MimeRia.Modules.Inventory
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Text;
    using System.Windows.Forms;
    using Infragistics.Practices.CompositeUI.WinForms;
    using MimeRia.Infrastructure.Interface;
    using MimeRia.Infrastructure.Interface.Services;
    using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
    using Microsoft.Practices.CompositeUI;
    using MimeRia.Modules.Inventory.Interface.Services;
    using MimeRia.Infrastructure.Interface.BusinessEntities;
    using MimeRia.Modules.Inventory.Services;
    using MimeRia.Infrastructure.JalriTo;
    using MimeRia.Infrastructure.Interface.Constants;

    public class InventoryspacePresenter : bribeLioPresenterBase<IInventoryspace>
    {
        /// <summary>
        /// Type names passed to Type.GetType to give the integer and double grid columns their data
        /// types.
        /// </summary>
        private const string tableInt = "System.Int32";
        private const string tableDouble = "System.Double";
        /// <summary>
        /// ProductItemID value that UpdateProducts treats as a product item not yet known by its
        /// id, sending it down the exists-or-add path.
        /// </summary>
        private const int NewNTJProduct = -1;

        /// <summary>
        /// Lock taken by HoldResource; HoldResource releases any earlier lock before storing a new
        /// one, so at most one is held here at a time.
        /// </summary>
        private OptifabLock resource;
        /// <summary>
        /// Replaced by a new table on every RefreshGrid, so any reference taken from GridTable
        /// earlier goes stale after a refresh.
        /// </summary>
        private DataTable gridTable;
        private IInventoryService inventoryService;
        private InventoryWorkItem workItemInventory;
        private RenvoRaConfigService configService;

        #region AGP Service Dependency
        /// <summary>
        /// Gets the inventory service.
        /// </summary>
        /// <value>The inventory service.</value>
        [ServiceDependency]
        public IInventoryService InventoryService
        {
            get { return this.inventoryService; }
            set { this.inventoryService = value; }
        }
        #endregion
        #region AGP Services

        /// <summary>
        /// Gets the config service.
        /// </summary>
        /// <value>The config service.</value>
        [ServiceDependency]
        public RenvoRaConfigService ConfigService
        {
            get { return this.configService; }
            set { this.configService = value; }
        }
        #endregion
        #region public methods


        public DataTable GridTable
        {
            get { return gridTable; }
        }

        /// <summary>
        /// Looks the work item up again on every call, unlike WorkItemInventory, which returns the
        /// cached field.
        /// </summary>
        public InventoryWorkItem NewWorkItemInventory
        {
            get { return bribeLioWorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem"); }
        }

        /// <summary>
        /// Caches the work item that IsTJProduct, the grid builders, the filters and the update
        /// methods all read; until this or OnViewReady runs, that field is null.
        /// </summary>
        public void SetWorkItem()
        {
            workItemInventory = this.bribeLioWorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");

        }
        /// <summary>
        /// Called when [view ready].
        /// </summary>
        public override void OnViewReady()
        {
            base.OnViewReady();
            // The cached work item is fetched after the base class has finished its own view-ready
            // handling.
            this.workItemInventory = this.bribeLioWorkItem.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");
        }

        public void OnCloseView()
        {
            this.CloseView();
        }

        public bool IsTJProduct(string productID)
        {
            return workItemInventory.IsTJProduct(productID);

        }

        public void RefreshGrid()
        {
            // Starts from a new empty table, so rows from the previous product never carry over.
            BuildGrid();

            string productKey = WorkItemInventory.CurrentProductKey;
            // With a null or empty product key, the grid is left empty and no filters run.
            if (InvaldProductID(productKey))
            {
                // BuildGrid has just assigned the table, so this check passes and the clear acts
                // on an already empty table.
                if (null != GridTable)
                {
                    GridTable.Rows.Clear();
                    return;
                }
            }
            else
            {
                // The item list is fetched once, and the TJ test picks which builder turns it into
                // rows.
                BindingList<InventoryProduct> products = InventoryService.GetProductItems(productKey);

                if (IsTJProduct(productKey))
                {
                    BuildTJGrid(products);
                   
                }
                else
                {
                    buildNonTJGrid(products);
                }

                // Filters run after all rows, placeholder rows included, are in the table.
                setFilters();
            }

        }

        public void DisbleEnableToolbarItems(ArrayList ButtonNames, bool IsEnable)
        {
            // Last valid index; an empty list gives -1, so neither loop makes a call.
            int arrayCount = ButtonNames.Count - 1;
            if (!IsEnable)
            {
                for (int i = 0; i <= arrayCount; i++)
                {
                    workItemInventory.ShellService.DisableToolbarItems(ButtonNames[i].ToString());
                }
            }
            else
            {
                for (int i = 0; i <= arrayCount; i++)
                {
                    workItemInventory.ShellService.EnableToolbarItems( ButtonNames[i].ToString());
                }
            }

        }

        public DialogResult ShowMessage(string message, DisplayOption display)
        {
           return WorkItemInventory.ShowMessage(message, display);
        }
        #endregion

        #region Internal Methods

        internal bool DeleteProductItem(InventoryProduct p)
        {
            ArrayList deleteProduct = new ArrayList();
            deleteProduct.Add(p);
            // The service takes a list, so the single product is wrapped in one.
            UpdateResult ur = this.inventoryService.DeleteProducts(deleteProduct);
            if (!ur.Result)
            {
                this.workItemInventory.ShowMessage(ur.Message, DisplayOption.Error);
            }
            // The refresh is raised whether or not the delete succeeded, so the grid is rebuilt
            // either way.
            this.workItemInventory.RaiseRefreshGridEvent();
            return ur.Result;
        }

        
        internal decimal ConvertStringToDecimal(string input)
        {
            return workItemInventory.ConvertStringToDecimal(input);
        }

        internal bool currentIsTJProduct()
        {
            return IsTJProduct(workItemInventory.CurrentProductKey);
        }
 
        internal bool ShouldDelete(string message)
        {
            return WorkItemInventory.MessageBoxService.ShowDialogForMessageId("MSG_CONFIRMDELETEINVENTORY", message, DisplayOption.YesNo, "Verify Deletion") 
                == DialogResult.OK;
             
        }

        

        internal void UpdateProducts(InventoryProduct prod)
        {
            // An id of -1 cannot be updated directly: the service is first asked whether the
            // product exists, which decides between update and add.
            if (prod.ProductItemID == NewNTJProduct)
            {
                if (InventoryService.IsProductExist(prod))
                {
                    // This lock is local and not stored in the resource field, so ReleaseResource
                    // does not touch it.
                    OptifabLock lockProduct = InventoryService.HoldResource(prod);
                    if (!lockProduct.Success)
                    {
                        // A failed lock gets a fixed message, and the method returns before any
                        // update is attempted.
                        lockProduct.Message = "The inventory could not be updated because it is in use by another user.";
                        WorkItemInventory.ShowMessage(lockProduct.Message, DisplayOption.Error);
                        return;
                    }
                    //its the same product, just get the product id and update
                    BindingList<InventoryProduct> prods = new BindingList<InventoryProduct>();
                    prods.Add(prod);
                    UpdateResult result = InventoryService.UpdateProducts(prods);
                    if (!result.Result)
                    {
                        WorkItemInventory.ShowMessage(result.Message, DisplayOption.OK);
                        return;
                    }
                }
                else
                {
                    //its a new product - update
                    UpdateResult result = InventoryService.AddProduct(prod);
                    // Every failure path shows the service message and returns; success shows
                    // nothing.
                    if (!result.Result)
                    {
                        this.workItemInventory.ShowMessage(result.Message, DisplayOption.OK);
                        return;
                    }
                }
            }
            else
            {
                // A known item id goes straight to an update, with no existence check and no lock.
                BindingList<InventoryProduct> prods = new BindingList<InventoryProduct>();
                prods.Add(prod);
                UpdateResult result = InventoryService.UpdateProducts(prods);
                if (!result.Result)
                {
                    this.workItemInventory.ShowMessage(result.Message, DisplayOption.OK);
                    return;
                }
            }
        }

        internal void ShowChooseLocations()
        {
            workItemInventory.ShowChooseLocations();
        }

        internal OptifabLock HoldResource(InventoryProduct product)
        {
            // The previous lock is handed back first, so a second HoldResource never leaves an
            // earlier lock held.
            if (null != resource)
                ReleaseResource();
            // The new lock is stored even if it did not succeed; the caller checks Success on the
            // returned value.
            resource = InventoryService.HoldResource(product);
            return resource;
        }

        internal void ReleaseResource()
        {
            // Safe to call repeatedly: after the first release the field is null and later calls
            // do nothing.
            if (null != resource)
            {
                InventoryService.ReleaseResource(resource);
                resource = null;
            }
        }

        internal void RaiseRefeshGridEvent()
        {
            WorkItemInventory.RaiseRefreshGridEvent();
        }
        #endregion

        #region protected methods

        protected InventoryWorkItem WorkItemInventory
        {
            get { return workItemInventory; }
        }

        protected void buildNonTJGrid(BindingList<InventoryProduct> products)
        {
            // Keys are product id joined with location, so placeholder building can skip pairs
            // that already have a real row. SortedList.Add throws on a duplicate key, so two items
            // with the same id and location stop the fill.
            SortedList supplierSeries = new SortedList();
            foreach (InventoryProduct p in products)
            {
                supplierSeries.Add(p.ProductID + p.Location, p.ProductID);
                DataRow row = this.gridTable.NewRow();
                row[ProductDetailColumnNames.ProductID.Name] = p.ProductID;
                row[ProductDetailColumnNames.Description.Name] = p.ProductDescription;
                row[ProductDetailColumnNames.InStock.Description] = p.InStock;
                row[ProductDetailColumnNames.Allocated.Name] = p.Allocated;
                row[ProductDetailColumnNames.Location.Name] = p.Location;
                row[ProductDetailColumnNames.ProductItemID.Name] = p.ProductItemID;
                // Non-TJ items carry no length, so the length columns get a zero or an empty
                // value.
                row[ProductDetailColumnNames.DecimalLength.Name] = 0;
                row[ProductDetailColumnNames.Length.Name] = string.Empty;
                row[ProductDetailColumnNames.VersionNumber.Name] = p.version;
                this.gridTable.Rows.Add(row);
            }
            // Placeholder rows are added only when the grid is not limited to products with
            // inventory; otherwise the available filter would remove those zero rows anyway.
            if (!workItemInventory.ShowProductsWithInventory)
            {
                BuildVirtualNonTJProducts(supplierSeries);
            }
        }

        protected void BuildVirtualNonTJProducts(SortedList supplierSeries)
        {
            // One placeholder row is added for each product row and each work item location where
            // the model matches the current product text and no real row exists for that supplier
            // series and location.
            DataTable virutalProducts = inventoryService.GetNonTJProducts();
            int count = 0;
            foreach (DataRow product in virutalProducts.Rows)
            {
                foreach (string location in workItemInventory.Locations)
                {
                   

                    if ((!supplierSeries.Contains(product[NonTJProductColumnNames.SupplierSeries.Name] + location))
                        &&(product[NonTJProductColumnNames.Model.Name].ToString() == workItemInventory.CurrentProductText))
                    {
                        count++;
                        DataRow row = this.gridTable.NewRow();
                        row[ProductDetailColumnNames.ProductID.Name] = product[NonTJProductColumnNames.SupplierSeries.Name].ToString();
                        // Placeholder ids count down from -1: the first three rows added get -1,
                        // -2 and -3, which keeps them apart from stored item ids.
                        row[ProductDetailColumnNames.ProductItemID.Name] = count * -1;
                        row[ProductDetailColumnNames.Description.Name] = product[NonTJProductColumnNames.Series.Name].ToString();
                        row[ProductDetailColumnNames.InStock.Description] = 0;
                        row[ProductDetailColumnNames.Allocated.Name] = 0;
                        row[ProductDetailColumnNames.Location.Name] = location;
                        row[ProductDetailColumnNames.DecimalLength.Name] = 0;
                        row[ProductDetailColumnNames.Length.Name] = string.Empty;
                        row[ProductDetailColumnNames.VersionNumber.Name] = 0;
                        this.gridTable.Rows.Add(row);
                       
                    }
                }
               
            }
        }


        protected void BuildTJGrid(BindingList<InventoryProduct> products)
        {
            foreach (InventoryProduct p in products)
            {
                DataRow row = this.gridTable.NewRow();
                row[ProductDetailColumnNames.ProductID.Name] = p.ProductID;
                // DecimalLength is taken as millimetres, converted to inches, and formatted as
                // feet, inches and sixteenths for display; the raw value also goes into the hidden
                // DecimalLength column.
                row[ProductDetailColumnNames.Length.Name] =
                StringDimenConvert.GetInstance().FormatInchesToFootInchSixteenths(
                UnitConversion.GetInstance().Convert(Convert.ToDouble(p.DecimalLength),
                    UOM.millimeter.Name,
                    UOM.inch.Name).ToString());
                row[ProductDetailColumnNames.InStock.Description] = p.InStock;
                row[ProductDetailColumnNames.Allocated.Name] = p.Allocated;
                row[ProductDetailColumnNames.Location.Name] = p.Location;
                row[ProductDetailColumnNames.ProductItemID.Name] = p.ProductItemID;
                row[ProductDetailColumnNames.DecimalLength.Name] = p.DecimalLength;
                row[ProductDetailColumnNames.Description.Name] = string.Empty;
                row[ProductDetailColumnNames.VersionNumber.Name] = p.version;
                this.gridTable.Rows.Add(row);
            }
            // grid is empty for this product, don't allow deletes
            if (this.gridTable.Rows.Count < 1)
            {
                // The table is new for each refresh, so a count below one means this product
                // returned no items and there is nothing to delete.
                workItemInventory.ShellService.DisableToolbarItems("Delete");
            }
        }

        protected static bool InvaldProductID(string productID)
        {
            // Null and empty both count as no product selected.
            return (productID == string.Empty || productID == null);
        }
        #endregion
        #region private methods

        protected void BuildGrid()
        {

            // Visible columns are Length, InStock, Allocated and Location. The id, item id,
            // decimal length, version and description columns are hidden but stay available to
            // code that reads the rows.
            gridTable = new DataTable("TJ Product Details");
            gridTable.Columns.Add(ProductDetailColumnNames.Length.Name);
            gridTable.Columns.Add(ProductDetailColumnNames.Description.Name);
            // The in-stock column is keyed by its Description, not its Name; both builders and
            // setAvaliableFilter depend on that key.
            gridTable.Columns.Add(ProductDetailColumnNames.InStock.Description).DataType = Type.GetType(tableInt);
            gridTable.Columns.Add(ProductDetailColumnNames.Allocated.Name).DataType = Type.GetType(tableInt);
            gridTable.Columns.Add(ProductDetailColumnNames.Location.Name);
            gridTable.Columns.Add(ProductDetailColumnNames.ProductID.Name);
            gridTable.Columns[ProductDetailColumnNames.ProductID.Name].ColumnMapping = MappingType.Hidden;
            gridTable.Columns.Add(ProductDetailColumnNames.ProductItemID.Name).DataType = Type.GetType(tableInt);
            gridTable.Columns[ProductDetailColumnNames.ProductItemID.Name].ColumnMapping = MappingType.Hidden;
            gridTable.Columns.Add(ProductDetailColumnNames.DecimalLength.Name);
            gridTable.Columns[ProductDetailColumnNames.DecimalLength.Name].DataType = Type.GetType(tableDouble);
            gridTable.Columns[ProductDetailColumnNames.DecimalLength.Name].ColumnMapping = MappingType.Hidden;
            gridTable.Columns.Add(ProductDetailColumnNames.VersionNumber.Name).DataType = Type.GetType(tableInt);
            gridTable.Columns[ProductDetailColumnNames.VersionNumber.Name].ColumnMapping = MappingType.Hidden;
            // Description is hidden only after all columns are added, because it is added second
            // and named here by its key.
            gridTable.Columns[ProductDetailColumnNames.Description.Name].ColumnMapping = MappingType.Hidden;
        }

        protected void setFilters()
        {
            // Rows with nothing in stock and nothing allocated are removed only when the work item
            // asks for products with inventory; the location filter always runs.
            if (workItemInventory.ShowProductsWithInventory)
            {
                setAvaliableFilter();
            }
            setLocationFilter();
        }

        #endregion

        #region Filter logic
        public InventoryWorkItem InventoryWorkItem
        {
            get { return workItemInventory; }
        }

        protected void setLocationFilter()
        {

            // The select matches the rows to drop, so the rows that remain are those whose
            // location is in the work item list.
            string select = buildLocationSelect(workItemInventory.Locations);
            // DataTable.Select returns an empty array when nothing matches, so the loop then
            // removes nothing.
            DataRow[] rows = gridTable.Select(select);
            if (null != rows)
            {
                foreach (DataRow r in rows)
                {
                    gridTable.Rows.Remove(r);
                }
            }
            else
            {
                gridTable.Rows.Clear();
            }
        }

        protected static string buildLocationSelect(List<string> list)
        {
            StringBuilder result = new StringBuilder();
            bool first = true;
            // With the column named Location and locations A and O'B, the result is Location NOT
            // IN ('A', 'O''B') AND Location IS NOT NULL OR Location=''. AND binds before OR, so it
            // matches rows whose location is outside the list, and rows whose location is empty.
            result.Append(ProductDetailColumnNames.Location.Name + " NOT IN (");
            foreach (string s in list)
            {
                if (!first)
                    result.Append(", ");

                // Single quotes are doubled so that a location containing a quote still yields a
                // valid filter literal.
                result.Append("'" + (s == null ? s : s.Replace("'", "''")) + "'");
                first = false;
            }
            result.Append(") AND ");
            result.Append(ProductDetailColumnNames.Location.Name + " IS NOT NULL OR ");
            result.Append(ProductDetailColumnNames.Location.Name + "=''");
            return result.ToString();
        }

        protected void setAvaliableFilter()
        {
            // The column is briefly renamed to its Name so the filter expression can refer to it
            // by that Name.
            gridTable.Columns[ProductDetailColumnNames.InStock.Description].ColumnName =
                ProductDetailColumnNames.InStock.Name;

            // Rows with both counts at zero are selected first and removed in a second pass, so
            // the row collection is not changed while the selection is being built.
            DataRow[] rows = gridTable.Select(ProductDetailColumnNames.Allocated.Name + 
                " = 0 AND " + ProductDetailColumnNames.InStock.Name + " = 0");
            foreach (DataRow r in rows)
            {
                gridTable.Rows.Remove(r);
            }
            // The Description key is restored because the builders and BuildGrid address the
            // column by it on later refreshes.
            gridTable.Columns[ProductDetailColumnNames.InStock.Name].ColumnName =
               ProductDetailColumnNames.InStock.Description;
        }
        #endregion

    }
}
