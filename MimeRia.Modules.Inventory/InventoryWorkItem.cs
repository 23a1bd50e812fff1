/*
 * Holds the inventory screen's shared state (product filter flag, chosen locations and current
 * product) and turns changes to it into global RefreshGrid and RefreshTree broker events. Command
 * handlers are bound by name to shell menu and toolbar commands. Selecting the inventory group
 * lays out the tab workspace, disables the add, edit and delete items and refreshes both views,
 * while Add opens the length dialog only for products with integer keys. SetTabWorkSpace needs the
 * Inventoryspace smart part to be registered already.
 */
namespace MimeRia.Modules.Inventory
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;
    using Infragistics.Practices.CompositeUI.WinForms;
    using Microsoft.Practices.CompositeUI;
    using Microsoft.Practices.CompositeUI.Commands;
    using Microsoft.Practices.CompositeUI.EventBroker;
    using MimeRia.Infrastructure.Interface;
    using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
    using MimeRia.Infrastructure.Interface.Constants;
    using MimeRia.Modules.Inventory.Constants;
    using CommandNames = MimeRia.Modules.Inventory.Constants.CommandNames;
    using EventTopicNames = MimeRia.Modules.Inventory.Constants.EventTopicNames;
    using UIExtensionSiteNames = MimeRia.Modules.Inventory.Constants.UIExtensionSiteNames;
    using WorkspaceNames = MimeRia.Modules.Inventory.Constants.WorkspaceNames;
    using MimeRia.Modules.Inventory.Interface.Services;
    using MimeRia.Modules.Inventory.Properties;

    public class InventoryWorkItem : bribeLioWorkItem
    {
        /// <summary>
        /// Starts true; assigning it through the property raises both refresh events, even when the
        /// value has not changed.
        /// </summary>
        private bool showProductsWithInventory = true;
        /// <summary>
        /// The constructor fills in the default locations. Adding or removing items through the
        /// Locations getter raises no event; only assigning a new list refreshes the grid.
        /// </summary>
        private List<string> locations = new List<string>();

        private string currentProductKey;
        private string currentProductText;

        [EventPublication(EventTopicNames.RefreshTree, PublicationScope.Global)]
        public event EventHandler RefreshTree;
        [EventPublication(EventTopicNames.RefreshGrid, PublicationScope.Global)]
        public event EventHandler RefreshGrid;

        /// <summary>
        /// A single shared instance; SetTabWorkSpace overwrites its title, image and group on every
        /// call instead of creating a new one.
        /// </summary>
        private UltraMdiTabSmartPartInfo tabSmartPartInfo = new UltraMdiTabSmartPartInfo();

        public InventoryWorkItem()
            : base()
        {
            this.locations.Add("Drops");
            this.locations.Add("Infeed");
            this.locations.Add("Raw");
        }

        #region Public Methods

        public bool ShowProductsWithInventory
        {
            get { return this.showProductsWithInventory; }
            set
            {
                this.showProductsWithInventory = value;
                this.raiseRefeshTreeEvent();
            }
        }

        public List<string> Locations
        {
            get
            {
                return this.locations;
            }
            set
            {
                this.locations = value;
                this.RaiseRefreshGridEvent();
            }
        }

        public string CurrentProductKey
        {
            get
            {
                return this.currentProductKey;
            }
            // Every assignment refreshes the grid, even when the key is the same; setting
            // CurrentProductText raises nothing.
            set
            {
                this.currentProductKey = value;
                this.RaiseRefreshGridEvent();
            }
        }

        public string CurrentProductText
        {
            get
            {
                return this.currentProductText;
            }
            set
            {
                this.currentProductText = value;
            }
        }

        public IInventoryService IInventoryService
        {
            get
            {
                return Services.Get<IInventoryService>();
            }
        }

        public UltraMdiTabSmartPartInfo TabSmartPartInfo
        {
            get { return tabSmartPartInfo; }
            set { tabSmartPartInfo = value; }
        }

        #endregion

        #region Private Methods

        [CommandHandler(CommandNames.ChooseLocations)]
        public void ChooseLocationsHandler(object source, EventArgs e)
        {
            ShowChooseLocations();
        }

        [CommandHandler(CommandNames.AddLength)]
        public void AddLengthHandler(object source, EventArgs e)
        {
            // Only integer keys open the dialog: "42" does, while "ABC-1" or null does nothing.
            if (this.IsTJProduct(this.CurrentProductKey))
                ShowDialog(UIExtensionSiteNames.AddInventory);
        }


        [CommandHandler(CommandNames.InventoryClick)]
        public void workSpace_GroupClick(object sender, EventArgs e)
        {
            TopMostDisplayed = false; //restoring when it is disabling.

            // Past the TopMostDisplayed reset, the handler acts only when the shell's active group
            // text equals the inventory title.
            if (ShellService.ActiveGroupText == WorkspaceNames.InventoryTitle)
            {
                SetTabWorkSpace(WorkspaceNames.InventoryTitle, WorkspaceNames.InventoryBaseImage);
                ShellService.DisableMenusItems("AddLength", "EditSubMenu", "DeleteInventoryMenu");
                ShellService.DisableToolbarItems("Add", "EditToolBar", CommandNames.Delete);
                // The tree refresh is raised before the grid refresh here; the Refresh command
                // raises them in the opposite order.
                this.RefreshTree(this, EventArgs.Empty);
                this.RaiseRefreshGridEvent();
            }
        }

        [CommandHandler(CommandNames.Refresh)]
        public void Refresh(object sender, EventArgs e)
        {
            if (ShellService.ActiveGroupText == WorkspaceNames.InventoryTitle)
            {
                // Forwards the command's own sender and args, whereas the other raisers send this
                // work item and EventArgs.Empty.
                this.RefreshGrid(sender, e);
                this.RefreshTree(sender, e);
            }
        }

        public void RaiseRefreshGridEvent()
        {
            this.RefreshGrid(this, EventArgs.Empty);
        }

        /// <summary>
        /// Integer keys mark VELMENEX products; any other key, including null or empty, returns
        /// false.
        /// </summary>
        public bool IsTJProduct(string productID)
        {
            int myInt; 
            // TryParse accepts surrounding spaces and a sign, so " -5" counts, but it rejects
            // "4.5" and values outside the Int32 range, such as "3000000000".
            return int.TryParse(productID, out myInt);
        }

        public decimal ConvertStringToDecimal(string input)
        {
            string inches = StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(input, "");
            double inputValue = Convert.ToDouble(inches);
            // Converts inches to millimetres, so 12 inches gives about 304.8. Convert.ToDecimal
            // then keeps at most 15 significant digits of the double.
            double result = UnitConversion.GetInstance().Convert(inputValue, UOM.inch.Name, UOM.millimeter.Name);
            return Convert.ToDecimal(result);
        }

        #endregion

        internal void SetTabWorkSpace(string title, string ImageName)
        {
            TabSmartPartInfo.Title = title;
            // GetObject returns null for an unknown resource name, so a wrong ImageName leaves the
            // tab without an image instead of failing.
            TabSmartPartInfo.Image = (System.Drawing.Image)Resources.ResourceManager.GetObject(ImageName);
            TabSmartPartInfo.PreferredGroup = "Inventory Manager";

            if (TabWorkspace.ActiveSmartPart != null)
                TabWorkspace.Hide(TabWorkspace.ActiveSmartPart);

            // The width is 8 per character plus 20, clamped to 70–220: "Inventory Manager" (17
            // characters) gives 156, "Raw" gives 44, which is raised to 70, and a 30-character
            // title gives 260, which is cut to 220.
            TabWorkspace.TabSettings.TabWidth = title.Length * 8 + 20;

            if (TabWorkspace.TabSettings.TabWidth > 220)
                TabWorkspace.TabSettings.TabWidth = 220;

            if (TabWorkspace.TabSettings.TabWidth < 70)
                TabWorkspace.TabSettings.TabWidth = 70;

            // Inventoryspace must already be in this work item's SmartParts;
            // ModuleController.AddViews adds it before it calls this method.
            this.ShowTab(SmartParts.Get("Inventoryspace"), TabSmartPartInfo);
        }

        internal void ShowChooseLocations()
        {
            ShowDialog("FrmChooseLocations");
        }

        internal DialogResult ShowMessage(string message, DisplayOption display)
        {
            return MessageBoxService.ShowDialog(message, display, "Inventory");
        }

        /// <summary>
        /// Raises the grid refresh, then the tree refresh, with this work item as the sender.
        /// </summary>
        protected void raiseRefeshTreeEvent()
        {
            this.RefreshGrid(this, EventArgs.Empty);
            this.RefreshTree(this, EventArgs.Empty);
        }
    }
}
