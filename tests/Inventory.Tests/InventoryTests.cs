/*
 * Exercises the inventory module against the database at Config.Dsn. The constructor builds a root
 * work item with the services, UI extension sites and workspaces the module uses, loads the
 * module, takes its navigation-tree, grid and edit presenters, and then seeds a new product
 * grouping that holds one product. Each test chooses that product on the InventoryWorkItem, adds
 * lengths through the edit presenter, and reads the outcome back from the grid presenter's
 * GridTable or from the tree's DataSet. Because of the static counter, each test instance works on
 * its own product ID. TestMessageBox replaces the message service so that dialogs return at once
 * and the last message can be asserted.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using DataLayer.Tests;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.Inventory;
using MimeRia.Modules.Inventory.Services;
using MimeRia.Modules.Inventory.Views.User_Control;
using Xunit;

namespace Inventory.Tests
{
    /// <summary>Answers every message with the button set in Answer, and keeps the last text.</summary>
    class TestMessageBox : IiLevelMessageBoxService
    {
        /// <summary>
        /// Every overload returns this value, so any confirmation the module asks for gets OK
        /// unless a test sets something else.
        /// </summary>
        public DialogResult Answer = DialogResult.OK;
        /// <summary>
        /// Only the most recent text or message id is kept, and each later message overwrites it.
        /// </summary>
        public string Last;
        /// <summary>
        /// The id overloads record the message id and not a resolved text, which is why tests
        /// compare against keys such as "InventoryExist".
        /// </summary>
        DialogResult Show(string text) { Last = text; return Answer; }
        public DialogResult ShowDialog(string m) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o) => Show(m);
        public DialogResult ShowDialog(string m, DisplayOption o, string t) => Show(m);
        public DialogResult ShowDialogForMessageId(string id) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, DisplayOption o, string t) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, DisplayOption o, string t) => Show(id);
        public DialogResult ShowDialogForMessageId(string id, string p, string p2, DisplayOption o, string t) => Show(id);
    }

    /// <summary>
    /// xUnit does not run this class in parallel with the other classes in the "db" collection, and
    /// it injects that collection's shared DbFixture into the constructor.
    /// </summary>
    [Collection("db")]
    public class InventoryTests
    {
        /// <summary>
        /// The same instance is registered below as the IiLevelMessageBoxService, so messages the
        /// module raises through that service are recorded here.
        /// </summary>
        readonly TestMessageBox box = new TestMessageBox();
        readonly InventoryWorkItem inventory;
        readonly InventoryNavigationBarPresenter tree;
        readonly InventoryspacePresenter grid;
        readonly EditInventoryPresenter add;
        readonly string product;

        /// <summary>The shell's root work item with its services, sites and workspaces, then the module loaded as the catalog loads it.</summary>
        public InventoryTests(DbFixture db)
        {
            // The current user is set before anything is built. Tests later switch the second
            // argument to "other" to act as a different session, and then switch it back.
            Util.SetUserId("1", "test");
            var root = new WorkItem();
            // ToolStripItem is mapped to its command adapter so that commands can be bound to menu
            // and toolbar items.
            var adapters = new Microsoft.Practices.CompositeUI.Commands.CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(Microsoft.Practices.CompositeUI.WinForms.ToolStripItemCommandAdapter));
            root.Services.Add<Microsoft.Practices.CompositeUI.Commands.ICommandAdapterMapService>(adapters);
            var sites = new Microsoft.Practices.CompositeUI.UIElements.UIElementAdapterFactoryCatalog();
            // The ToolStrip adapter factory lets the sites registered below accept ToolStrip
            // elements.
            sites.RegisterFactory(new Microsoft.Practices.CompositeUI.Menus.ToolStripUIAdapterFactory());
            root.Services.Add<Microsoft.Practices.CompositeUI.UIElements.IUIElementAdapterFactoryCatalog>(sites);
            var shell = new Form();
            var menu = new MenuStrip();
            var tools = new ToolStrip();
            shell.Controls.Add(menu);
            shell.Controls.Add(tools);
            // Lookups by these site names resolve to the strips on the shell form.
            root.UIExtensionSites.RegisterSite("MainMenu", menu);
            root.UIExtensionSites.RegisterSite("MainToolbar", tools);
            root.Workspaces.Add(new UltraExplorerBarWorkspace(), "LeftWorkspace");
            // An MDI tab workspace needs an MDI parent, so it is attached to the shell form.
            root.Workspaces.Add(new UltraMdiTabWorkspace { MdiParent = shell }, "RightWorkspace");
            // All services are added before Load so that anything resolved while the module loads
            // can be found.
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            root.Services.Add<IiLevelMessageBoxService>(box);
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
            root.Services.AddNew<bribeLioCutConfigService, RenvoRaConfigService>();
            root.Services.AddNew<bribeLioShellService, IiLevelShellService>();
            root.Services.AddNew<bribeLioValidationService, IiLevelValidationService>();
            root.Items.AddNew<MimeRia.Modules.Inventory.Module>().Load();
            bribeLioWorkItem level = root.Services.Get<bribeLioWorkItem>();
            inventory = level.WorkItems.Get<InventoryWorkItem>("InventoryWorkItem");
            // The navigation presenter is found among the bribeLioWorkItem's items, while the grid
            // and edit presenters come from the InventoryWorkItem. [0] throws if the search finds
            // none.
            tree = level.Items.FindByType<InventoryNavigationBarPresenter>()[0];
            grid = inventory.Items.FindByType<InventoryspacePresenter>()[0];
            add = inventory.Items.FindByType<EditInventoryPresenter>()[0];
            tree.OnViewReady();
            grid.OnViewReady();
            add.OnViewReady();
            // The product is inserted after the presenters are ready, so the tree they built does
            // not contain it yet; the tree test depends on this order.
            product = NewProduct(db);
        }

        /// <summary>
        /// The counter is shared by all instances. The first product gets 101 and the next 102.
        /// These IDs must not already exist in ProductGrouping or TJProduct, or the insert fails.
        /// </summary>
        static int next = 100;

        /// <summary>A product grouping with one product, as the seed rows give them (no screen makes products).</summary>
        static string NewProduct(DbFixture db)
        {
            // For example, when next is 100, id becomes 101, giving grouping "Joists 101" and
            // product "Joist 9-1/2 101".
            int id = ++next;
            using (var c = new SqlConnection(Config.Dsn))
            {
                c.Open();
                // Both rows use the same id, and the product points at its grouping through
                // ProductGroupingID. Both inserts run in one batch.
                var cmd = new SqlCommand("INSERT INTO [ProductGrouping]([ProductGroupingID],[GroupingName]) VALUES(@id,@g); INSERT INTO [TJProduct]([ProductID],[ProductLabel],[ProductGroupingID]) VALUES(@id,@p,@id)", c);
                cmd.Parameters.AddWithValue("@id", id);
                cmd.Parameters.AddWithValue("@g", "Joists " + id);
                cmd.Parameters.AddWithValue("@p", "Joist 9-1/2 " + id);
                cmd.ExecuteNonQuery();
            }
            // The id is returned as text because it serves as CurrentProductKey and is compared
            // with the tree's Key column.
            return id.ToString();
        }

        /// <summary>
        /// Tests choose the product again after a save and then read Rows, which relies on this to
        /// reload the grid's table.
        /// </summary>
        void Choose(string key) { inventory.CurrentProductText = "Joist"; inventory.CurrentProductKey = key; }

        void AddLength(string length, int inStock, string location)
        {
            Choose(product);
            // The length text is turned into a decimal by the work item. ProductID comes from
            // CurrentProduct, which follows the key just chosen.
            add.AddProduct(new InventoryProduct { ProductID = add.CurrentProduct(), Location = location, InStock = inStock, DecimalLength = inventory.ConvertStringToDecimal(length) });
        }

        /// <summary>
        /// Select with no filter gives a snapshot array of every row now in the table.
        /// </summary>
        DataRow[] Rows => grid.GridTable.Select();

        [Fact]
        public void TreeShowsGroupingsWithProductsAndOnlyThoseWithStockWhenAsked()
        {
            DataSet set = tree.TreeSet;
            // The tree was built before the product existed, so its key is missing.
            Assert.DoesNotContain(set.Tables["Products"].Select(), r => (string)r["Key"] == product);
            tree.SetWorkItemsShowInventory(false);
            // With the flag false, the tree is rebuilt with groupings that have products. Find
            // looks up the product by the table's primary key, and "pp" is the relation leading to
            // the grouping row.
            DataRow row = tree.TreeSet.Tables["Products"].Rows.Find(product);
            Assert.Equal("Joist 9-1/2 " + product, row["DisplayText"]);
            Assert.Equal("Joists " + product, row.GetParentRow("pp")["DisplayText"]);
            // With the flag true, only groupings with stock are shown. After 5 are added the
            // product appears.
            tree.SetWorkItemsShowInventory(true);
            AddLength("12'", 5, "Infeed");
            Assert.NotNull(tree.TreeSet.Tables["Products"].Rows.Find(product));
        }

        [Fact]
        public void AddedLengthShowsInTheGridAndTheSameLengthAtTheSameLocationMerges()
        {
            AddLength("12' 6\"", 5, "Infeed");
            DataRow row = Assert.Single(Rows);
            Assert.Equal("12' 6\"", row["Length"]);
            Assert.Equal(5, row[InStock]);
            // The same length at the same location is reported as "InventoryExist" and merged into
            // one row: 5 + 3 = 8.
            AddLength("12' 6\"", 3, "Infeed");
            Assert.Equal("InventoryExist", box.Last);
            Assert.Equal(8, Assert.Single(Rows)[InStock]);
            // A different length gets its own row, making two.
            AddLength("14'", 2, "Infeed");
            Assert.Equal(2, Rows.Length);
        }

        static string Col(ISFT c) => c.Name;
        const string InStock = "In Stock";

        /// <summary>
        /// The grid row is rebuilt into an InventoryProduct that carries the keys and the version
        /// number, so it can be held, updated or deleted like the stored item.
        /// </summary>
        InventoryProduct Item(DataRow r) => new InventoryProduct { ProductID = (string)r[Col(ProductDetailColumnNames.ProductID)], ProductItemID = (int)r[Col(ProductDetailColumnNames.ProductItemID)], InStock = (int)r[InStock], Allocated = (int)r["Allocated"], Location = (string)r["Location"], DecimalLength = Convert.ToDecimal(r[Col(ProductDetailColumnNames.DecimalLength)]), version = (int)r[Col(ProductDetailColumnNames.VersionNumber)] };

        [Fact]
        public void EditedItemIsSavedUnderItsLockAndAnotherSessionCannotEditIt()
        {
            AddLength("10'", 4, "Infeed");
            InventoryProduct item = Item(Rows[0]);
            // The grid takes the lock for this session, and a second session's hold attempt fails.
            Assert.True(grid.HoldResource(item).Success);
            Util.SetUserId("1", "other");
            Assert.False(new InventoryService().HoldResource(item).Success);
            Util.SetUserId("1", "test");
            item.InStock = 9;
            item.Allocated = 2;
            grid.UpdateProducts(item);
            // The item is saved and then released. Choosing the product again reloads it from the
            // database.
            grid.ReleaseResource();
            Choose(product);
            Assert.Equal(9, Rows[0][InStock]);
            Assert.Equal(2, Rows[0]["Allocated"]);
            Util.SetUserId("1", "other");
            // The other session can now take the lock, showing that the release worked.
            Assert.True(new InventoryService().HoldResource(item).Success);
            Util.SetUserId("1", "test");
        }

        [Fact]
        public void RefusedEditLeavesNothingForTheNextSaveToCommit()
        {
            AddLength("10'", 4, "Infeed");
            AddLength("12'", 1, "Infeed");
            // Rows are picked by stock (4 or 1) rather than by position, because the grid's order
            // is not asserted.
            InventoryProduct a = Item(Array.Find(Rows, r => (int)r[InStock] == 4)), b = Item(Array.Find(Rows, r => (int)r[InStock] == 1));
            Util.SetUserId("1", "other");
            // The other session holds b's lock.
            Assert.True(new InventoryService().HoldResource(b).Success);
            Util.SetUserId("1", "test");
            // Giving a the length of the locked b makes this update the refused edit.
            a.DecimalLength = b.DecimalLength;
            grid.UpdateProducts(a);
            // Here the next save must not commit a's refused change, so a still shows 4 in stock.
            AddLength("14'", 1, "Infeed");
            Assert.Equal(4, Assert.Single(Rows, r => (int)r[Col(ProductDetailColumnNames.ProductItemID)] == a.ProductItemID)[InStock]);
        }

        [Fact]
        public void DeletedItemLeavesTheGrid()
        {
            AddLength("8'", 1, "Infeed");
            // DeleteProductItem returns true when it succeeds.
            Assert.True(grid.DeleteProductItem(Item(Rows[0])));
            Assert.Empty(Rows);
        }

        [Fact]
        public void DeletingASeriesItemRemovesItAndLeavesTheProductItemOfTheSameItemID()
        {
            AddLength("8'", 3, "Infeed");
            int id = (int)Rows[0][Col(ProductDetailColumnNames.ProductItemID)];
            using (var c = new SqlConnection(Config.Dsn))
            {
                c.Open();
                // A NonTJProductItem is inserted with the same ProductItemID as the TJ row just
                // added (3 in stock) and with 4 in stock.
                var cmd = new SqlCommand("INSERT INTO [NonTJProductItem]([ProductItemID],[Series],[SupplierSeries],[InStock],[Allocated],[Location]) VALUES(@id,@s,@ss,4,0,@l)", c);
                cmd.Parameters.AddWithValue("@id", id);
                cmd.Parameters.AddWithValue("@s", "Deck");
                cmd.Parameters.AddWithValue("@ss", "DL-179");
                cmd.Parameters.AddWithValue("@l", "Infeed");
                cmd.ExecuteNonQuery();
                var series = new global::JalriTo.Product { ProductID = "DL-179", ProductItemID = id };
                // The series item is deleted through the persistence manager, keyed by its
                // SupplierSeries value and the shared item ID.
                Assert.True(new global::JalriTo.optifab.InventoryPersistenceManager().DeleteProducts(new System.Collections.ArrayList { series }));
                var count = new SqlCommand("SELECT COUNT(*) FROM [NonTJProductItem] WHERE [ProductItemID]=@id", c);
                count.Parameters.AddWithValue("@id", id);
                Assert.Equal(0, Convert.ToInt32(count.ExecuteScalar()));
            }
            Choose(product);
            // The TJ item with the same ID remains, with its 3 in stock.
            Assert.Equal(3, Assert.Single(Rows)[InStock]);
        }

        [Fact]
        public void StockGridSortsLengthsAsConfigured()
        {
            var view = inventory.SmartParts.Get<Inventoryspace>("Inventoryspace");
            using (var form = new Form())
            {
                // The view is put on a shown form before any rows are added, and the test reads
                // the UltraGrid's displayed cell text.
                form.Controls.Add(view);
                form.Show();
                AddLength("10'", 1, "Infeed");
                AddLength("2' 6\"", 1, "Infeed");
                AddLength("12'", 1, "Infeed");
                var stock = (Infragistics.Win.UltraWinGrid.UltraGrid)view.Controls.Find("InventoryDetailGrid", true)[0];
                // Lengths are expected in numeric order; plain text order would put "10'" before
                // "2' 6\"". Whole feet are displayed as, for example, "10' 0\"".
                Assert.Equal(new[] { "2' 6\"", "10' 0\"", "12' 0\"" }, System.Linq.Enumerable.Select(stock.Rows, r => r.Cells["Length"].Text));
            }
        }

        [Fact]
        public void GridShowsOnlyTheChosenLocationsAndItemsWithStock()
        {
            // "Default" is not among the initial locations, so the 7' row at Default is hidden.
            Assert.Equal(new List<string> { "Drops", "Infeed", "Raw" }, inventory.Locations);
            AddLength("6'", 1, "Drops");
            AddLength("7'", 1, "Default");
            Assert.Equal("Drops", Assert.Single(Rows)["Location"]);
            // Replacing the list filters the grid again, leaving only the Default row.
            inventory.Locations = new List<string> { "Default" };
            Assert.Equal("Default", Assert.Single(Rows)["Location"]);
            // An item with zero stock adds no row.
            AddLength("9'", 0, "Default");
            Assert.Single(Rows);
        }
    }
}
