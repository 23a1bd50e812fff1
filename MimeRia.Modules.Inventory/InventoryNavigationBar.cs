/*
 * Shows product groupings from the presenter's data set in a bound tree, passes the user's
 * selection and the inventory filter to the presenter, and keeps the tree's expanded and selected
 * state across refreshes. The presenter is injected through the setter, which links it back to
 * this view; OnLoad then tells the presenter the view is ready, binds the tree, wires selection
 * and disables the Delete, Add and Edit commands. A RefreshTree broker event saves the state into
 * the presenter's ProductGroupingsOpenned and SelectedNode, has the presenter rebuild TreeSet,
 * rebinds, and then restores that state.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing.Design;

using MimeRia.Modules.Inventory.Services;

using Infragistics.Win.UltraWinListView;
using Infragistics.Win;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinDataSource;

using Infragistics.Win.UltraWinTree;
using Microsoft.Practices.CompositeUI.EventBroker;
using Infragistics.Win.UltraWinEditors;

using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.UI;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Inventory
{
    [SmartPart]
    public class InventoryNavigationBar : bribeLioUserControlBase, IInventoryNavigationBar
    {
        private UltraToolbarsManager ultraToolbarsManager1;
        private ButtonTool buttonTool1;
        private ButtonTool buttonTool2;
        private ButtonTool buttonTool3;
        private PopupMenuTool popupMenuTool1;
        private bool eventHandlersSet = false;
        /// <summary>
        /// Set only through the Presenter setter, and used by OnLoad and every handler, so it must
        /// be injected before the control loads.
        /// </summary>
        private InventoryNavigationBarPresenter _presenter;
        private IContainer components;
        private ToolTip ToolTipExpandAll;
        private ToolTip ToolTipCollapseAll;
        private Infragistics.Win.Misc.UltraLabel lblInventory;
        private Button BtnExpandAll;
        private Button BtnCollapseAll;
        private Panel panel2;
        private Panel DropDownFilter_Fill_Panel;
        private Panel panel1;
        private UltraCheckEditor chkShowOnlyPreferredProducts;
        private UltraCheckEditor chkShowProductsWithInventory;
        private Panel panel3;
        private UltraTree InventoryTree;
        private Splitter splitter1;

        public InventoryNavigationBar()
        {
            InitializeComponent();
            postInit();
            eventHandlersSet = false;
        }

        #region Events
        [CreateNew]
        public InventoryNavigationBarPresenter Presenter
        {
            set
            {
                this._presenter = value;
                // Links the presenter back to this view so it can call into the control.
                this._presenter.View = (IInventoryNavigationBar)this;
            }
        }
        #endregion

        [EventSubscription("topic://bribeLioEventBroker/RefreshTree")]
        public void RefreshTree(Object sender, EventArgs e)
        {
            // State must be captured before rebinding, because rebinding replaces the tree's nodes
            // and their expanded and selected flags.
            keepTreeState();

            // Rebuilds TreeSet in the presenter, so the rebind below picks up the new data.
            this._presenter.setUpTreeSet();
            setTreeData();
            setTreeState();
        }

        protected void InventoryTree_AfterSelect(object sender, SelectEventArgs e)
        {
            if (e.NewSelections.Count > 0)
            {

                // A node with a parent is not a top-level grouping, so its bound row holds a key
                // for the presenter. A top-level node sends an empty key plus its text, and the
                // edit commands are turned off.
                if(e.NewSelections[0].Parent != null) //true if the node is the leaf
                {
                    DataRowView row = (DataRowView)e.NewSelections[0].ListObject;
                    string pgKey = (string)row[ProductGroupingNavigationColumnNames.Key.Name];

                    _presenter.SetProductKey(pgKey, e.NewSelections[0].Text);
                }
                else
                {
                    _presenter.SetProductKey(string.Empty,  e.NewSelections[0].Text);

                    this._presenter.bribeLioWorkItem.ShellService.DisableToolbarItems(new string[]{"Add", "EditToolBar", "Delete"});
                    this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "AddLength", "EditSubMenu", "DeleteInventoryMenu" });
                }
            }
            else
            {
                // When nothing is selected, the key and text are cleared and the same toolbar and
                // menu items are disabled as for a top-level node.
                _presenter.SetProductKey(string.Empty, string.Empty);
                this._presenter.bribeLioWorkItem.ShellService.DisableToolbarItems(new string[] { "Add", "EditToolBar", "Delete" });
                this._presenter.bribeLioWorkItem.ShellService.DisableMenusItems(new string[] { "AddLength", "EditSubMenu", "DeleteInventoryMenu" });
            }
        }

        protected void chkShowProductsWithInventory_CheckedChanged(object sender, EventArgs e)
        {
            _presenter.SetWorkItemsShowInventory(chkShowProductsWithInventory.Checked);
        }

        protected void BtnExpandAll_MouseHover(object sender, EventArgs e)
        {
            ToolTipExpandAll.Show("Expand Tree", (Button)sender);
        }

        protected void BtnCollapseAll_MouseHover(object sender, EventArgs e)
        {
            ToolTipCollapseAll.Show("Collapse Tree", (Button)sender);
        }

        protected void BtnCollapseAll_Click(object sender, EventArgs e)
        {
            this.InventoryTree.CollapseAll();
        }

        protected void BtnExpandAll_Click(object sender, EventArgs e)
        {

            this.InventoryTree.ExpandAll();

        }

        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();

            setTreeData();
            setEventHandlers();
            // Commands start disabled until a selection enables them through the presenter.
            this._presenter.bribeLioWorkItem.ShellService.DisableUIElementsForCommandNames(new string[]{"Delete", "Add", "Edit"});
        }

        /// <summary>
        /// Attaches AfterSelect only if eventHandlersSet is false; the constructor and the field
        /// initializer both set it to false.
        /// </summary>
        protected void setEventHandlers()
        {
            if (!eventHandlersSet)
            {
                this.InventoryTree.AfterSelect += new AfterNodeSelectEventHandler(InventoryTree_AfterSelect);
            }
        }

        protected void keepTreeState()
        {
            List<string> productGroupingsOpened = new List<string>();

            // Only top-level nodes are checked, so expansion of deeper nodes is not recorded.
            foreach (UltraTreeNode uNode in this.InventoryTree.Nodes)
            {
                if (uNode.Expanded)
                {
                    DataRowView row = (DataRowView)uNode.ListObject;
                    productGroupingsOpened.Add((string)row[ProductGroupingNavigationColumnNames.Key.Name]);
                }
            }

            this._presenter.ProductGroupingsOpenned = productGroupingsOpened;

            if (InventoryTree.SelectedNodes.Count > 0)
            {
                // Stores the first selected node's key as a string, or null when nothing is
                // selected, which setTreeState reads as "select nothing".
                this._presenter.SelectedNode = ((DataRowView)this.InventoryTree.SelectedNodes[0].ListObject)[ProductGroupingNavigationColumnNames.Key.Name].ToString();

            }
            else
            {
                this._presenter.SelectedNode = null;
            }
        }

        protected void setTreeState()
        {
            List<string> productGroupingsOpened = this._presenter.ProductGroupingsOpenned;

            foreach (UltraTreeNode uNode in this.InventoryTree.Nodes)
            {
                DataRowView row = (DataRowView)uNode.ListObject;
                // Every top-level bound row must hold a string key; a cast failure here would
                // abort the restore.
                string key = (string)row[ProductGroupingNavigationColumnNames.Key.Name];

                if (productGroupingsOpened.Contains(key))
                {
                    // ExpandAll opens the whole subtree, not just the one level that was open
                    // before the refresh.
                    uNode.ExpandAll();
                    continue;
                }
            }

            // Skipping the search when SelectedNode is null avoids matching rows against null.
            if (_presenter.SelectedNode != null)
                setSelectedNode(this.InventoryTree.Nodes);
        }

        /// <summary>
        /// Depth-first search that returns true once a node is selected. Each node's children are
        /// searched before the node itself, so the deepest match in the first matching branch wins.
        /// For example, for a root A with child B, if both keys matched, B would be selected, not
        /// A.
        /// </summary>
        protected Boolean setSelectedNode(TreeNodesCollection nodes)
        {
            if (ValidNode(nodes))
            {
                foreach (UltraTreeNode childNode in nodes)
                {
                    if (setSelectedNode(childNode.Nodes))
                        return true;

                    if (IsSelectedNode(childNode))
                    {
                        childNode.Selected = true;
                        // Scrolls the node into view, since its parents may have just been
                        // expanded.
                        childNode.BringIntoView();
                        return true;
                    }
                }

                return false;
            }
            else
            {
                return false;
            }
        }

        protected Boolean IsSelectedNode(UltraTreeNode node)
        {
            DataRowView row = (DataRowView)node.ListObject;

            // Compares the row value with Equals against the stored string, so the match is exact
            // and case-sensitive.
            return row[ProductGroupingNavigationColumnNames.Key.Name].Equals(this._presenter.SelectedNode);
        }

        protected static Boolean ValidNode(TreeNodesCollection nodes)
        {
            // Null and empty collections are both treated as having no nodes, which ends recursion
            // at leaves.
            return (nodes != null && nodes.Count > 0);
        }

        protected void setTreeData()
        {
            InventoryTree.DataSource = _presenter.TreeSet;
            // The tree binds to the ProductGrouping table by its Tag name, so the tree shows only
            // the rows in that table of TreeSet.
            InventoryTree.DataMember = ProductGroupingTableNames.ProductGrouping.Tag.ToString();
        }

        /// <summary>
        /// Must run after InitializeComponent, because ultraToolbarsManager1 is created there and
        /// would otherwise be null here.
        /// </summary>
        protected void postInit()
        {
            // add buttons and toolbar
            buttonTool1 = new ButtonTool("buttonTool1");
            buttonTool2 = new ButtonTool("buttonTool2");
            buttonTool3 = new ButtonTool("buttonTool3");
            popupMenuTool1 = new PopupMenuTool("popupMenuTool1");
 
            buttonTool1.SharedProps.Caption = "Depth then Series";
            buttonTool2.SharedProps.Caption = "Width then Depth then Series";
            buttonTool3.SharedProps.Caption = "Width then Depth(default)";
            popupMenuTool1.SharedProps.Caption = "popupMenuTool1";
 

            // The three ordering buttons appear both inside the popup menu and in the manager's
            // own tool collection.
            this.popupMenuTool1.Tools.AddRange(new ToolBase[] {
            buttonTool1,
            buttonTool2,
            buttonTool3});
            this.ultraToolbarsManager1.Tools.AddRange(new ToolBase[] {
            buttonTool1,
            buttonTool2,
            buttonTool3,
            popupMenuTool1});
        }

        protected override void Dispose(bool disposing)
        {
            // Only managed components owned by the container are disposed, and only when called
            // from Dispose rather than a finalizer.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Both ToolTips and the toolbars manager are created with components, so Dispose disposes
        /// them. The tree fills whatever space the top header panel and the bottom filter panel
        /// leave free.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InventoryNavigationBar));
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTree.Override _Override3 = new Infragistics.Win.UltraWinTree.Override();
            this.ToolTipExpandAll = new System.Windows.Forms.ToolTip(this.components);
            this.ToolTipCollapseAll = new System.Windows.Forms.ToolTip(this.components);
            this.lblInventory = new Infragistics.Win.Misc.UltraLabel();
            this.BtnExpandAll = new System.Windows.Forms.Button();
            this.BtnCollapseAll = new System.Windows.Forms.Button();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panel3 = new System.Windows.Forms.Panel();
            this.ultraToolbarsManager1 = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this.DropDownFilter_Fill_Panel = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.chkShowOnlyPreferredProducts = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chkShowProductsWithInventory = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.InventoryTree = new Infragistics.Win.UltraWinTree.UltraTree();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.InventoryTree)).BeginInit();
            this.SuspendLayout();
            // 
            // lblInventory
            // 
            appearance1.ForeColor = System.Drawing.SystemColors.ControlText;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Bottom";
            this.lblInventory.Appearance = appearance1;
            this.lblInventory.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold);
            this.lblInventory.Location = new System.Drawing.Point(1, 4);
            this.lblInventory.Name = "lblInventory";
            this.lblInventory.Size = new System.Drawing.Size(113, 19);
            this.lblInventory.TabIndex = 17;
            this.lblInventory.Text = "Products";
            // 
            // BtnExpandAll
            // 
            this.BtnExpandAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnExpandAll.Image")));
            this.BtnExpandAll.Location = new System.Drawing.Point(6, 4);
            this.BtnExpandAll.Name = "BtnExpandAll";
            this.BtnExpandAll.Size = new System.Drawing.Size(24, 23);
            this.BtnExpandAll.TabIndex = 16;
            this.BtnExpandAll.UseVisualStyleBackColor = true;
            this.BtnExpandAll.Click += new System.EventHandler(this.BtnExpandAll_Click);
            this.BtnExpandAll.MouseHover += new System.EventHandler(this.BtnExpandAll_MouseHover);
            // 
            // BtnCollapseAll
            // 
            this.BtnCollapseAll.Image = ((System.Drawing.Image)(resources.GetObject("BtnCollapseAll.Image")));
            this.BtnCollapseAll.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
            this.BtnCollapseAll.Location = new System.Drawing.Point(32, 4);
            this.BtnCollapseAll.Name = "BtnCollapseAll";
            this.BtnCollapseAll.Size = new System.Drawing.Size(24, 23);
            this.BtnCollapseAll.TabIndex = 15;
            this.BtnCollapseAll.UseVisualStyleBackColor = true;
            this.BtnCollapseAll.Click += new System.EventHandler(this.BtnCollapseAll_Click);
            this.BtnCollapseAll.MouseHover += new System.EventHandler(this.BtnCollapseAll_MouseHover);
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.panel3);
            this.panel2.Controls.Add(this.lblInventory);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(10, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(250, 30);
            this.panel2.TabIndex = 0;
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.BtnExpandAll);
            this.panel3.Controls.Add(this.BtnCollapseAll);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel3.Location = new System.Drawing.Point(190, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(60, 30);
            this.panel3.TabIndex = 15;
            // 
            // ultraToolbarsManager1
            // 
            this.ultraToolbarsManager1.DesignerFlags = 1;
            this.ultraToolbarsManager1.LockToolbars = true;
            this.ultraToolbarsManager1.RuntimeCustomizationOptions = Infragistics.Win.UltraWinToolbars.RuntimeCustomizationOptions.None;
            this.ultraToolbarsManager1.ShowFullMenusDelay = 500;
            this.ultraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007;
            // 
            // DropDownFilter_Fill_Panel
            // 
            this.DropDownFilter_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default;
            this.DropDownFilter_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.DropDownFilter_Fill_Panel.Location = new System.Drawing.Point(0, 0);
            this.DropDownFilter_Fill_Panel.Name = "DropDownFilter_Fill_Panel";
            this.DropDownFilter_Fill_Panel.Size = new System.Drawing.Size(247, 28);
            this.DropDownFilter_Fill_Panel.TabIndex = 0;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.chkShowOnlyPreferredProducts);
            this.panel1.Controls.Add(this.chkShowProductsWithInventory);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(10, 482);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(3, 10, 3, 0);
            this.panel1.Size = new System.Drawing.Size(250, 50);
            this.panel1.TabIndex = 14;
            // 
            // chkShowOnlyPreferredProducts
            // 
            this.chkShowOnlyPreferredProducts.Checked = true;
            this.chkShowOnlyPreferredProducts.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkShowOnlyPreferredProducts.Enabled = false;
            this.chkShowOnlyPreferredProducts.Location = new System.Drawing.Point(3, 28);
            this.chkShowOnlyPreferredProducts.Name = "chkShowOnlyPreferredProducts";
            this.chkShowOnlyPreferredProducts.Size = new System.Drawing.Size(175, 20);
            this.chkShowOnlyPreferredProducts.TabIndex = 8;
            this.chkShowOnlyPreferredProducts.Text = "Show only preferred products";
            this.chkShowOnlyPreferredProducts.Visible = false;
            // 
            // chkShowProductsWithInventory
            // 
            this.chkShowProductsWithInventory.Checked = true;
            this.chkShowProductsWithInventory.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkShowProductsWithInventory.Dock = System.Windows.Forms.DockStyle.Top;
            this.chkShowProductsWithInventory.Location = new System.Drawing.Point(3, 10);
            this.chkShowProductsWithInventory.Name = "chkShowProductsWithInventory";
            this.chkShowProductsWithInventory.BackColor=System.Drawing.SystemColors.GradientInactiveCaption;
            this.chkShowProductsWithInventory.BackColorInternal=System.Drawing.SystemColors.GradientInactiveCaption;
            this.chkShowProductsWithInventory.Size = new System.Drawing.Size(244, 20);
            this.chkShowProductsWithInventory.TabIndex = 7;
            this.chkShowProductsWithInventory.Text = "Show only products with Inventory";
            this.chkShowProductsWithInventory.CheckedChanged += new System.EventHandler(this.chkShowProductsWithInventory_CheckedChanged);
            // 
            // InventoryTree
            // 
            appearance3.BorderColor = System.Drawing.Color.Gray;
            this.InventoryTree.Appearance = appearance3;
            this.InventoryTree.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.InventoryTree.Dock = System.Windows.Forms.DockStyle.Fill;
            this.InventoryTree.HideSelection = false;
            this.InventoryTree.Location = new System.Drawing.Point(10, 30);
            this.InventoryTree.Name = "InventoryTree";
            this.InventoryTree.NodeConnectorStyle = Infragistics.Win.UltraWinTree.NodeConnectorStyle.Dotted;
            _Override3.ShowExpansionIndicator = Infragistics.Win.UltraWinTree.ShowExpansionIndicator.CheckOnExpand;
            this.InventoryTree.Override = _Override3;
            this.InventoryTree.Size = new System.Drawing.Size(250, 452);
            this.InventoryTree.TabIndex = 15;
            this.InventoryTree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Standard;
            // 
            // splitter1
            // 
            this.splitter1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.splitter1.Location = new System.Drawing.Point(10, 479);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(250, 3);
            this.splitter1.TabIndex = 16;
            this.splitter1.TabStop = false;
            // 
            // InventoryNavigationBar
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.Controls.Add(this.splitter1);
            this.Controls.Add(this.InventoryTree);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panel2);
            this.Name = "InventoryNavigationBar";
            this.Padding = new System.Windows.Forms.Padding(10, 0, 10, 0);
            this.Size = new System.Drawing.Size(270, 532);
            this.panel2.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.InventoryTree)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
