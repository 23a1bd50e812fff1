/*
 * Implements the user manager window, with one grid of users and one grid of permission groups
 * that share a panel. The explorer bar's Users and Groups items decide which grid and which
 * toolbar are visible. On load, and whenever the event broker publishes the UserAltered or
 * GroupAltered topics, the grids are refilled from the user service. Toolbar buttons and
 * context-menu items share the same handlers, which open the single FrmUserProperties or
 * FrmGroupProperties smart part found in UserManagerWorkItem, set its mode for add, duplicate or
 * edit, and show it modally. After most actions, the enabled states of buttons and menu items are
 * recomputed from the grids' rows and active row.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.Utility;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI.Collections;


using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.UIInterface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface.Event;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.EventArg;
using MimeRia.Infrastructure.Library.UI;
using Constants = MimeRia.Infrastructure.Interface.Constants;
using ilUser = MimeRia.Infrastructure.Interface.BusinessEntities.User;
using ilUserCollection = MimeRia.Infrastructure.Interface.BusinessEntities.UserCollection;


using UserResources = MimeRia.Modules.Users.Properties.UserResources;
using Resources = MimeRia.Modules.Users.Properties.Resources;



namespace MimeRia.Modules.Users.Views
{    
/// <summary>
    /// Description of FrmUserManager.
    /// </summary>
    /// 
    public partial class FrmUserManager : bribeLioViewBase
    {
        #region Internal Variables

        /// <summary>
        /// Column key used by tsBtnDeleteGroup_Click to read the group name from the active and
        /// activated rows of the group grid.
        /// </summary>
        private string GroupColumnName = "PermissionGroupName";

        /// <summary>
        /// Context menu for the group grid. It is built in InitContextMenu, not in
        /// InitializeComponent, and attached to cntrlGroupDetailsGrid1.GrdAddGroup.
        /// </summary>
        private System.Windows.Forms.ContextMenu ContextMenuGroupGrid;
        private System.Windows.Forms.MenuItem AddGroups;
        private System.Windows.Forms.MenuItem DuplicateGroup;
        private System.Windows.Forms.MenuItem PropertiesGroup;
        private System.Windows.Forms.MenuItem DeleteGroup;
        /// <summary>
        /// Context menu for the user grid, attached to cntrlUserDetailsGrid1.UserGrid in
        /// InitContextMenu. Its four items call the same handlers as the user toolbar.
        /// </summary>
        private System.Windows.Forms.ContextMenu ContextMenuUserGrid;
        private System.Windows.Forms.MenuItem Add;
        private System.Windows.Forms.MenuItem Duplicate;
        private System.Windows.Forms.MenuItem Properties;
        private System.Windows.Forms.MenuItem Delete;
        /// <summary>
        /// Context menu of the explorer bar. It offers only Add User and Add Group, wired to the
        /// toolbar add handlers.
        /// </summary>
        private System.Windows.Forms.ContextMenu ContextMenuAddUserExplorerWorkspace;
        private System.Windows.Forms.MenuItem AddUser;
        private System.Windows.Forms.MenuItem AddGroup1;
        /// <summary>
        /// Disposed in Dispose when it is not null; no other member here reads or assigns it.
        /// </summary>
        private UserManagerPresenter _presenter;

        #endregion

        #region Designer Variables

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel UserManager_Fill_Panel;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton toolStripAddUser;
        private System.Windows.Forms.ToolStripLabel tslAdd;
        private System.Windows.Forms.ToolStripButton tsBtnDuplicateUser;
        private System.Windows.Forms.ToolStripButton tsBtnPropertiesUser;
        private System.Windows.Forms.BindingSource bribeLioUserBindingSource;
        /// <summary>
        /// Group toolbar. It starts hidden and takes toolStrip1's place while the Groups explorer
        /// item is active.
        /// </summary>
        private System.Windows.Forms.ToolStrip ToolStripGroup;
        private System.Windows.Forms.ToolStripButton tsBtnAddGroup;
        private System.Windows.Forms.ToolStripButton tsBtnDuplicateGroup;
        private System.Windows.Forms.ToolStripLabel toolStripLabel2;
        private System.Windows.Forms.ToolStripButton tsBtnGroupProperties;
        private System.Windows.Forms.ToolStripLabel toolStripLabel3;
        private System.Windows.Forms.ToolStripButton tsBtnDeleteGroup;
        private System.Windows.Forms.SplitContainer UserSplitContainer;
        /// <summary>
        /// Holds one group with two items, "Users" then "Groups". GroupsSelected and UsersSelected
        /// compare against these texts, and SetInitialFormProperties activates the first item.
        /// </summary>
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar ultraExplorerBar1;
        private System.Windows.Forms.Panel UserPanel;
        /// <summary>
        /// The group grid and the user grid are both docked to fill UserPanel; the form keeps
        /// exactly one of them visible at a time.
        /// </summary>
        private CntrlGroupDetailsGrid cntrlGroupDetailsGrid1;
        private CntrlUserDetailsGrid cntrlUserDetailsGrid1;
        private System.Windows.Forms.ToolStripButton tsBtnDeleteUser;

        #endregion

        #region Properties
        #region UserPropertiesPresenter Property

        /// <exclude />
        private UserPropertiesPresenter presenter;
        /// <exclude />
        [CreateNew()]
        public UserPropertiesPresenter Presenter
        {
            // Filled by ObjectBuilder through [CreateNew]. It supplies UserService for the user
            // grid and handles GetUser and DeleteUsers.
            get { return presenter; }
            set { presenter = value; }
        }
        #endregion
        #region  GroupPresenter Property

        /// <exclude />
        private GroupPropertiesPresenter groupPropertiesPresenter;
        /// <exclude />
        [CreateNew()]
        public GroupPropertiesPresenter GroupPropertiesPresenter
        {
            // Also created by [CreateNew]. Its UserService supplies the permission groups, and it
            // handles GetGroup and DeleteGroups.
            get { return groupPropertiesPresenter; }
            set { groupPropertiesPresenter = value; }
        }
        #endregion

        #region UserManagerWorkItem Property

        /// <exclude />
        private UserManagerWorkItem userManagerWorkItem;

        public UserManagerWorkItem UserManagerWorkItem
        {
            // Each access looks up the child work item by the id "UserManagerWorkItem" in
            // bribeLioWorkItem.WorkItems. The getter never reads the backing field.
            get { return this.bribeLioWorkItem.WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem"); }
            set  { this.userManagerWorkItem = value; }
        }
        #endregion
        #endregion

        #region Event Broker Subscriptions

        #region PopulateGroupsGrid Subscriptions
        /// <summary>
        /// The Subscription that subscribes to the grid population
        /// on an event alteration. This subscription populates the
        /// group grid.
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        [EventSubscription("topic://bribeLioEventBroker/GroupAltered")]
        public void PopulateGroupsGrid(object sender, EventArgs e)
        {
            // The sender and arguments are ignored, so FrmUserManager_Load can call this with
            // nulls. The collection must be assigned before PopulateData, which then fills the
            // grid from it.
            MimeRia.Infrastructure.Interface.BusinessEntities.PermissionGroupCollection groups =
                GroupPropertiesPresenter.UserService.GetPermissionGroupCollection();
            this.cntrlGroupDetailsGrid1.GroupCollection = groups;
            this.cntrlGroupDetailsGrid1.PopulateData();
        }
        #endregion

        #region PopulateUserGrid Subscriptions
        /// <summary>
        /// The Subscription that subscribes to the grid population
        /// on an event alteration. This subscription populates the
        /// user grid.
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        [EventSubscription("topic://bribeLioEventBroker/UserAltered")]
        public void PopulateUserGrid(object sender, EventArgs e)
        {
            // Same refresh as the group grid, but the collection comes through Presenter's
            // UserService.
            UserCollection users = Presenter.UserService.GetUserCollection();
            this.cntrlUserDetailsGrid1.UserCollection = users;
            this.cntrlUserDetailsGrid1.PopulateData();
        }
        #endregion

        #endregion

        #region Constructor, Destructor and InitializeComponent
        /// <summary>
        /// Initializes a new instance of the <see cref="FrmUserManager"/> class.
        /// </summary>
        public FrmUserManager()
        {
            // InitContextMenu must run after InitializeComponent, because it attaches menus to the
            // grids and the explorer bar that InitializeComponent creates, and it reads the group
            // grid's rows.
            InitializeComponent();
            InitContextMenu();
        }

        protected override void Dispose(bool disposing)
        {
            // Managed parts are released only when disposing, and only when the designer container
            // exists; base.Dispose runs in every case.
            if (disposing && (components != null)) {
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }
                if (components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// This method is required for the Windows Form Designer.
        /// Do not change the method contents inside the source code editor. The Forms designer might
        /// not be able to load this method if it was changed manually.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup uexplbarGrpUsers = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem uexplbarItmUsers = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmUserManager));
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem uexplbarItmGroups = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            this.UserManager_Fill_Panel = new System.Windows.Forms.Panel();
            this.UserSplitContainer = new System.Windows.Forms.SplitContainer();
            this.ultraExplorerBar1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar();
            this.UserPanel = new System.Windows.Forms.Panel();
            this.cntrlGroupDetailsGrid1 = new MimeRia.Modules.Users.Views.CntrlGroupDetailsGrid();
            this.cntrlUserDetailsGrid1 = new MimeRia.Modules.Users.Views.CntrlUserDetailsGrid();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.toolStripAddUser = new System.Windows.Forms.ToolStripButton();
            this.tslAdd = new System.Windows.Forms.ToolStripLabel();
            this.tsBtnDuplicateUser = new System.Windows.Forms.ToolStripButton();
            this.tsBtnPropertiesUser = new System.Windows.Forms.ToolStripButton();
            this.tsBtnDeleteUser = new System.Windows.Forms.ToolStripButton();
            this.ToolStripGroup = new System.Windows.Forms.ToolStrip();
            this.tsBtnAddGroup = new System.Windows.Forms.ToolStripButton();
            this.tsBtnDuplicateGroup = new System.Windows.Forms.ToolStripButton();
            this.toolStripLabel2 = new System.Windows.Forms.ToolStripLabel();
            this.tsBtnGroupProperties = new System.Windows.Forms.ToolStripButton();
            this.toolStripLabel3 = new System.Windows.Forms.ToolStripLabel();
            this.tsBtnDeleteGroup = new System.Windows.Forms.ToolStripButton();
            this.bribeLioUserBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.UserManager_Fill_Panel.SuspendLayout();
            this.UserSplitContainer.Panel1.SuspendLayout();
            this.UserSplitContainer.Panel2.SuspendLayout();
            this.UserSplitContainer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBar1)).BeginInit();
            this.UserPanel.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            this.ToolStripGroup.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bribeLioUserBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // UserManager_Fill_Panel
            // 
            this.UserManager_Fill_Panel.Controls.Add(this.UserSplitContainer);
            this.UserManager_Fill_Panel.Controls.Add(this.toolStrip1);
            this.UserManager_Fill_Panel.Controls.Add(this.ToolStripGroup);
            this.UserManager_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default;
            this.UserManager_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.UserManager_Fill_Panel.Location = new System.Drawing.Point(0, 0);
            this.UserManager_Fill_Panel.Name = "UserManager_Fill_Panel";
            this.UserManager_Fill_Panel.Size = new System.Drawing.Size(570, 460);
            this.UserManager_Fill_Panel.TabIndex = 2;
            // 
            // UserSplitContainer
            // 
            this.UserSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.UserSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
            this.UserSplitContainer.Location = new System.Drawing.Point(0, 25);
            this.UserSplitContainer.Name = "UserSplitContainer";
            // 
            // UserSplitContainer.Panel1
            // 
            this.UserSplitContainer.Panel1.Controls.Add(this.ultraExplorerBar1);
            // 
            // UserSplitContainer.Panel2
            // 
            this.UserSplitContainer.Panel2.Controls.Add(this.UserPanel);
            this.UserSplitContainer.Size = new System.Drawing.Size(570, 435);
            this.UserSplitContainer.SplitterDistance = 188;
            this.UserSplitContainer.SplitterWidth = 2;
            this.UserSplitContainer.TabIndex = 3;
            this.UserSplitContainer.TabStop = false;
            // 
            // ultraExplorerBar1
            // 
            appearance2.BackColor = System.Drawing.Color.White;
            appearance2.BackColor2 = System.Drawing.Color.White;
            this.ultraExplorerBar1.Appearance = appearance2;
            this.ultraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraExplorerBar1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            appearance3.Image = ((object)(resources.GetObject("appearance2.Image")));
            uexplbarItmUsers.Settings.AppearancesSmall.ActiveAppearance = appearance3;
            appearance4.Image = ((object)(resources.GetObject("appearance3.Image")));
            uexplbarItmUsers.Settings.AppearancesSmall.Appearance = appearance4;
            uexplbarItmUsers.Text = "Users";
            appearance5.Image = ((object)(resources.GetObject("appearance4.Image")));
            uexplbarItmGroups.Settings.AppearancesSmall.ActiveAppearance = appearance5;
            appearance6.Image = ((object)(resources.GetObject("appearance5.Image")));
            uexplbarItmGroups.Settings.AppearancesSmall.Appearance = appearance6;
            uexplbarItmGroups.Text = "Groups";
            uexplbarGrpUsers.Items.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem[] {
            uexplbarItmUsers,
            uexplbarItmGroups});
            uexplbarGrpUsers.Settings.HeaderVisible = Infragistics.Win.DefaultableBoolean.False;
            uexplbarGrpUsers.Settings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.False;
            this.ultraExplorerBar1.Groups.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup[] {
            uexplbarGrpUsers});
            this.ultraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImages;
            this.ultraExplorerBar1.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
            appearance7.BackColor = System.Drawing.SystemColors.InactiveCaptionText;
            appearance7.BackColor2 = System.Drawing.SystemColors.InactiveCaptionText;
            this.ultraExplorerBar1.ItemSettings.AppearancesLarge.ActiveAppearance = appearance7;
            appearance8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            appearance8.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.ultraExplorerBar1.ItemSettings.AppearancesLarge.HotTrackAppearance = appearance8;
            appearance9.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance9.BackColor2 = System.Drawing.SystemColors.ButtonFace;
            this.ultraExplorerBar1.ItemSettings.AppearancesSmall.ActiveAppearance = appearance9;
            appearance10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            appearance10.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.ultraExplorerBar1.ItemSettings.AppearancesSmall.HotTrackAppearance = appearance10;
            this.ultraExplorerBar1.ItemSettings.HotTracking = Infragistics.Win.DefaultableBoolean.False;
            this.ultraExplorerBar1.ItemSettings.HotTrackStyle = Infragistics.Win.UltraWinExplorerBar.ItemHotTrackStyle.HighlightEntireItem;
            this.ultraExplorerBar1.ItemSettings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Button;
            this.ultraExplorerBar1.Location = new System.Drawing.Point(0, 0);
            this.ultraExplorerBar1.Name = "ultraExplorerBar1";
            this.ultraExplorerBar1.ShowDefaultContextMenu = false;
            this.ultraExplorerBar1.Size = new System.Drawing.Size(188, 435);
            this.ultraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar;
            this.ultraExplorerBar1.TabIndex = 0;
            // 
            // UserPanel
            // 
            this.UserPanel.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.UserPanel.Controls.Add(this.cntrlGroupDetailsGrid1);
            this.UserPanel.Controls.Add(this.cntrlUserDetailsGrid1);
            this.UserPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.UserPanel.Location = new System.Drawing.Point(0, 0);
            this.UserPanel.Name = "UserPanel";
            this.UserPanel.Size = new System.Drawing.Size(380, 435);
            this.UserPanel.TabIndex = 1;
            // 
            // cntrlGroupDetailsGrid1
            // 
            this.cntrlGroupDetailsGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cntrlGroupDetailsGrid1.GroupCollection = null;
            this.cntrlGroupDetailsGrid1.Location = new System.Drawing.Point(0, 0);
            this.cntrlGroupDetailsGrid1.Name = "cntrlGroupDetailsGrid1";
            this.cntrlGroupDetailsGrid1.Size = new System.Drawing.Size(380, 435);
            this.cntrlGroupDetailsGrid1.TabIndex = 10;
            this.cntrlGroupDetailsGrid1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlGroupDetailsGrid1.TypeFilterList")));
            this.cntrlGroupDetailsGrid1.Visible = false;
            this.cntrlGroupDetailsGrid1.GrdAddGroup.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.GrdAddGroup_DoubleClickRow);
            // 
            // cntrlUserDetailsGrid1
            // 
            this.cntrlUserDetailsGrid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cntrlUserDetailsGrid1.Location = new System.Drawing.Point(0, 0);
            this.cntrlUserDetailsGrid1.Name = "cntrlUserDetailsGrid1";
            this.cntrlUserDetailsGrid1.Size = new System.Drawing.Size(380, 435);
            this.cntrlUserDetailsGrid1.TabIndex = 7;
            this.cntrlUserDetailsGrid1.TabStop = false;
            this.cntrlUserDetailsGrid1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlUserDetailsGrid1.TypeFilterList")));
            this.cntrlUserDetailsGrid1.UserCollection = null;
            this.cntrlUserDetailsGrid1.UserGrid.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.UserGrid_DoubleClickRow);
            this.cntrlUserDetailsGrid1.UserGrid.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.UserGrid_AfterSelectChange);
            this.cntrlUserDetailsGrid1.UserGrid.Click += new System.EventHandler(this.FrmUserManager_Click);
            // 
            // toolStrip1
            // 
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripAddUser,
            this.tslAdd,
            this.tsBtnDuplicateUser,
            this.tsBtnPropertiesUser,
            this.tsBtnDeleteUser});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(570, 25);
            this.toolStrip1.TabIndex = 0;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // toolStripAddUser
            // 
            this.toolStripAddUser.BackColor = System.Drawing.Color.Transparent;
            this.toolStripAddUser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripAddUser.Image = ((System.Drawing.Image)(resources.GetObject("toolStripAddUser.Image")));
            this.toolStripAddUser.ImageTransparentColor = System.Drawing.Color.Transparent;
            this.toolStripAddUser.MergeIndex = 10;
            this.toolStripAddUser.Name = "toolStripAddUser";
            this.toolStripAddUser.Size = new System.Drawing.Size(23, 22);
            this.toolStripAddUser.Text = "Add a new user";
            this.toolStripAddUser.ToolTipText = "Add User";
            this.toolStripAddUser.Click += new System.EventHandler(this.toolStripAddUser_Click);
            // 
            // tslAdd
            // 
            this.tslAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tslAdd.Name = "tslAdd";
            this.tslAdd.Size = new System.Drawing.Size(0, 22);
            this.tslAdd.Text = "(add)";
            // 
            // tsBtnDuplicateUser
            // 
            this.tsBtnDuplicateUser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnDuplicateUser.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnDuplicateUser.Image")));
            this.tsBtnDuplicateUser.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnDuplicateUser.Name = "tsBtnDuplicateUser";
            this.tsBtnDuplicateUser.Size = new System.Drawing.Size(23, 22);
            this.tsBtnDuplicateUser.Text = "Add a new user based on a copy of the selected user";
            this.tsBtnDuplicateUser.ToolTipText = "Duplicate User";
            this.tsBtnDuplicateUser.Click += new System.EventHandler(this.tsBtnDuplicateUser_Click);
            // 
            // tsBtnPropertiesUser
            // 
            this.tsBtnPropertiesUser.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnPropertiesUser.Image")));
            this.tsBtnPropertiesUser.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnPropertiesUser.Name = "tsBtnPropertiesUser";
            this.tsBtnPropertiesUser.Size = new System.Drawing.Size(23, 22);
            this.tsBtnPropertiesUser.ToolTipText = "Edit User";
            this.tsBtnPropertiesUser.Click += new System.EventHandler(this.tsBtnPropertiesUser_Click);
            // 
            // tsBtnDeleteUser
            // 
            this.tsBtnDeleteUser.BackColor = System.Drawing.Color.Transparent;
            this.tsBtnDeleteUser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnDeleteUser.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnDeleteUser.Image")));
            this.tsBtnDeleteUser.ImageTransparentColor = System.Drawing.Color.Transparent;
            this.tsBtnDeleteUser.MergeIndex = 0;
            this.tsBtnDeleteUser.Name = "tsBtnDeleteUser";
            this.tsBtnDeleteUser.Size = new System.Drawing.Size(23, 22);
            this.tsBtnDeleteUser.Text = "Delete User";
            this.tsBtnDeleteUser.Click += new System.EventHandler(this.tsBtnDeleteUser_Click);
            // 
            // ToolStripGroup
            // 
            this.ToolStripGroup.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsBtnAddGroup,
            this.tsBtnDuplicateGroup,
            this.toolStripLabel2,
            this.tsBtnGroupProperties,
            this.toolStripLabel3,
            this.tsBtnDeleteGroup});
            this.ToolStripGroup.Location = new System.Drawing.Point(0, 0);
            this.ToolStripGroup.Name = "ToolStripGroup";
            this.ToolStripGroup.Size = new System.Drawing.Size(570, 25);
            this.ToolStripGroup.TabIndex = 1;
            this.ToolStripGroup.Text = "toolStrip2";
            this.ToolStripGroup.Visible = false;
            // 
            // tsBtnAddGroup
            // 
            this.tsBtnAddGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnAddGroup.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnAddGroup.Image")));
            this.tsBtnAddGroup.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnAddGroup.Name = "tsBtnAddGroup";
            this.tsBtnAddGroup.Size = new System.Drawing.Size(23, 22);
            this.tsBtnAddGroup.Text = "Add a new group";
            this.tsBtnAddGroup.ToolTipText = "Add Group";
            this.tsBtnAddGroup.Click += new System.EventHandler(this.tsBtnAddGroup_Click);
            // 
            // tsBtnDuplicateGroup
            // 
            this.tsBtnDuplicateGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnDuplicateGroup.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnDuplicateGroup.Image")));
            this.tsBtnDuplicateGroup.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnDuplicateGroup.Name = "tsBtnDuplicateGroup";
            this.tsBtnDuplicateGroup.Size = new System.Drawing.Size(23, 22);
            this.tsBtnDuplicateGroup.Text = "Add a new group based on a copy of the selected group";
            this.tsBtnDuplicateGroup.ToolTipText = "Duplicate Group";
            this.tsBtnDuplicateGroup.Click += new System.EventHandler(this.tsBtnDuplicateGroup_Click);
            // 
            // toolStripLabel2
            // 
            this.toolStripLabel2.Name = "toolStripLabel2";
            this.toolStripLabel2.Size = new System.Drawing.Size(0, 22);
            // 
            // tsBtnGroupProperties
            // 
            this.tsBtnGroupProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnGroupProperties.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnGroupProperties.Image")));
            this.tsBtnGroupProperties.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnGroupProperties.Name = "tsBtnGroupProperties";
            this.tsBtnGroupProperties.Size = new System.Drawing.Size(23, 22);
            this.tsBtnGroupProperties.Text = "View or edit group information";
            this.tsBtnGroupProperties.ToolTipText = "Edit Group";
            this.tsBtnGroupProperties.Click += new System.EventHandler(this.tsBtnGroupProperties_Click);
            // 
            // toolStripLabel3
            // 
            this.toolStripLabel3.Name = "toolStripLabel3";
            this.toolStripLabel3.Size = new System.Drawing.Size(0, 22);
            // 
            // tsBtnDeleteGroup
            // 
            this.tsBtnDeleteGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tsBtnDeleteGroup.Image = ((System.Drawing.Image)(resources.GetObject("tsBtnDeleteGroup.Image")));
            this.tsBtnDeleteGroup.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tsBtnDeleteGroup.Name = "tsBtnDeleteGroup";
            this.tsBtnDeleteGroup.Size = new System.Drawing.Size(23, 22);
            this.tsBtnDeleteGroup.Text = "Delete group";
            this.tsBtnDeleteGroup.ToolTipText = "Delete Group";
            this.tsBtnDeleteGroup.Click += new System.EventHandler(this.tsBtnDeleteGroup_Click);
            // 
            // bribeLioUserBindingSource
            // 
            this.bribeLioUserBindingSource.DataMember = "BribeLioUser";
            // 
            // FrmUserManager
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(570, 460);
            this.Controls.Add(this.UserManager_Fill_Panel);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FrmUserManager";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Manage Users";
            this.Load += new System.EventHandler(this.FrmUserManager_Load);
            this.UserManager_Fill_Panel.ResumeLayout(false);
            this.UserManager_Fill_Panel.PerformLayout();
            this.UserSplitContainer.Panel1.ResumeLayout(false);
            this.UserSplitContainer.Panel2.ResumeLayout(false);
            this.UserSplitContainer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBar1)).EndInit();
            this.UserPanel.ResumeLayout(false);
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.ToolStripGroup.ResumeLayout(false);
            this.ToolStripGroup.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bribeLioUserBindingSource)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        #region Control Events

        #region UltraTreeExplorerBar Events

        /// <summary>
        /// Clicking on the group items and updates the views accordingly
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void ultraExplorerBar1_Click(object sender, EventArgs e)
        {          
            // Wired in InitContextMenu. If no item is active, or the active item's text is neither
            // label, nothing changes. The Groups branch refreshes the group menu states before
            // showing the group grid; the Users branch only swaps visibility.
            if (GroupsSelected())
            {
                UpdateGroupMenuStates();
                toolStrip1.Visible = false;
                ToolStripGroup.Visible = true;
                cntrlGroupDetailsGrid1.Visible = true;
                cntrlUserDetailsGrid1.Visible = false;
            }
            else if (UsersSelected())
            {
                cntrlUserDetailsGrid1.Visible = true;
                cntrlGroupDetailsGrid1.Visible = false;
                ToolStripGroup.Visible = false;
                toolStrip1.Visible = true;
            }
        }

        /// <summary>
        /// Determines if Groups group is selected.
        /// </summary>
        private bool GroupsSelected()
        {
            // Case-sensitive exact match against the item text set in InitializeComponent.
            // Renaming that item's Text would stop the grid switch from working.
            return ((ultraExplorerBar1.ActiveItem != null)
                    && ultraExplorerBar1.ActiveItem.Text.Equals("Groups"));
        }

        /// <summary>
        /// Determines if Users group is selected.
        /// </summary>
        private bool UsersSelected()
        {
            // Same test as GroupsSelected, for the "Users" item.
            return ((ultraExplorerBar1.ActiveItem != null)
                    && ultraExplorerBar1.ActiveItem.Text.Equals("Users"));
        }
        #endregion
        #region CntrlUserDetailsGrid Events
        #region DeleteUser Click (Toolstrip)
        /// <summary>
        /// Shows the Confirm Delete dialog then Deletes the User
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnDeleteUser_Click(object sender, EventArgs e)
        {
            // Without an active row, no dialog appears and nothing is deleted, but the menu states
            // are still refreshed below.
            if (cntrlUserDetailsGrid1.UserGrid.ActiveRow != null)
            {
                // The confirmation names only the active row, and the delete list below holds
                // that same row.
                string userName = cntrlUserDetailsGrid1.UserGrid.ActiveRow.Cells[0].Text;
                // The message id selects the confirmation text from the message box service. The
                // "user '...'" fragment and the caption are passed in with it. Only OK continues
                // to the delete.
                DialogResult result = this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_CONFIRMDELETE",
                    "user '" + userName + "'",
                    Constants.DisplayOption.OkCancel,
                    "Delete User");
                if (result == DialogResult.OK)
                {
                    // The names go to Presenter.DeleteUsers as an ArrayList of cell texts taken
                    // from the first column.
                    ArrayList userNameCollection = new ArrayList();
                    foreach (UltraGridRow row in cntrlUserDetailsGrid1.UserGrid.Rows)
                    {
                        // Only one row can be active, so this list holds at most the active user.
                        if (row.Activated)
                        {
                            userNameCollection.Add(row.Cells[0].Text);
                        }
                    }
                    Presenter.DeleteUsers(userNameCollection);
                }
            }

            // Runs whether the delete happened, was cancelled, or had no row. If the grid now has
            // rows but no active row, this activates the first row.
            UpdateUserMenuStates();
        }
        #endregion

        #region CreateNewUser Click (Toolstrip)
        /// <summary>
        /// Shows the dialog to create a new user
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void toolStripAddUser_Click(object sender, EventArgs e)
        {
            // Finds the FrmUserProperties smart parts registered in UserManagerWorkItem and uses
            // the first one. If none is registered, the [0] index throws. Add, duplicate and edit
            // all reuse this one instance, so every setting below is reset on each opening.
            List<FrmUserProperties> bribeLioUserPropertiesTemplate = (List<FrmUserProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmUserProperties>();
            FrmUserProperties frmUserProperties = (FrmUserProperties)bribeLioUserPropertiesTemplate[0];

            // Add mode: the user name box is editable, the Login tab is visible and selected, and
            // the Settings and Password tabs are hidden.
            frmUserProperties.Text = "Add User";
            frmUserProperties.Icon = UserResources.NewUser;
            frmUserProperties.lblUsername.Visible = false;
            frmUserProperties.txtUserName.Visible = true;
            frmUserProperties.txtUserName.Enabled = true;
            frmUserProperties.lblUPUsername.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.lblDisplayName.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.cbDisplayName.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Login"].Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Login"].Selected = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Settings"].Visible = false;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Password"].Visible = false;
            frmUserProperties.cntrlUserSettingsAndProperties1.btnAddToGroup.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.btnRemoveFromGroup.Visible = true;
            // clear the text boxes for the new user
            frmUserProperties.cntrlUserSettingsAndProperties1.ClearTextBox(frmUserProperties.cntrlUserSettingsAndProperties1);
            frmUserProperties.cntrlUserSettingsAndProperties1.cbDisplayName.Text = "";
            // Opens modally; the menu states are recomputed only after the dialog closes.
            frmUserProperties.ShowDialog();

            UpdateUserMenuStates();
        }
        #endregion
        #region DuplicateUser Click (Toolstrip)
        /// <summary>
        /// Shows the dialog to duplicate a new user
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnDuplicateUser_Click(object sender, EventArgs e)
        {
            // GetSelectedUserId returns an empty string when the user grid has no active row; in
            // that case no dialog opens.
            string userName = string.Empty;
            userName = GetSelectedUserId();
            if (!string.IsNullOrEmpty(userName))
            {
                // Reads the selected user through the presenter field, the same field that backs
                // Presenter. Example: a user named "Guest" yields "CopyOfGuest" as both the user
                // name and the password, and the display name is blanked.
                User user = presenter.GetUser(userName);
                user.UserName = "CopyOf" + userName;
                user.PassWord = "CopyOf" + userName;
                user.DisplayName = "";

                List<FrmUserProperties> bribeLioUserPropertiesTemplate = (List<FrmUserProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmUserProperties>();
                FrmUserProperties frmUserProperties = (FrmUserProperties)bribeLioUserPropertiesTemplate[0];

                frmUserProperties.Text = "Duplicate User";
                frmUserProperties.Icon = UserResources.DuplicateUser;
                frmUserProperties.lblUsername.Visible = false;
                frmUserProperties.txtUserName.Visible = true;
                frmUserProperties.txtUserName.Enabled = true;
                frmUserProperties.lblUPUsername.Visible = true;
                // The name box is cleared, and the copied User object is handed to the settings
                // control, which is flagged as a duplicate.
                frmUserProperties.txtUserName.Clear();
                frmUserProperties.cntrlUserSettingsAndProperties1.User = user;
                frmUserProperties.lblUPUsername.Visible = true;
                frmUserProperties.cntrlUserSettingsAndProperties1.IsDuplicateUser = true;
                frmUserProperties.cntrlUserSettingsAndProperties1.lblDisplayName.Visible = true;
                frmUserProperties.cntrlUserSettingsAndProperties1.cbDisplayName.Visible = true;
                // Only the two named group boxes are cleared here, not the whole control as in the
                // add handler.
                frmUserProperties.cntrlUserSettingsAndProperties1.ClearTextBox(frmUserProperties.cntrlUserSettingsAndProperties1.ultraGroupBox5);
                frmUserProperties.cntrlUserSettingsAndProperties1.ClearTextBox(frmUserProperties.cntrlUserSettingsAndProperties1.ultraGroupBox4);
                frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Login"].Visible = true;
                frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Settings"].Visible = false;
                frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Password"].Visible = false;
                frmUserProperties.cntrlUserSettingsAndProperties1.btnAddToGroup.Visible = true;
                frmUserProperties.cntrlUserSettingsAndProperties1.btnRemoveFromGroup.Visible = true;
                // Unbinds the display-name combo from any data source left by an earlier opening
                // of the shared form.
                frmUserProperties.cntrlUserSettingsAndProperties1.cbDisplayName.DataSource = null;

                // The source user's UserID goes to the form as OrgId, while the user object itself
                // already carries the changed name.
                frmUserProperties.OrgId = user.UserID;
                frmUserProperties.ShowDialog();
            }
            UpdateUserMenuStates();
        }
        #endregion
        #region UserProperties Click (Toolstrip)
        /// <summary>
        /// Shows the dialog to Update the User Properties
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnPropertiesUser_Click(object sender, EventArgs e)
        {
            // Edit works only on the active row. An empty name skips the dialog but still
            // refreshes the menus.
            string userName = string.Empty;
            userName = GetSelectedUserId();

            if (!string.IsNullOrEmpty(userName))
            {
                // The name reaches the edit dialog only through the shared
                // UserManagerWorkItem.User, which must be set before resetUserPropertiesForm shows
                // the form.
                this.UserManagerWorkItem.User.UserName = GetSelectedUserId();
                resetUserPropertiesForm();
            }
            UpdateUserMenuStates();
        }

        /// <summary>
        /// Event for getting activerow when Double Click occurs in Grid.
        /// We need to open the Update Privilege Dialog when a double click takes
        /// place. This method opens up the Update Privilege(UserProperties.cs) Form
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        protected void UserGrid_DoubleClickRow(object sender, Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs e)
        {
            // Wired in InitializeComponent. It takes the name from the clicked row's first cell
            // rather than from ActiveRow, and it runs without an empty-name check.
            this.UserManagerWorkItem.User.UserName = e.Row.Cells[0].Text;

            resetUserPropertiesForm();
        }
        #endregion
        #endregion

        #region CntrlGroupDetailsGrid Events
        #region AddGroup Click (Toolstrip)
        /// <summary>
        /// Shows the dialog to Create a new group
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnAddGroup_Click(object sender, EventArgs e)
        {
            // Uses the first FrmGroupProperties smart part, the same instance as the duplicate and
            // edit paths, and enables its name box so a new name can be entered.
            List<FrmGroupProperties> bribeLioGroupPropertiesTemplate = (List<FrmGroupProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmGroupProperties>();
                bribeLioGroupPropertiesTemplate[0].Text = "Add Group";
                bribeLioGroupPropertiesTemplate[0].Icon = UserResources.NewGroup;
                bribeLioGroupPropertiesTemplate[0].txtGroupName.Enabled = true;
                bribeLioGroupPropertiesTemplate[0].ShowDialog();

            // Recomputes the group button and menu states once the modal dialog has closed.
            UpdateGroupMenuStates();
        }
        #endregion
        #region DuplicateGroup Click (Toolstrip)
        /// <summary>
        /// Shows the dialog to duplicate a group
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnDuplicateGroup_Click(object sender, EventArgs e)
        {
            string groupName = string.Empty;
            groupName = GetSelectedGroupName();
            if (!string.IsNullOrEmpty(groupName))
            {
                // Example: a selected group "Admins" is loaded and renamed to "CopyOfAdmins". The
                // renamed object is handed to the dialog through its Presenter.Group, not through
                // UserManagerWorkItem.Group.
                PermissionGroup group = this.GroupPropertiesPresenter.GetGroup(groupName);
                group.PermissionGroupName = "CopyOf" + groupName;

                List<FrmGroupProperties> bribeLioGroupPropertiesTemplate = (List<FrmGroupProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmGroupProperties>();
                bribeLioGroupPropertiesTemplate[0].Text = "Duplicate Group";
                bribeLioGroupPropertiesTemplate[0].Icon = UserResources.DuplicateGroup;
                bribeLioGroupPropertiesTemplate[0].txtGroupName.Enabled = true;

                bribeLioGroupPropertiesTemplate[0].Presenter.Group = group;
                bribeLioGroupPropertiesTemplate[0].ShowDialog();
            }
        }
        #endregion
        #region DeleteGroup Click (Toolstrip)
        /// <summary>
        /// Shows the Confirm Delete Dialog then deletes the active group.
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnDeleteGroup_Click(object sender, EventArgs e)
        {
            // The group name used in the prompt and in the delete list is read by the
            // GroupColumnName key, not by position. The menu states are refreshed only when an
            // active row existed.
            if (cntrlGroupDetailsGrid1.GroupGrid.ActiveRow != null)
            {
                string groupName = cntrlGroupDetailsGrid1.GroupGrid.ActiveRow.Cells[GroupColumnName].Text;
                DialogResult result = this.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("MSG_CONFIRMDELETE",
                    "group '" + groupName + "'",
                    Constants.DisplayOption.OkCancel,
                    "Delete Group");
                if (result == DialogResult.OK)
                {
                    // Collects the names of the activated rows, which in practice is the active
                    // row, and passes them to DeleteGroups as an ArrayList.
                    ArrayList permissionGroupCollection = new ArrayList();
                    foreach (UltraGridRow row in cntrlGroupDetailsGrid1.GroupGrid.Rows)
                    {
                        if (row.Activated)
                        {
                            permissionGroupCollection.Add(row.Cells[GroupColumnName].Text);
                        }
                    }
                    groupPropertiesPresenter.DeleteGroups(permissionGroupCollection);
                }
                UpdateGroupMenuStates();
            }
        }

        #endregion
        #region GroupProperties Click (Toolstrip)
        /// <summary>
        /// Invokes the Update dialog to Show the Group Information
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void tsBtnGroupProperties_Click(object sender, EventArgs e)
        {
            // The toolbar button and the group grid's double-click both lead to the same edit
            // dialog.
            ShowEditGroupsDialog();
        }

        #region GrdAddGroup_DoubleClickRow
        // Double Click to Show Edit Group Dialog
        private void GrdAddGroup_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            // Wired in InitializeComponent. It ignores the clicked row and edits whatever
            // GetSelectedGroupName returns.
            ShowEditGroupsDialog();
        }
        #endregion

        #region ShowEditGroupsDialog
        /// <summary>
        /// Shows the dialog to edit the selected group.
        /// </summary>
        protected void ShowEditGroupsDialog()
        {
            // When there is no active row, the name in UserManagerWorkItem.Group is left as it
            // was, but the dialog still opens.
            string groupName = string.Empty;
            groupName = GetSelectedGroupName();
            if (!string.IsNullOrEmpty(groupName))
            {
                this.UserManagerWorkItem.Group.PermissionGroupName = groupName;
            }

            List<FrmGroupProperties> bribeLioGroupPropertiesTemplate = (List<FrmGroupProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmGroupProperties>();
            bribeLioGroupPropertiesTemplate[0].Text = "Edit Group";
            bribeLioGroupPropertiesTemplate[0].Icon = UserResources.EditUserGroup;
            // The name box is disabled in edit mode, so the group keeps its name; add and
            // duplicate enable it again before showing.
            bribeLioGroupPropertiesTemplate[0].txtGroupName.Enabled = false;
            bribeLioGroupPropertiesTemplate[0].ShowDialog();
        }
        #endregion

        #endregion

        #endregion

        #endregion

        #region Form Level Event Handlers
        /// <summary>
        /// Builds the three context menus in code. Each item's Click reuses a toolbar handler, so
        /// menu and toolbar actions behave the same way. It also subscribes the explorer bar's
        /// Click, which drives the switch between the user and group views.
        /// </summary>
        private void InitContextMenu()
        {
            // Groups
            ContextMenuGroupGrid = new System.Windows.Forms.ContextMenu();
            this.AddGroups = new System.Windows.Forms.MenuItem();
            this.DuplicateGroup = new System.Windows.Forms.MenuItem();
            this.PropertiesGroup = new System.Windows.Forms.MenuItem();
            this.DeleteGroup = new System.Windows.Forms.MenuItem();

            this.cntrlGroupDetailsGrid1.GrdAddGroup.ContextMenu = this.ContextMenuGroupGrid;
            // Items are added one array at a time in display order. The Index values set below
            // repeat that order: 0 Add, 1 Duplicate, 2 Properties, 3 Delete.
            this.ContextMenuGroupGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.AddGroups });
            this.ContextMenuGroupGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.DuplicateGroup });
            this.ContextMenuGroupGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.PropertiesGroup });
            this.ContextMenuGroupGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.DeleteGroup });

            // Groups                        
            this.AddGroups.Index = 0;
            this.AddGroups.Text = "Add";
            this.AddGroups.Click += new System.EventHandler(this.tsBtnAddGroup_Click);   

            this.DuplicateGroup.Index = 1;
            this.DuplicateGroup.Text = "Duplicate";
            this.DuplicateGroup.Click += new System.EventHandler(this.tsBtnDuplicateGroup_Click);   

            this.PropertiesGroup.Index = 2;
            this.PropertiesGroup.Text = "Properties";
            this.PropertiesGroup.Click += new System.EventHandler(this.tsBtnGroupProperties_Click); 

            this.DeleteGroup.Index = 3;
            this.DeleteGroup.Text = "Delete";
            this.DeleteGroup.Click += new System.EventHandler(this.tsBtnDeleteGroup_Click); 

            // Users
            this.ContextMenuUserGrid = new System.Windows.Forms.ContextMenu();
            this.Add = new System.Windows.Forms.MenuItem();                                                     
            this.Duplicate = new System.Windows.Forms.MenuItem();
            this.Properties = new System.Windows.Forms.MenuItem();
            this.Delete = new System.Windows.Forms.MenuItem();
            
            // Attaching the menu to the inner UltraGrid, not to the wrapper control, makes it
            // appear when the user right-clicks the rows.
            this.cntrlUserDetailsGrid1.UserGrid.ContextMenu = this.ContextMenuUserGrid;

            this.ContextMenuUserGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.Add });
            this.ContextMenuUserGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.Duplicate });
            this.ContextMenuUserGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.Properties });
            this.ContextMenuUserGrid.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.Delete });
                       
            // add
            this.Add.Index = 0;
            this.Add.Text = "Add";
            this.Add.Click += new System.EventHandler(this.toolStripAddUser_Click);  
        
	        // duplicate
	        this.Duplicate.Index = 1;
	        this.Duplicate.Text = "Duplicate";
            this.Duplicate.Click += new System.EventHandler(this.tsBtnDuplicateUser_Click); 

            // properties
            this.Properties.Index = 2;
            this.Properties.Text = "Properties";
            this.Properties.Name = "Properties";
            this.Properties.Click += new System.EventHandler(this.tsBtnPropertiesUser_Click);

            // delete
            this.Delete.Index = 3;
            this.Delete.Text = "Delete";
            this.Delete.Name = "Delete";
            this.Delete.Click += new System.EventHandler(this.tsBtnDeleteUser_Click); 

            // Explorer Bar

            this.ContextMenuAddUserExplorerWorkspace = new System.Windows.Forms.ContextMenu();
            this.AddUser = new System.Windows.Forms.MenuItem();
            this.AddGroup1 = new System.Windows.Forms.MenuItem();
            
            this.ultraExplorerBar1.ContextMenu = this.ContextMenuAddUserExplorerWorkspace;

            this.ultraExplorerBar1.SelectedGroupChanged += new Infragistics.Win.UltraWinExplorerBar.SelectedGroupChangedEventHandler(ultraExplorerBar1_SelectedGroupChanged);
            // Without this subscription, clicking Users or Groups would not swap the grids or the
            // toolbars.
            this.ultraExplorerBar1.Click += new EventHandler(ultraExplorerBar1_Click);
            
            this.ContextMenuAddUserExplorerWorkspace.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.AddUser });
            this.ContextMenuAddUserExplorerWorkspace.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.AddGroup1 });
            
            // user
            this.AddUser.Index = 0;
            this.AddUser.Text = "Add User";
            this.AddUser.Click += new System.EventHandler(this.toolStripAddUser_Click);  
        
	        // group
	        this.AddGroup1.Index = 1;
	        this.AddGroup1.Text = "Add Group";
            this.AddGroup1.Click += new System.EventHandler(this.tsBtnAddGroup_Click); 

            // Runs at construction, before Load fills the grids, so it only sets a starting state;
            // SetInitialFormProperties recomputes it after the data arrives.
            this.UpdateGroupMenuStates();
        }
        
        private void ultraExplorerBar1_SelectedGroupChanged(object sender, Infragistics.Win.UltraWinExplorerBar.GroupEventArgs e)
        {
        }

        /// <summary>
        /// Invokes the Form Load Event
        /// </summary>
        /// <param name="sender">The object that sent the event.</param>
        /// <param name="e">The contextual arguments of the event when it was raised.</param>
        private void FrmUserManager_Load(object sender, EventArgs e)
        {            
            // Order matters here: both grids must be filled before SetInitialFormProperties
            // activates their first rows and computes the menu states from them.
            PopulateUserGrid(null, null);
            PopulateGroupsGrid(null, null);
            SetInitialFormProperties();
        }
        #endregion

        #region Protected Methods
        /// <summary>
        /// Set initial form properties when the form loads.
        /// </summary>
        protected void SetInitialFormProperties()
        {
            // Activates row 0 of each non-empty grid, so that edit, duplicate and delete have a
            // target from the start. Empty grids are left without an active row.
            if (cntrlUserDetailsGrid1.UserGrid.Rows.Count > 0)
            {
                cntrlUserDetailsGrid1.UserGrid.Rows[0].Activated = true;                       
            }
            if (cntrlGroupDetailsGrid1.GroupGrid.Rows.Count > 0)
            {
                cntrlGroupDetailsGrid1.GroupGrid.Rows[0].Activated = true;
            }
            
            // set user grid to top grid
            ultraExplorerBar1.Groups[0].Items[0].Active = true;

            cntrlUserDetailsGrid1.Visible = true;
            cntrlGroupDetailsGrid1.Visible = false;            
            toolStrip1.Visible = true;
            ToolStripGroup.Visible = false;

            UpdateGroupMenuStates();
            UpdateUserMenuStates();
        }

        protected void UpdateGroupMenuStates()
        {
            // Add is always enabled. Duplicate, Edit and Delete are all turned off together when
            // AGroupIsSelected reports no group, for example when the group grid is empty.
            bool enableAdd = true;              // always enable
            bool enableDuplicate = true;
            bool enableEdit = true; 
            bool enableDelete = true; 
            
            if (!AGroupIsSelected())
            {
                enableAdd = true;               // always enable
                enableDuplicate = false;
                enableEdit = false;
                enableDelete = false; 
            }

            // The same four flags drive both the group toolbar and the group grid's context menu,
            // keeping the two in step.
            this.UpdateGroupToolStripMenuButtons(enableAdd, enableDuplicate, enableEdit, enableDelete);
            this.UpdateGroupContextMenuItems(enableAdd, enableDuplicate, enableEdit, enableDelete);
        }

        protected void UpdateGroupToolStripMenuButtons(bool enableAdd, bool enableDuplicate, bool enableEdit, bool enableDelete)
        {            
            // Indices refer to positions in ToolStripGroup's item list: 0 add, 1 duplicate, 3
            // properties, 5 delete, with labels at 2 and 4. Reordering or inserting toolbar items
            // shifts these targets.
            this.ToolStripGroup.Items[0].Enabled = enableAdd;
            this.ToolStripGroup.Items[1].Enabled = enableDuplicate;
            this.ToolStripGroup.Items[3].Enabled = enableEdit;
            this.ToolStripGroup.Items[5].Enabled = enableDelete;
        }

        protected void UpdateGroupContextMenuItems(bool enableAdd, bool enableDuplicate, bool enableEdit, bool enableDelete)
        {
            // The menu items are addressed by field rather than by index, so their order in the
            // menu does not affect this.
            this.AddGroups.Enabled = enableAdd;
            this.DuplicateGroup.Enabled = enableDuplicate;
            this.PropertiesGroup.Enabled = enableEdit;
            this.DeleteGroup.Enabled = enableDelete;
        }

        protected void UpdateUserMenuStates()
        {
            bool enableAdd = true;              // always enable
            bool enableDuplicate = true; 
            bool enableEdit = true; 
            bool enableDelete = true; 

            // this makes sure at least one user is selected when the user grid has rows
            if ((cntrlUserDetailsGrid1.UserGrid.ActiveRow == null) && (cntrlUserDetailsGrid1.UserGrid.Rows.Count > 0))
            {
                cntrlUserDetailsGrid1.UserGrid.ActiveRow = cntrlUserDetailsGrid1.UserGrid.Rows[0];
            }

            // Delete is disabled when the grid has at most one row, or when the active user's
            // first cell is exactly "Administrator" (case-sensitive). Example: with three rows and
            // "Guest" active, all four actions are enabled. With "Administrator" active, or with
            // only one row, Delete is off.
            if ((cntrlUserDetailsGrid1.UserGrid.Rows.Count <= 1) || GetSelectedUserId().Equals("Administrator"))
            {
                enableAdd = true;               // always enabled
                // Duplicate and Edit stay enabled even when the grid is empty. Their handlers do
                // nothing when GetSelectedUserId returns an empty string.
                enableDuplicate = true;
                enableEdit = true; 
                enableDelete = false; 
            }            

            this.UpdateUserToolStripMenuButtons(enableAdd, enableDuplicate, enableEdit, enableDelete);
            this.UpdateUserContextMenuItems(enableAdd, enableDuplicate, enableEdit, enableDelete);
        }

        private void UpdateUserToolStripMenuButtons(bool enableAdd, bool enableDuplicate, bool enableEdit, bool enableDelete)
        {
            // Indices refer to positions in toolStrip1's item list as added in
            // InitializeComponent. Index 3 is tsBtnPropertiesUser and index 4 is tsBtnDeleteUser,
            // so any change to that list changes which items these lines enable.
            this.toolStrip1.Items[0].Enabled = enableAdd;
            this.toolStrip1.Items[1].Enabled = enableDuplicate;
            this.toolStrip1.Items[3].Enabled = enableEdit;
            this.toolStrip1.Items[4].Enabled = enableDelete;
        }

        private void UpdateUserContextMenuItems(bool enableAdd, bool enableDuplicate, bool enableEdit, bool enableDelete)
        {
            // Same four flags as the toolbar, applied to the user grid's context menu by field
            // name.
            this.Add.Enabled = enableAdd;
            this.Duplicate.Enabled = enableDuplicate;
            this.Properties.Enabled = enableEdit;
            this.Delete.Enabled = enableDelete;
        }

        /// <summary>
        /// Gets the selected user id.
        /// If none return empty string.
        /// </summary>
        private string GetSelectedUserId()
        {
            // The text of the first cell in the active row is what every caller here treats as the
            // user name. Callers test the result for an empty string, not for null.
            if (cntrlUserDetailsGrid1.UserGrid.ActiveRow != null)
            {
                return cntrlUserDetailsGrid1.UserGrid.ActiveRow.Cells[0].Text;
            }
            return string.Empty;
        }

        /// <summary>
        /// Gets the selected group name.
        /// Return the selected group name otherwise
        /// return empty string.
        /// </summary>
        protected string GetSelectedGroupName()
        {
            // Reads the first cell by position. The delete handler instead reads the cell keyed by
            // GroupColumnName, so the two yield the same name only while that column comes first.
            if (cntrlGroupDetailsGrid1.GroupGrid.ActiveRow != null)
            {
                return cntrlGroupDetailsGrid1.GroupGrid.ActiveRow.Cells[0].Text;
            }
            return string.Empty;
        }

        /// <summary>
        /// Determines if a group is selected.
        /// </summary>
        protected bool AGroupIsSelected()
        {
            // True when there is an active row or the grid has any rows. Example: two rows with
            // none active still counts as a selection, while an empty grid returns false.
            return ((cntrlGroupDetailsGrid1.GroupGrid.ActiveRow != null) || 
                    (cntrlGroupDetailsGrid1.GroupGrid.Rows.Count > 0));
        }

        /// <summary>
        /// Updates and displayes the User Properties form.
        /// </summary>
        private void resetUserPropertiesForm()
        {
            // Shows the shared FrmUserProperties in edit mode. Callers set
            // UserManagerWorkItem.User.UserName beforehand, because nothing else here passes the
            // user to the form.
            List<FrmUserProperties> bribeLioUserPropertiesTemplate = (List<FrmUserProperties>)this.UserManagerWorkItem.SmartParts.FindByType<FrmUserProperties>();
            FrmUserProperties frmUserProperties = (FrmUserProperties)bribeLioUserPropertiesTemplate[0];

            frmUserProperties.Text = "Edit User";
            frmUserProperties.Icon = UserResources.EditUser;
            frmUserProperties.lblUsername.Visible = false;
            frmUserProperties.txtUserName.Visible = true;
            frmUserProperties.lblUPUsername.Visible = true;
            // The name box is shown but disabled, so an existing user's name cannot be changed
            // from the edit dialog.
            frmUserProperties.txtUserName.Enabled = false;
            frmUserProperties.cntrlUserSettingsAndProperties1.btnAddToGroup.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.btnRemoveFromGroup.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.lblDisplayName.Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.cbDisplayName.Visible = true;
            // The Login tab is selected and visible, and the Settings and Password tabs are
            // hidden. This overwrites whatever an earlier add or duplicate left on the shared
            // form.
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Login"].Selected = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Login"].Visible = true;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Settings"].Visible = false;
            frmUserProperties.cntrlUserSettingsAndProperties1.tbCollection.Tabs["Password"].Visible = false;
            frmUserProperties.ShowDialog();
        }
        #endregion
    }
}
