/*
 * Dialog for editing an existing user. On load it takes the user name held by the
 * UserManagerWorkItem, loads that user through the presenter's service, and fills the nested
 * settings control, group grid and name box. An enabled Apply button acts as the dirty flag, and
 * edits in the nested controls turn it on. OK and Apply both check the name's length, format and
 * uniqueness, then run the nested control's empty-field, password and contact checks. Only then
 * does SaveUser build the entity and pass it to the presenter. Event broker subscriptions open the
 * add-group dialog and, when groups change, merge them into the grid and the presenter's user.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.Utility;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.ProductServices;
using MimeRia.Infrastructure.Interface.ReferenceData;
using MimeRia.Infrastructure.Interface.ReferenceData.BusinessEntities;
using MimeRia.Infrastructure.Interface.ReferenceData.ProductServices;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Security;
using MimeRia.Infrastructure.Library.Logging;
using MimeRia.Infrastructure.Library.Exceptions;
using MimeRia.Infrastructure.Library.Base;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.ReferenceData;
using MimeRia.Infrastructure.Library.ReferenceData.Services;
using MimeRia.Infrastructure.Library.ReferenceData.UIServices;
using MimeRia.Infrastructure.Library.ModuleLoader;
using MimeRia.Infrastructure.Capabilities.StatusService;
using MimeRia.Infrastructure.Capabilities.ErrorHandler;
using MimeRia.Infrastructure.Capabilities.MessageBox;
using MimeRia.Infrastructure.Capabilities.SecurityDispatcher;
using MimeRia.Infrastructure.Capabilities.ToolbarProvider;
using MimeRia.Infrastructure.Capabilities.WorkSurfaceRegistration;
using MimeRia.Infrastructure.Capabilities.ValidationDispatcher;
using MimeRia.Infrastructure.Capabilities.ReferenceDataDispatcher;
using MimeRia.Infrastructure.Capabilities.ReferenceDataNotification;
using MimeRia.Infrastructure.Capabilities.ContextBasedFramework;
using MimeRia.Infrastructure.Capabilities.ContextBasedFramework.Entities;

using MimeRia.Modules.Users.Services;


namespace MimeRia.Modules.Users.Views 
{
	public class FrmUserProperties : MimeRia.Infrastructure.Library.UI.bribeLioViewBase {

		UserManagerWorkItem userManagerWorkItem;
		/// <summary>
		/// Starts at -1 and is copied onto the user on every save, so a caller that never sets
		/// OrgId saves -1.
		/// </summary>
		private int orgId = -1;
		private UserPropertiesPresenter presenter;
		private System.ComponentModel.IContainer components;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
		private System.Windows.Forms.Panel panel1;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource3;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource2;
		public Infragistics.Win.Misc.UltraLabel lblUsername;
		public CntrlUserSettingsAndProperties cntrlUserSettingsAndProperties1;
		public Infragistics.Win.Misc.UltraButton btApply;
		private Infragistics.Win.Misc.UltraButton btCancel;
		private Infragistics.Win.Misc.UltraButton btOK;
		public Infragistics.Win.Misc.UltraLabel lblUPUsername;
		public Infragistics.Win.UltraWinEditors.UltraTextEditor txtUserName;

		public FrmUserProperties() {
			InitializeComponent();
		}
		#region Properties

		/// <summary>
		/// The object builder creates a new presenter for this view and injects it here.
		/// </summary>
		[CreateNew]
		public UserPropertiesPresenter Presenter {
			set { presenter = value; }
			get { return presenter; }
		}

		public int OrgId {
			set { orgId = value; }
			get { return orgId; }
		}

		public UserManagerWorkItem UserManagerWorkItem {
			get {
				// Resolved by name on every access.
				return bribeLioWorkItem.WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem");
			}
			set { userManagerWorkItem = value; }
		}
		#endregion
		
		protected override void OnFormClosing(FormClosingEventArgs e) {
			base.OnFormClosing(e);
			// Clearing the control's user makes the next Load fetch the user again. Emptying the
			// password boxes means no typed password remains for the next opening.
			cntrlUserSettingsAndProperties1.User = null;
			cntrlUserSettingsAndProperties1.txtChangedPassword1.Text = "";
			cntrlUserSettingsAndProperties1.txtChangedPassword2.Text = "";
			cntrlUserSettingsAndProperties1.txtOldPassword.Text = "";
			cntrlUserSettingsAndProperties1.txtConfirmPassword.Text = "";
			cntrlUserSettingsAndProperties1.txtNewPassword.Text = "";
		}

		private void FrmUserProperties_Load(object sender, EventArgs e) {
			string tempUserName = string.Empty;			
			// The work item's user is consumed once: its name is taken and the slot cleared. A
			// later opening with no new user passes an empty name to GetUser.
			if (this.UserManagerWorkItem.User != null) {
				tempUserName = this.UserManagerWorkItem.User.UserName;
				this.UserManagerWorkItem.User = null;
			}

			// Loads only when the control has no user, which OnFormClosing ensures on reopening.
			// The presenter gets the same object, so its saves and group merges act on it.
			if (cntrlUserSettingsAndProperties1.User == null) {
				cntrlUserSettingsAndProperties1.User = Presenter.UserService.GetUser(tempUserName);
				presenter.User = cntrlUserSettingsAndProperties1.User;
			}

			cntrlUserSettingsAndProperties1.PopulateData();
			cntrlUserSettingsAndProperties1.cntrlGroupDetailsGrid1.GroupCollection = cntrlUserSettingsAndProperties1.User.PermissionGroups;
			cntrlUserSettingsAndProperties1.cntrlGroupDetailsGrid1.PopulateData();
			this.txtUserName.Text = cntrlUserSettingsAndProperties1.User.UserName;
			lblUsername.Text = "You are currently logged in as " + cntrlUserSettingsAndProperties1.User.UserName;
			
			// Text changes in the nested control and in the form go to the same handler, which
			// enables Apply.
			this.WireEvent(cntrlUserSettingsAndProperties1, "TextChanged", new EventHandler(this.ultraTextEditor3_TextChanged));
			this.WireEvent(this, "TextChanged", new EventHandler(this.ultraTextEditor3_TextChanged));

			// DisableGrid is a one-shot flag. It makes the permissions grid read-only for this
			// opening and is reset, so the next opening enables the grid again.
			if (this.UserManagerWorkItem.DisableGrid) {
				this.DisableUltraGrid(cntrlUserSettingsAndProperties1.cntrlPermissions1.ultraGrid1);
				this.UserManagerWorkItem.DisableGrid = false;
			} else {
				this.EnableUltrGrid(cntrlUserSettingsAndProperties1.cntrlPermissions1.ultraGrid1);
			}

			// With a name loaded, Apply starts enabled, so OK saves even without edits. An empty
			// name leaves Apply disabled.
			if (!string.IsNullOrEmpty(this.txtUserName.Text)) {
				this.btApply.Enabled = true;
			} else
				this.btApply.Enabled = false;
		}

		private void EnableUltrGrid(UltraGrid ultraGrid) {
			MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioUIControlHelper.DisableEnableUltraGridCells(ultraGrid, true);
		}

		private void DisableUltraGrid(UltraGrid winGrid) {
			MimeRia.Infrastructure.bribeLioSharedServices.Helper.bribeLioUIControlHelper.DisableEnableUltraGridCells(winGrid, false);
		}

		private void ultraTextEditor3_TextChanged(object sender, EventArgs e) {
			// Only a change from a '*'-masked editor while DisableGrid is true is ignored. Every
			// other text change enables Apply.
			if (!(((UltraTextEditor)sender).PasswordChar == '*' && UserManagerWorkItem.DisableGrid)) {
				this.btApply.Enabled = true;
			}
		}

		private void ValueChanged(object sender, EventArgs e) {

		}

		void btOK_Click(object sender, System.EventArgs e) {

			// DoesUserExist also returns true for invalid or too-long names, so any failed name
			// check stops here. When Apply is disabled, the password check and the save are
			// skipped and OK just closes.
			if (DoesUserExist() == false) {
				cntrlUserSettingsAndProperties1.IsEmptyFound = false;
				if (!cntrlUserSettingsAndProperties1.FieldEmpty(cntrlUserSettingsAndProperties1)) {

					if (cntrlUserSettingsAndProperties1.CheckContactInformation()) {
						if (this.btApply.Enabled) {
							if (cntrlUserSettingsAndProperties1.CheckPassword()) {
								SaveUser();
								this.Close();
							}
						} else {
							this.Close();
						}
					}
				}
			}
		}

		/// <summary>
		/// Saves the user
		/// </summary>
		private void SaveUser() {
			// Replaces the presenter's user with an entity built from the nested control's fields,
			// then sets org ID and name from this form.
			presenter.User = cntrlUserSettingsAndProperties1.PopulateEntity();
			presenter.User.OrgId = orgId;
			presenter.User.UserName = this.txtUserName.Text;
			presenter.SaveUser();
		}

		void btApply_Click(object sender, System.EventArgs e) {

			// Unlike OK, this checks the password before contact information. After a save it
			// disables Apply until the next edit and locks the name box. The locked box also makes
			// DoesUserExist skip the uniqueness lookup on later clicks.
			if (DoesUserExist() == false) {
				cntrlUserSettingsAndProperties1.IsEmptyFound = false;
				if (this.btApply.Enabled) {
					if (!cntrlUserSettingsAndProperties1.FieldEmpty(cntrlUserSettingsAndProperties1)) {
						if (cntrlUserSettingsAndProperties1.CheckPassword()) {
							if (cntrlUserSettingsAndProperties1.CheckContactInformation()) {
								SaveUser();
								this.btApply.Enabled = false;
								this.txtUserName.Enabled = false;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Checks whether a user exists or not
		/// </summary>
		/// <returns></returns>
		private bool DoesUserExist() {
			// True means stop. A 21-character name shows the length message and returns true, and
			// so does a name failing rule VD_0001. A name that passes validation but is empty, or
			// sits in a disabled or hidden box, returns false without asking the service.
			// Otherwise the result is true only when the service finds the name, after a message
			// is shown.
			if (txtUserName.Text.Length <= 20) {
				// gives the error message if the username is blank
				if (presenter.bribeLioWorkItem.ValidationService.Validate(txtUserName.Text, "VD_0001", "Username")) {
					if (!string.IsNullOrEmpty(txtUserName.Text) && txtUserName.Enabled && txtUserName.Visible) {
						if (presenter.UserService.DoesUserExist(txtUserName.Text)) {
							presenter.bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("USER_EXISTS_ALREADY", txtUserName.Text, MimeRia.Infrastructure.Interface.Constants.DisplayOption.OK, "Information");
							return true;
						} else
							return false;
					} else
						return false;
				} else
					return true;
			} else {
				presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("User Name cannot exceed more than 20 characters", MimeRia.Infrastructure.Interface.Constants.DisplayOption.OK, "Invalid Input Detected");
				return true;
			}
		}

		/// <summary>
		/// Opens the dialog for adding groups to the user
		/// </summary>
		[EventSubscription("topic://bribeLioEventBroker/AddGroupToUser")]
		public void OnAddGroupToUser(object sender, EventArgs eventArgs) {
			// Hands the broker topic to the presenter, which shows the add-group dialog.
			presenter.OnAddGroupToUser(sender, eventArgs);
		}

		/// <summary>
		/// used to populate data grid in front end 
		/// </summary>
		[EventSubscription("topic://bribeLioEventBroker/UserGroupsAltered", ThreadOption.UserInterface)]
		public void OnUserGroupsAltered(object sender, EventArgs eventArgs) {
			// Runs on the UI thread. Appends every group in the work item's GroupCollection to the
			// grid's collection and refreshes the grid. It then makes that collection the user's
			// groups and has the presenter merge permissions for all of them.
			foreach (PermissionGroup group in presenter.UserManagerWorkItem.GroupCollection) {
				cntrlUserSettingsAndProperties1.cntrlGroupDetailsGrid1.GroupCollection.Add(group);
			}
			cntrlUserSettingsAndProperties1.cntrlGroupDetailsGrid1.PopulateData();
			presenter.User.PermissionGroups = cntrlUserSettingsAndProperties1.cntrlGroupDetailsGrid1.GroupCollection;

			presenter.SaveNewGroupUserAssignments();
		}

		#region Dispose and Init

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Besides the layout, this wires the nested checkbox, grid click and display-name combo to
		/// handlers that enable Apply, and wires Load to FrmUserProperties_Load.
		/// </summary>
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Permission");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Full Control");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Read");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Create");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Update");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn6 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Delete");
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn7 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Permission");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn8 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Full Control");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn9 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Read");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn10 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Create");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn11 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Update");
			Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn12 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Delete");
			this.ultraDataSource3 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);

			this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
			this.panel1 = new System.Windows.Forms.Panel();

			this.txtUserName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.lblUPUsername = new UltraLabel();
			this.btApply = new Infragistics.Win.Misc.UltraButton();
			this.btCancel = new Infragistics.Win.Misc.UltraButton();
			this.btOK = new Infragistics.Win.Misc.UltraButton();
			this.cntrlUserSettingsAndProperties1 = new CntrlUserSettingsAndProperties();
			this.lblUsername = new UltraLabel();
			this.ultraDataSource2 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource3)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
			this.panel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.txtUserName)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource2)).BeginInit();
			this.SuspendLayout();
			// 
			// ultraDataSource3
			// 
			ultraDataColumn2.DataType = typeof(bool);
			ultraDataColumn3.DataType = typeof(bool);
			ultraDataColumn4.DataType = typeof(bool);
			ultraDataColumn5.DataType = typeof(bool);
			ultraDataColumn6.DataType = typeof(bool);
			this.ultraDataSource3.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5,
            ultraDataColumn6});
			
			this.panel1.Controls.Add(this.txtUserName);
			this.panel1.Controls.Add(this.lblUPUsername);
			this.panel1.Controls.Add(this.btApply);
			this.panel1.Controls.Add(this.btCancel);
			this.panel1.Controls.Add(this.btOK);
			this.panel1.Controls.Add(this.cntrlUserSettingsAndProperties1);
			this.panel1.Controls.Add(this.lblUsername);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(660, 508);
			this.panel1.TabIndex = 2;
			// 
			// txtUserName
			// 
			this.txtUserName.Location = new System.Drawing.Point(122, 8);
			this.txtUserName.Name = "txtUserName";
			this.txtUserName.Size = new System.Drawing.Size(158, 21);
			this.txtUserName.TabIndex = 18;
			this.txtUserName.MaxLength = 20;

			appearance1.TextHAlignAsString = "Left";
			appearance1.TextVAlignAsString = "Middle";
			this.lblUPUsername.Appearance = appearance1;
			this.lblUPUsername.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold);
			this.lblUPUsername.Location = new System.Drawing.Point(20, 8);
			this.lblUPUsername.Name = "lblUPUsername";
			this.lblUPUsername.Size = new System.Drawing.Size(100, 23);
			this.lblUPUsername.TabIndex = 17;
			this.lblUPUsername.Text = "User Name";
			// 
			// btApply
			// 
			this.btApply.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
		
			this.btApply.Location = new System.Drawing.Point(566, 453);
			this.btApply.Name = "btApply";
			this.btApply.Size = new System.Drawing.Size(75, 23);
			this.btApply.TabIndex = 16;
			this.btApply.Text = "Apply";
			this.btApply.Click += new System.EventHandler(this.btApply_Click);
			// 
			// btCancel
			// 
			this.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btCancel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
		
			this.btCancel.Location = new System.Drawing.Point(484, 453);
			this.btCancel.Name = "btCancel";
			this.btCancel.Size = new System.Drawing.Size(75, 23);
			this.btCancel.TabIndex = 15;
			this.btCancel.Text = "Cancel";
			// 
			// btOK
			// 
			this.btOK.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
		
			this.btOK.Location = new System.Drawing.Point(403, 453);
			this.btOK.Name = "btOK";
			this.btOK.Size = new System.Drawing.Size(75, 23);
			this.btOK.TabIndex = 14;
			this.btOK.Text = "OK";
			this.btOK.Click += new System.EventHandler(this.btOK_Click);
			// 
			// cntrlUserSettingsAndProperties1
			// 
			this.cntrlUserSettingsAndProperties1.Location = new System.Drawing.Point(20, 42);
			this.cntrlUserSettingsAndProperties1.Name = "cntrlUserSettingsAndProperties1";
			this.cntrlUserSettingsAndProperties1.Presenter = null;
			this.cntrlUserSettingsAndProperties1.Size = new System.Drawing.Size(628, 391);
			this.cntrlUserSettingsAndProperties1.TabIndex = 8;
			this.cntrlUserSettingsAndProperties1.User = null;
			// 
			// lblUsername
			// 
			this.lblUsername.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Bold)), System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblUsername.Location = new System.Drawing.Point(20, 13);
			this.lblUsername.Name = "lblUsername";
			this.lblUsername.Size = new System.Drawing.Size(260, 23);
			this.lblUsername.TabIndex = 7;
			this.lblUsername.AutoSize = true;
			// 
			// ultraDataSource2
			// 
			ultraDataColumn8.DefaultValue = "False";
			this.ultraDataSource2.Band.Columns.AddRange(new object[] {
            ultraDataColumn7,
            ultraDataColumn8,
            ultraDataColumn9,
            ultraDataColumn10,
            ultraDataColumn11,
            ultraDataColumn12});
			
			this.cntrlUserSettingsAndProperties1.chbxDisableUserLogin.CheckedValueChanged += new System.EventHandler(this.chbxDisableUserLogin_CheckedValueChanged);
			this.cntrlUserSettingsAndProperties1.cntrlPermissions1.ultraGrid1.Click += new System.EventHandler(this.ultraGrid1_Click);
			this.cntrlUserSettingsAndProperties1.cbDisplayName.SelectedIndexChanged += new System.EventHandler(this.cbDisplayName_SelectedIndexChanged);
			// 
			// FrmUserProperties
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(660, 508);
			this.Controls.Add(this.panel1);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmUserProperties";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Edit User";
			this.Load += new EventHandler(FrmUserProperties_Load);
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource3)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.txtUserName)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ultraDataSource2)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private void cbDisplayName_SelectedIndexChanged(object sender, EventArgs e) {
			// Choosing a display name counts as an edit.
			this.btApply.Enabled = true;
		}

		private void ultraGrid1_Click(object sender, EventArgs e) {
			UltraGrid ultraGrid = sender as UltraGrid;
			// A click on no cell, or on a cell in a disabled column, does not count as an edit.
			if (ultraGrid.ActiveCell != null) {
				if (ultraGrid.ActiveCell.Column.CellActivation != Activation.Disabled)
					this.btApply.Enabled = true;
			}
		}

		private void chbxDisableUserLogin_CheckedValueChanged(object sender, EventArgs e) {
			// Toggling the disable-login checkbox counts as an edit.
			this.btApply.Enabled = true;
		}
	}
}
