/*
 * Provides a tabbed Windows Forms view for editing one user: names and display name, contact
 * details, login and password options, group membership and permissions. Data comes in through the
 * User property and PopulateData, which copy the entity into the editors and into the embedded
 * permissions and group controls. Data goes out through PopulateEntity, which builds a fresh User
 * from the editors. FieldEmpty, CheckContactInformation and CheckPassword inspect the editors and
 * report failures through the presenter's validation and message box services. Whether the
 * old-password box is visible decides both which password check runs and which box supplies the
 * saved password.
 */
using System;
using System.Collections;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessServices;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface;

using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;



namespace MimeRia.Modules.Users.Views
{
    /// <summary>
    /// SmartPart hosting the editors; its presenter is created by the injection container because
    /// of the CreateNew attributes on the presenter field and property.
    /// </summary>
    [SmartPart]
    public class CntrlUserSettingsAndProperties : bribeLioUserControlBase
    {
        #region GUI Components
        public Infragistics.Win.UltraWinTabControl.UltraTabControl tbCollection;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        public Infragistics.Win.Misc.UltraGroupBox ultraGroupBox4;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtCountry;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPostalCode;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtState;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtCity;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAddress2;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAddress1;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtExt;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPhone;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtEmail;
        private Infragistics.Win.Misc.UltraLabel ultraLabel15;
        private Infragistics.Win.Misc.UltraLabel ultraLabel14;
        private Infragistics.Win.Misc.UltraLabel ultraLabel13;
        private Infragistics.Win.Misc.UltraLabel ultraLabel12;
        private Infragistics.Win.Misc.UltraLabel ultraLabel11;
        private Infragistics.Win.Misc.UltraLabel ultraLabel10;
        private Infragistics.Win.Misc.UltraLabel ultraLabel9;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        internal Infragistics.Win.Misc.UltraGroupBox ultraGroupBox2;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtChangedPassword2;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtChangedPassword1;
        internal Infragistics.Win.Misc.UltraLabel UltraLabel6;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtOldPassword;
        internal Infragistics.Win.Misc.UltraLabel ultraLabel3;
        internal Infragistics.Win.Misc.UltraLabel ultraLabel7;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox3;
        private Infragistics.Win.Misc.UltraButton btClearDbLocks;
        public Infragistics.Win.UltraWinEditors.UltraCheckEditor chbxDisableUserLogin;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        [IgnoreValidation]
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtConfirmPassword;
        [IgnoreValidation]
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor txtNewPassword;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource2;
        public System.Windows.Forms.Button btnRemoveFromGroup;
        public System.Windows.Forms.Button btnAddToGroup;
        public CntrlGroupDetailsGrid cntrlGroupDetailsGrid1;
        public CntrlPermissions cntrlPermissions1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        public Infragistics.Win.Misc.UltraLabel lblDisplayName;
        private Infragistics.Win.Misc.UltraLabel ultraLabel16;
        private Infragistics.Win.Misc.UltraLabel ultraLabel17;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtInitials;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtLastName;
        public Infragistics.Win.Misc.UltraGroupBox ultraGroupBox5;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtFirstName;
        public System.Windows.Forms.ComboBox cbDisplayName;
        #endregion

        #region Private Variables

        /// <summary>
        /// One-shot flag: when set, the next PopulateData skips copying the entity into the name
        /// and contact boxes, then clears the flag.
        /// </summary>
        private bool isDuplicateUser = false;
        /// <summary>
        /// Entity the view reads from and writes to; PopulateEntity replaces it with a new
        /// instance, so later group removals act on that new object.
        /// </summary>
        private User user;
        /// <summary>
        /// Injected presenter giving access to the validation, message box and user services and to
        /// the work item that carries the current user.
        /// </summary>
        [CreateNew]
        private UserPropertiesPresenter presenter;
        /// <summary>
        /// Sticky result of FieldEmpty; once true it stays true until a caller resets it through
        /// IsEmptyFound.
        /// </summary>
        private bool isEmptyFound = false;
        #endregion

        #region Events

        /// <summary>
        /// Published to the work item scope by OnAddGroupToUser after the edited user has been
        /// stored on the presenter's work item.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/AddGroupToUser", PublicationScope.WorkItem)]
        public event EventHandler<EventArgs> AddGroupToUser;
        #endregion
      
        #region Constructor
        public CntrlUserSettingsAndProperties()
        {
            // Builds every child control and wires the button and combo box handlers, so all
            // control fields are null until this call returns.
            InitializeComponent(); 
        }

        #endregion


        #region Public Properties
        /// <summary>
        /// Write-only switch; setting true makes the next PopulateData keep what is already typed
        /// in the name and contact boxes.
        /// </summary>
        public bool IsDuplicateUser
        {
            set { isDuplicateUser = value; }
        }

        public User User
        {
            get { return user; }
            set { user = value; }
        }

        public bool IsEmptyFound
        {
            get { return isEmptyFound; }
            set { isEmptyFound = value; }
        }


        

        #endregion

        #region Private Methods

        /// <summary>
        /// The login checkbox shows the inverse of IsActive, and PopulateEntity inverts it back.
        /// The combo box gets three choices, for example "J. Smith", "Smith, John" and "John Smith"
        /// when DisplayName is "J. Smith", FirstName "John" and LastName "Smith".
        /// </summary>
        private void PopulateUserData()
        {
            txtLastName.Text = user.LastName;
            txtFirstName.Text = user.FirstName;
            txtInitials.Text = user.Initials;
            chbxDisableUserLogin.CheckedValue = !user.IsActive;
            ArrayList arrayDisplayNames = new ArrayList();
            arrayDisplayNames.Add(user.DisplayName);
            arrayDisplayNames.Add(user.LastName + ", " + user.FirstName);
            arrayDisplayNames.Add(user.FirstName + " " + user.LastName);
            cbDisplayName.DataSource = arrayDisplayNames;
        }

        /// <summary>
        /// Roles must be assigned before PopulateData so the permissions control binds the current
        /// user's roles.
        /// </summary>
        private void PopulatePermission()
        {
            cntrlPermissions1.Roles = user.Roles;
            cntrlPermissions1.PopulateData();
        }

        /// <summary>
        /// Both admin password boxes are filled with the stored password, so CheckPasswordForAdmin
        /// passes unchanged when an administrator does not retype it.
        /// </summary>
        private void PopulateContactAddress()
        {
            txtEmail.Text = User.ContactAddress.EmailAddress;
            txtPhone.Text = User.ContactAddress.PhoneNumber;
            txtExt.Text = User.ContactAddress.Ext;
            txtAddress1.Text = User.ContactAddress.Address1;
            txtAddress2.Text = User.ContactAddress.Address2;
            txtCity.Text = User.ContactAddress.City;
            txtState.Text = User.ContactAddress.State;
            txtCountry.Text = User.ContactAddress.Country;
            txtPostalCode.Text = User.ContactAddress.PostalCode;
            txtConfirmPassword.Text = User.PassWord;
            txtNewPassword.Text = User.PassWord;
        }


        /// <summary>
        /// Builds a new User from the editors and stores it in the user field. In admin mode
        /// (old-password box hidden) the password comes from the confirm box; otherwise it comes
        /// from the first new-password box. Roles are read only after the permissions control has
        /// flushed its grid into its Roles property.
        /// </summary>
        public User PopulateEntity()
        {
            user = new User();
            user.LastName = txtLastName.Text;
            user.FirstName = txtFirstName.Text;
            user.Initials = txtInitials.Text;
            user.DisplayName = cbDisplayName.Text;
            user.PassWord = txtOldPassword.Visible == false ? txtConfirmPassword.Text : txtChangedPassword1.Text;
            user.ContactAddress = new ContactAddress();
            user.ContactAddress.EmailAddress = txtEmail.Text;
            user.ContactAddress.PhoneNumber = txtPhone.Text;
            user.ContactAddress.Ext = txtExt.Text;
            user.ContactAddress.Address1 = txtAddress1.Text;
            user.ContactAddress.Address2 = txtAddress2.Text;
            user.ContactAddress.City = txtCity.Text;
            user.ContactAddress.State = txtState.Text;
            user.ContactAddress.Country = txtCountry.Text;
            user.ContactAddress.PostalCode = txtPostalCode.Text;
            user.IsActive = !chbxDisableUserLogin.Checked;
            cntrlPermissions1.PopulateEntity();
            user.Roles = cntrlPermissions1.Roles;
            user.PermissionGroups = cntrlGroupDetailsGrid1.GroupCollection;
            
            return user;
        
        }

        /// <summary>
        /// Same presenter as the field; the CreateNew attribute lets the container assign it
        /// through this setter.
        /// </summary>
        [CreateNew]
        public UserPropertiesPresenter Presenter
        {
            get { return presenter; }
            set { presenter = value; }
        }


        #endregion
        
        #region Public Methods
        //
        //sets all textbox on usercontrol to Empty
        //
        public void ClearTextBox(Control control)
        {
            // Walks only the direct children of the given control, so editors inside nested group
            // boxes or tab pages are left untouched.
            foreach (Control c in control.Controls)
            {
                if (c is TextEditorControlBase)
                {
                    c.Text = String.Empty;
                }
            }
        }


        /// <summary>
        /// The permissions control is always refreshed, even when the duplicate-user flag
        /// suppresses the name and contact copy.
        /// </summary>
        public override void PopulateData()
        {
            //avoid calling this method if a duplicate user is being created
            //in this case bind the data according to the user previously created
            //and has not been saved
            if (!isDuplicateUser)
            {
                PopulateUserData();
                PopulateContactAddress();
            }
            isDuplicateUser = false;
            PopulatePermission();
        }

        /// <summary>
        /// Returns true when the current user's UserID is 0, which in practice marks an entity that
        /// has no stored ID yet.
        /// </summary>
        public bool CheckFirstNameEmpty()
        { 
            return User.UserID == 0;
        }


        private void btSetUserPassword_Click(object sender, EventArgs e)
        {
        }


        //
        //checks whether contact information textboxes are valid
        //
        public bool CheckContactInformation()
        {
 

            //if email textbox is not empty and email is invalid
            //clear the textbox
            if (txtEmail.Text != String.Empty &&   !presenter.ValidationService.Validate(txtEmail.Text, "VD_0006","Email "))
            {
                txtEmail.Text = string.Empty;
                return false;
            }
            //if phone textbox is not empty and phone is invalid
            if (txtPhone.Text != String.Empty && !presenter.ValidationService.Validate(txtPhone.Text, "VD_0006","Phone Number "))
            {
                txtPhone.Text = string.Empty;
                return false;
            }
            //if address1 textbox is not empty and address1 is invalid
            if (txtAddress1.Text != String.Empty && !presenter.ValidationService.Validate(txtAddress1.Text, "VD_0006","Address "))
            {
                txtAddress1.Text = string.Empty;
                return false;
            }
            //if address2 textbox is not empty and address 2 is invalid
            if (txtAddress2.Text != String.Empty && !presenter.ValidationService.Validate(txtAddress2.Text, "VD_0006","Address "))
            {
                txtAddress2.Text = string.Empty;
                return false;
            }
            //if city textbox is not empty and City is invalid
            if (txtCity.Text != String.Empty && !presenter.ValidationService.Validate(txtCity.Text, "VD_0006", "City "))
            {
                txtCity.Text = string.Empty;
                return false;
            }
            //if state textbox is not empty and State is invalid
            if (txtState.Text != String.Empty && !presenter.ValidationService.Validate(txtState.Text, "VD_0006", "State "))
            {
                txtState.Text = string.Empty;
                return false;
            }
            //if country textbox is not empty and Country is invalid
            if (txtCountry.Text != String.Empty && !presenter.ValidationService.Validate(txtCountry.Text, "VD_0006", "Country "))
            {
                txtCountry.Text = string.Empty;
                return false;
            }
            //if postal code textbox is not empty and PostalCode is invalid
            if (txtPostalCode.Text != String.Empty && !presenter.ValidationService.Validate(txtPostalCode.Text, "VD_0006", "Postal Code "))
            {
                txtPostalCode.Text = string.Empty;
                return false;
            }
            return true;

        }




        public bool CheckPasswordForAdmin()
        {
                // Both admin password boxes must be filled and equal before the VD_0005 rule runs.
                // A failed VD_0005 check returns false without a dialog from this method.
                if (txtNewPassword.Text != String.Empty && txtConfirmPassword.Text != String.Empty)
                {
                    if (txtNewPassword.Text == txtConfirmPassword.Text)
                    {
                        if (presenter.ValidationService.Validate(txtConfirmPassword.Text, "VD_0005", string.Empty))
                        {
                            return true;
                        }
                    }
                    else
                    {
                        presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("New and Confirm Passwords don't match. Please try again.", DisplayOption.OK, "Invalid Password");
                        return false;
                    }
                }
                else
                {
                    presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("Password field is Empty", DisplayOption.OK, "Invalid Password");
                    return false;
                }
                return false;
        }








        /// <summary>
        /// When all three boxes are empty, the method returns true and the password stays as
        /// loaded.
        /// </summary>
        public bool CheckPasswordForSettings()
        {
            //enter if password fields contains any data, else proceed wihtout password change                
            if ( !string.IsNullOrEmpty(txtOldPassword.Text) || !string.IsNullOrEmpty(txtChangedPassword1.Text)
                 || !string.IsNullOrEmpty(txtChangedPassword2.Text))
            {
                // The && chain stops at the first box that fails VD_0001, so later boxes are not
                // validated in that call.
                if ( presenter.ValidationService.Validate(txtOldPassword.Text, "VD_0001", "Old Password ")
                    && presenter.ValidationService.Validate(txtChangedPassword1.Text, "VD_0001", "New Password ")
                    && presenter.ValidationService.Validate(txtChangedPassword2.Text, "VD_0001", "Confirm Password "))
                {
                    //verifies the old password with password saved in the database
                    if (user.PassWord == txtOldPassword.Text)
                    {
                        //verifies the new password text with confirm password text
                        if (txtChangedPassword1.Text == txtChangedPassword2.Text)
                        {
                            //checks if any password length requirement has been specified by admin
                            if (presenter.ValidationService.Validate(txtChangedPassword1.Text, "VD_0005", string.Empty))
                            {
                                return true;
                            }
                        }
                        else
                        {
                            presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("New and Confirm Passwords don't match. Please try again.", DisplayOption.OK, "Invalid Password");
                            return false;
                        }
                    }
                    else
                    {
                        presenter.bribeLioWorkItem.MessageBoxService.ShowDialog("Invalid Old Password. Please check your password and try again.", DisplayOption.OK, "Invalid Password");
                        return false;
                    }
                }
                return false;
            }
            return true;
        }



        public bool CheckPassword()
        {
            // Uses the same visibility test as PopulateEntity, so the check that runs always
            // matches the box that supplies the saved password.
            if (txtOldPassword.Visible)
            {
                return CheckPasswordForSettings();
            }
            else
            {
                return CheckPasswordForAdmin();
            }
        }


        /// <summary>
        /// Rebuilds the choices from the boxes as typed rather than from the entity. "Last, First"
        /// is added only when a first name is typed, and "First Last" only when a last name is
        /// typed. Rebinding the DataSource replaces the list each time the combo box is clicked.
        /// </summary>
        private void cbDisplayName_MouseClick(object sender, MouseEventArgs e)
        {
            ArrayList arrayDisplayNames = new ArrayList();
            arrayDisplayNames.Add(user.DisplayName);
            if (!string.IsNullOrEmpty(txtFirstName.Text))
            {
                arrayDisplayNames.Add(txtLastName.Text + ", " + txtFirstName.Text);
            }
            if (!string.IsNullOrEmpty(txtLastName.Text))
            {
                arrayDisplayNames.Add(txtFirstName.Text + " " + txtLastName.Text);
            }
            cbDisplayName.DataSource = arrayDisplayNames;
        }

        /// <summary>
        /// Searches depth first. A child with more than one child control is recursed into, and any
        /// other UltraTextEditor that is empty or whitespace, except txtInitials, is reported. The
        /// reported label is the name without its first three characters, for example "txtLastName"
        /// becomes "LastName". The recursive result is carried only through the isEmptyFound field,
        /// which also stops deeper calls once set.
        /// </summary>
        public bool FieldEmpty(Control cntrl)
        {
            if (!isEmptyFound)
            {
                foreach (Control c in cntrl.Controls)
                {
                    if (c.Controls.Count > 1)
                        FieldEmpty(c);

                    else if (c is UltraTextEditor)
                    {
                        if (c.Text == "" || c.Text.ToString().Trim().Length < 1)
                        {
                            if (c.Name != "txtInitials")
                            {
                                presenter.ValidationService.Validate(c, ValidationType.MandatoryField, c.Name.Substring(3, c.Name.Length - 3));
                                isEmptyFound = true;
                                break;
                            }
                        }
                    }
                }
            }
            return isEmptyFound;

        }
        #endregion

        #region Events
        void btnAddToGroup_Click(object sender, EventArgs e)
        {
            // Raises AddGroupToUser through OnAddGroupToUser with empty arguments.
            OnAddGroupToUser(EventArgs.Empty);
        }

        protected virtual void OnAddGroupToUser(EventArgs eventArgs)
        {
            // With no subscribers nothing happens, not even the entity rebuild below.
            if (AddGroupToUser != null)
            {
                // Subscribers read the user from the work item, so the current editor state is
                // stored there before the event is raised.
                presenter.UserManagerWorkItem.User = PopulateEntity();
                AddGroupToUser(this, eventArgs);
            }
        }

        #endregion

        void btnRemoveFromGroup_Click(object sender, EventArgs e)
        {
            PermissionGroup group;
            // Each selected row's first cell is used to fetch the group from the user service, and
            // that group's ID is removed from the user's collection.
            foreach (UltraGridRow u in cntrlGroupDetailsGrid1.GroupGrid.Selected.Rows)
            {
                group = presenter.UserService.GetPermissionGroup(u.Cells[0].Text);
                user.PermissionGroups.Remove(group.PermissionGroupID);
            }
            // The updated user is written back to the work item and the grid is rebound so the
            // removed groups disappear from view.
            presenter.UserManagerWorkItem.User = user;
            cntrlGroupDetailsGrid1.GroupCollection = user.PermissionGroups;
            cntrlGroupDetailsGrid1.PopulateData();
        }




        #region EventSubscriptions

        /// <summary>
        /// Runs on the UI thread, so PopulateData can touch controls directly; it also consumes any
        /// pending duplicate-user flag.
        /// </summary>
        [EventSubscription("topic://bribeLioEventBroker/UserPermissionsAltered", ThreadOption.UserInterface)]
        public void OnUserPermissionsAltered(object sender, EventArgs eventArgs)
        {
            this.PopulateData();
        }

        #endregion







        #region Component Designer generated code
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Disposing the container releases the two data sources that were created with it in
            // InitializeComponent.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CntrlUserSettingsAndProperties));
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Permission");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Full Control");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Read");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Create");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Update");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn6 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Delete");
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn7 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Permission");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn8 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Full Control");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn9 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Read");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn10 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Create");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn11 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Update");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn12 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Delete");
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGroupBox4 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtEmail = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtPhone = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtExt = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtAddress1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtAddress2 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtCity = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtState = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtCountry = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtPostalCode = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel15 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel14 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel13 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel12 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGroupBox3 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btClearDbLocks = new Infragistics.Win.Misc.UltraButton();
            this.chbxDisableUserLogin = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtNewPassword = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtConfirmPassword = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGroupBox2 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtChangedPassword2 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtChangedPassword1 = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.UltraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.txtOldPassword = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel7 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.btnRemoveFromGroup = new System.Windows.Forms.Button();
            this.btnAddToGroup = new System.Windows.Forms.Button();
            this.cntrlGroupDetailsGrid1 = new MimeRia.Modules.Users.Views.CntrlGroupDetailsGrid();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.cntrlPermissions1 = new MimeRia.Modules.Users.Views.CntrlPermissions();
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.tbCollection = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraDataSource2 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.lblDisplayName = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel16 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel17 = new Infragistics.Win.Misc.UltraLabel();
            this.txtInitials = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtLastName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraGroupBox5 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtFirstName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.cbDisplayName = new System.Windows.Forms.ComboBox();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox4)).BeginInit();
            this.ultraGroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEmail)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPhone)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAddress1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAddress2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCity)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtState)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCountry)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPostalCode)).BeginInit();
            this.ultraTabPageControl6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).BeginInit();
            this.ultraGroupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtConfirmPassword)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNewPassword)).BeginInit();
            this.ultraTabPageControl5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).BeginInit();
            this.ultraGroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtChangedPassword2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtChangedPassword1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOldPassword)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbCollection)).BeginInit();
            this.tbCollection.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInitials)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLastName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox5)).BeginInit();
            this.ultraGroupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFirstName)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(618, 275);
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ultraGroupBox4);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(618, 275);
            // 
            // ultraGroupBox4
            // 
            appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ultraGroupBox4.Appearance = appearance5;
            this.ultraGroupBox4.Controls.Add(this.txtEmail);
            this.ultraGroupBox4.Controls.Add(this.txtPhone);
            this.ultraGroupBox4.Controls.Add(this.txtExt);
            this.ultraGroupBox4.Controls.Add(this.txtAddress1);
            this.ultraGroupBox4.Controls.Add(this.txtAddress2);
            this.ultraGroupBox4.Controls.Add(this.txtCity);
            this.ultraGroupBox4.Controls.Add(this.txtState);
            this.ultraGroupBox4.Controls.Add(this.txtCountry);
            this.ultraGroupBox4.Controls.Add(this.txtPostalCode);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel15);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel14);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel13);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel12);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel11);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel10);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel9);
            this.ultraGroupBox4.Controls.Add(this.ultraLabel8);
            this.ultraGroupBox4.Location = new System.Drawing.Point(6, 13);
            this.ultraGroupBox4.Name = "ultraGroupBox4";
            this.ultraGroupBox4.Size = new System.Drawing.Size(423, 242);
            this.ultraGroupBox4.TabIndex = 0;
            this.ultraGroupBox4.Text = "Contact Information";
            // 
            // txtEmail
            // 
            this.txtEmail.AcceptsTab = true;
            this.txtEmail.Location = new System.Drawing.Point(91, 31);
            this.txtEmail.MaxLength = 255;
            this.txtEmail.Name = "txtEmail";
            this.txtEmail.Size = new System.Drawing.Size(298, 21);
            this.txtEmail.TabIndex = 5;
            // 
            // txtPhone
            // 
            this.txtPhone.AcceptsTab = true;
            this.txtPhone.Location = new System.Drawing.Point(91, 61);
            this.txtPhone.MaxLength = 20;
            this.txtPhone.Name = "txtPhone";
            this.txtPhone.Size = new System.Drawing.Size(116, 21);
            this.txtPhone.TabIndex = 6;
            // 
            // txtExt
            // 
            this.txtExt.AcceptsTab = true;
            this.txtExt.Location = new System.Drawing.Point(260, 61);
            this.txtExt.MaxLength = 20;
            this.txtExt.Name = "txtExt";
            this.txtExt.Size = new System.Drawing.Size(129, 21);
            this.txtExt.TabIndex = 7;
            // 
            // txtAddress1
            // 
            this.txtAddress1.AcceptsTab = true;
            this.txtAddress1.Location = new System.Drawing.Point(91, 94);
            this.txtAddress1.MaxLength = 255;
            this.txtAddress1.Name = "txtAddress1";
            this.txtAddress1.Size = new System.Drawing.Size(298, 21);
            this.txtAddress1.TabIndex = 8;
            // 
            // txtAddress2
            // 
            this.txtAddress2.AcceptsTab = true;
            this.txtAddress2.Location = new System.Drawing.Point(91, 123);
            this.txtAddress2.MaxLength = 255;
            this.txtAddress2.Name = "txtAddress2";
            this.txtAddress2.Size = new System.Drawing.Size(298, 21);
            this.txtAddress2.TabIndex = 9;
            // 
            // txtCity
            // 
            this.txtCity.AcceptsTab = true;
            this.txtCity.Location = new System.Drawing.Point(91, 152);
            this.txtCity.MaxLength = 100;
            this.txtCity.Name = "txtCity";
            this.txtCity.Size = new System.Drawing.Size(298, 21);
            this.txtCity.TabIndex = 10;
            // 
            // txtState
            // 
            this.txtState.AcceptsTab = true;
            this.txtState.Location = new System.Drawing.Point(91, 181);
            this.txtState.MaxLength = 20;
            this.txtState.Name = "txtState";
            this.txtState.Size = new System.Drawing.Size(59, 21);
            this.txtState.TabIndex = 11;
            // 
            // txtCountry
            // 
            this.txtCountry.AcceptsTab = true;
            this.txtCountry.Location = new System.Drawing.Point(91, 209);
            this.txtCountry.MaxLength = 100;
            this.txtCountry.Name = "txtCountry";
            this.txtCountry.Size = new System.Drawing.Size(298, 21);
            this.txtCountry.TabIndex = 13;
            // 
            // txtPostalCode
            // 
            this.txtPostalCode.AcceptsTab = true;
            this.txtPostalCode.Location = new System.Drawing.Point(252, 181);
            this.txtPostalCode.MaxLength = 20;
            this.txtPostalCode.Name = "txtPostalCode";
            this.txtPostalCode.Size = new System.Drawing.Size(137, 21);
            this.txtPostalCode.TabIndex = 12;
            // 
            // ultraLabel15
            // 
            this.ultraLabel15.Location = new System.Drawing.Point(172, 186);
            this.ultraLabel15.Name = "ultraLabel15";
            this.ultraLabel15.Size = new System.Drawing.Size(74, 23);
            this.ultraLabel15.TabIndex = 15;
            this.ultraLabel15.Text = "Postal Code";
            // 
            // ultraLabel14
            // 
            this.ultraLabel14.Location = new System.Drawing.Point(229, 63);
            this.ultraLabel14.Name = "ultraLabel14";
            this.ultraLabel14.Size = new System.Drawing.Size(25, 23);
            this.ultraLabel14.TabIndex = 8;
            this.ultraLabel14.Text = "Ext";
            // 
            // ultraLabel13
            // 
            this.ultraLabel13.Location = new System.Drawing.Point(17, 211);
            this.ultraLabel13.Name = "ultraLabel13";
            this.ultraLabel13.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel13.TabIndex = 5;
            this.ultraLabel13.Text = "Country";
            // 
            // ultraLabel12
            // 
            this.ultraLabel12.Location = new System.Drawing.Point(17, 183);
            this.ultraLabel12.Name = "ultraLabel12";
            this.ultraLabel12.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel12.TabIndex = 4;
            this.ultraLabel12.Text = "State";
            // 
            // ultraLabel11
            // 
            this.ultraLabel11.Location = new System.Drawing.Point(17, 154);
            this.ultraLabel11.Name = "ultraLabel11";
            this.ultraLabel11.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel11.TabIndex = 3;
            this.ultraLabel11.Text = "City";
            // 
            // ultraLabel10
            // 
            this.ultraLabel10.Location = new System.Drawing.Point(17, 96);
            this.ultraLabel10.Name = "ultraLabel10";
            this.ultraLabel10.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel10.TabIndex = 2;
            this.ultraLabel10.Text = "Address";
            // 
            // ultraLabel9
            // 
            this.ultraLabel9.Location = new System.Drawing.Point(17, 63);
            this.ultraLabel9.Name = "ultraLabel9";
            this.ultraLabel9.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel9.TabIndex = 1;
            this.ultraLabel9.Text = "Telephone";
            // 
            // ultraLabel8
            // 
            this.ultraLabel8.Location = new System.Drawing.Point(17, 31);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(68, 23);
            this.ultraLabel8.TabIndex = 0;
            this.ultraLabel8.Text = "Email";
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.ultraGroupBox3);
            this.ultraTabPageControl6.Controls.Add(this.ultraGroupBox1);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new System.Drawing.Size(618, 275);
            // 
            // ultraGroupBox3
            // 
            appearance21.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ultraGroupBox3.Appearance = appearance21;
            this.ultraGroupBox3.Controls.Add(this.btClearDbLocks);
            this.ultraGroupBox3.Controls.Add(this.chbxDisableUserLogin);
            this.ultraGroupBox3.Location = new System.Drawing.Point(16, 134);
            this.ultraGroupBox3.Name = "ultraGroupBox3";
            this.ultraGroupBox3.Size = new System.Drawing.Size(386, 110);
            this.ultraGroupBox3.TabIndex = 2;
            this.ultraGroupBox3.Text = "Options";
            // 
            // btClearDbLocks
            // 
            this.btClearDbLocks.Location = new System.Drawing.Point(7, 46);
            this.btClearDbLocks.Name = "btClearDbLocks";
            this.btClearDbLocks.Size = new System.Drawing.Size(185, 23);
            this.btClearDbLocks.TabIndex = 6;
            this.btClearDbLocks.Text = "Clear User\'s Database Locks";
            this.btClearDbLocks.Visible = false;
            // 
            // chbxDisableUserLogin
            // 
            this.chbxDisableUserLogin.Location = new System.Drawing.Point(7, 19);
            this.chbxDisableUserLogin.Name = "chbxDisableUserLogin";
            this.chbxDisableUserLogin.Size = new System.Drawing.Size(146, 20);
            this.chbxDisableUserLogin.TabIndex = 5;
            this.chbxDisableUserLogin.Text = "Disable User\'s Login";
            // 
            // ultraGroupBox1
            // 
            appearance22.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ultraGroupBox1.Appearance = appearance22;
            this.ultraGroupBox1.Controls.Add(this.txtNewPassword);
            this.ultraGroupBox1.Controls.Add(this.txtConfirmPassword);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel1);
            this.ultraGroupBox1.Controls.Add(this.ultraLabel2);
            this.ultraGroupBox1.Location = new System.Drawing.Point(16, 12);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(386, 116);
            this.ultraGroupBox1.TabIndex = 1;
            this.ultraGroupBox1.Text = "Password";
            // 
            // txtNewPassword
            // 
            this.txtNewPassword.AcceptsTab = true;
            this.txtNewPassword.Location = new System.Drawing.Point(120, 20);
            this.txtNewPassword.MaxLength = 100;
            this.txtNewPassword.Name = "txtNewPassword";
            this.txtNewPassword.PasswordChar = '*';
            this.txtNewPassword.Size = new System.Drawing.Size(187, 21);
            this.txtNewPassword.TabIndex = 14;
            // 
            // txtConfirmPassword
            // 
            this.txtConfirmPassword.AcceptsTab = true;
            this.txtConfirmPassword.Location = new System.Drawing.Point(119, 51);
            this.txtConfirmPassword.MaxLength = 100;
            this.txtConfirmPassword.Name = "txtConfirmPassword";
            this.txtConfirmPassword.PasswordChar = '*';
            this.txtConfirmPassword.Size = new System.Drawing.Size(187, 21);
            this.txtConfirmPassword.TabIndex = 15;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(7, 49);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(106, 23);
            this.ultraLabel1.TabIndex = 1;
            this.ultraLabel1.Text = "Confirm Password";
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(7, 20);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(93, 23);
            this.ultraLabel2.TabIndex = 0;
            this.ultraLabel2.Text = "New Password";
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.ultraGroupBox2);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(618, 275);
            // 
            // ultraGroupBox2
            // 
            appearance30.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ultraGroupBox2.Appearance = appearance30;
            this.ultraGroupBox2.Controls.Add(this.txtChangedPassword2);
            this.ultraGroupBox2.Controls.Add(this.txtChangedPassword1);
            this.ultraGroupBox2.Controls.Add(this.UltraLabel6);
            this.ultraGroupBox2.Controls.Add(this.txtOldPassword);
            this.ultraGroupBox2.Controls.Add(this.ultraLabel3);
            this.ultraGroupBox2.Controls.Add(this.ultraLabel7);
            this.ultraGroupBox2.Location = new System.Drawing.Point(24, 24);
            this.ultraGroupBox2.Name = "ultraGroupBox2";
            this.ultraGroupBox2.Size = new System.Drawing.Size(357, 188);
            this.ultraGroupBox2.TabIndex = 11;
            this.ultraGroupBox2.Text = "Change Password";
            // 
            // txtChangedPassword2
            // 
            this.txtChangedPassword2.AcceptsTab = true;
            this.txtChangedPassword2.Location = new System.Drawing.Point(136, 73);
            this.txtChangedPassword2.MaxLength = 100;
            this.txtChangedPassword2.Name = "txtChangedPassword2";
            this.txtChangedPassword2.PasswordChar = '*';
            this.txtChangedPassword2.Size = new System.Drawing.Size(179, 21);
            this.txtChangedPassword2.TabIndex = 18;
            // 
            // txtChangedPassword1
            // 
            this.txtChangedPassword1.AcceptsTab = true;
            this.txtChangedPassword1.Location = new System.Drawing.Point(136, 46);
            this.txtChangedPassword1.MaxLength = 100;
            this.txtChangedPassword1.Name = "txtChangedPassword1";
            this.txtChangedPassword1.PasswordChar = '*';
            this.txtChangedPassword1.Size = new System.Drawing.Size(179, 21);
            this.txtChangedPassword1.TabIndex = 17;
            // 
            // UltraLabel6
            // 
            appearance28.TextHAlignAsString = "Left";
            appearance28.TextVAlignAsString = "Middle";
            this.UltraLabel6.Appearance = appearance28;
            this.UltraLabel6.Location = new System.Drawing.Point(17, 74);
            this.UltraLabel6.Name = "UltraLabel6";
            this.UltraLabel6.Size = new System.Drawing.Size(97, 20);
            this.UltraLabel6.TabIndex = 4;
            this.UltraLabel6.Text = "Confirm Password";
            // 
            // txtOldPassword
            // 
            this.txtOldPassword.AcceptsTab = true;
            this.txtOldPassword.Location = new System.Drawing.Point(136, 21);
            this.txtOldPassword.MaxLength = 100;
            this.txtOldPassword.Name = "txtOldPassword";
            this.txtOldPassword.PasswordChar = '*';
            this.txtOldPassword.Size = new System.Drawing.Size(179, 21);
            this.txtOldPassword.TabIndex = 16;
            // 
            // ultraLabel3
            // 
            appearance34.TextHAlignAsString = "Left";
            appearance34.TextVAlignAsString = "Middle";
            this.ultraLabel3.Appearance = appearance34;
            this.ultraLabel3.Location = new System.Drawing.Point(17, 48);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(80, 20);
            this.ultraLabel3.TabIndex = 4;
            this.ultraLabel3.Text = "New Password";
            // 
            // ultraLabel7
            // 
            appearance35.TextHAlignAsString = "Left";
            appearance35.TextVAlignAsString = "Middle";
            this.ultraLabel7.Appearance = appearance35;
            this.ultraLabel7.Location = new System.Drawing.Point(17, 21);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(81, 20);
            this.ultraLabel7.TabIndex = 4;
            this.ultraLabel7.Text = "Old Password";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.btnRemoveFromGroup);
            this.ultraTabPageControl2.Controls.Add(this.btnAddToGroup);
            this.ultraTabPageControl2.Controls.Add(this.cntrlGroupDetailsGrid1);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(618, 275);
            // 
            // btnRemoveFromGroup
            // 
            this.btnRemoveFromGroup.Location = new System.Drawing.Point(117, 232);
            this.btnRemoveFromGroup.Name = "btnRemoveFromGroup";
            this.btnRemoveFromGroup.Size = new System.Drawing.Size(125, 23);
            this.btnRemoveFromGroup.TabIndex = 2;
            this.btnRemoveFromGroup.Text = "Remove from Group";
            this.btnRemoveFromGroup.UseVisualStyleBackColor = true;
            this.btnRemoveFromGroup.Click += new System.EventHandler(this.btnRemoveFromGroup_Click);
            // 
            // btnAddToGroup
            // 
            this.btnAddToGroup.Location = new System.Drawing.Point(3, 232);
            this.btnAddToGroup.Name = "btnAddToGroup";
            this.btnAddToGroup.Size = new System.Drawing.Size(108, 23);
            this.btnAddToGroup.TabIndex = 1;
            this.btnAddToGroup.Text = "Add to Group...";
            this.btnAddToGroup.UseVisualStyleBackColor = true;
            this.btnAddToGroup.Click += new System.EventHandler(this.btnAddToGroup_Click);
            // 
            // cntrlGroupDetailsGrid1
            // 
            this.cntrlGroupDetailsGrid1.GroupCollection = null;
            this.cntrlGroupDetailsGrid1.Location = new System.Drawing.Point(3, 3);
            this.cntrlGroupDetailsGrid1.Name = "cntrlGroupDetailsGrid1";
            this.cntrlGroupDetailsGrid1.Size = new System.Drawing.Size(612, 223);
            this.cntrlGroupDetailsGrid1.TabIndex = 0;
            this.cntrlGroupDetailsGrid1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlGroupDetailsGrid1.TypeFilterList")));
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.cntrlPermissions1);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(618, 275);
            // 
            // cntrlPermissions1
            // 
            this.cntrlPermissions1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cntrlPermissions1.GroupRoles = null;
            this.cntrlPermissions1.Location = new System.Drawing.Point(0, 0);
            this.cntrlPermissions1.Name = "cntrlPermissions1";
            this.cntrlPermissions1.Roles = null;
            this.cntrlPermissions1.Size = new System.Drawing.Size(618, 275);
            this.cntrlPermissions1.TabIndex = 0;
            this.cntrlPermissions1.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlPermissions1.TypeFilterList")));
            // 
            // ultraDataSource1
            // 
            ultraDataColumn2.DataType = typeof(bool);
            ultraDataColumn2.DefaultValue = ((object)(false));
            ultraDataColumn3.DataType = typeof(bool);
            ultraDataColumn3.DefaultValue = ((object)(false));
            ultraDataColumn4.DataType = typeof(bool);
            ultraDataColumn4.DefaultValue = ((object)(false));
            ultraDataColumn5.DataType = typeof(bool);
            ultraDataColumn5.DefaultValue = ((object)(false));
            ultraDataColumn6.DataType = typeof(bool);
            ultraDataColumn6.DefaultValue = ((object)(false));
            this.ultraDataSource1.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5,
            ultraDataColumn6});
            // 
            // tbCollection
            // 
            appearance62.BackColor = System.Drawing.SystemColors.Control;
            appearance62.BackColor2 = System.Drawing.SystemColors.ControlLightLight;
            appearance62.ForeColor = System.Drawing.SystemColors.ControlText;
            this.tbCollection.Appearance = appearance62;
            this.tbCollection.Controls.Add(this.ultraTabSharedControlsPage1);
            this.tbCollection.Controls.Add(this.ultraTabPageControl1);
            this.tbCollection.Controls.Add(this.ultraTabPageControl2);
            this.tbCollection.Controls.Add(this.ultraTabPageControl3);
            this.tbCollection.Controls.Add(this.ultraTabPageControl4);
            this.tbCollection.Controls.Add(this.ultraTabPageControl5);
            this.tbCollection.Controls.Add(this.ultraTabPageControl6);
            this.tbCollection.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbCollection.Location = new System.Drawing.Point(3, 92);
            this.tbCollection.Name = "tbCollection";
            this.tbCollection.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.tbCollection.Size = new System.Drawing.Size(622, 301);
            this.tbCollection.TabIndex = 5;
            // 
            // ultraTab1
            // 
            appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            ultraTab6.ActiveAppearance = appearance64;
            appearance36.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance36.BackColor2 = System.Drawing.SystemColors.ControlLightLight;
            appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            ultraTab6.Appearance = appearance36;
            ultraTab6.Key = "Settings";
            ultraTab6.TabPage = this.ultraTabPageControl1;
            ultraTab6.Text = "Settings";
            ultraTab2.Key = "ContactInformation";
            ultraTab2.TabPage = this.ultraTabPageControl4;
            ultraTab2.Text = "Contact Information";
            ultraTab3.Key = "Login";
            ultraTab3.TabPage = this.ultraTabPageControl6;
            ultraTab3.Text = "Login";
            ultraTab4.Key = "Password";
            ultraTab4.TabPage = this.ultraTabPageControl5;
            ultraTab4.Text = "Password";
            ultraTab5.Key = "MemberOf";
            ultraTab5.TabPage = this.ultraTabPageControl2;
            ultraTab5.Text = "Member Of";
            ultraTab1.Key = "Permissions";
            ultraTab1.TabPage = this.ultraTabPageControl3;
            ultraTab1.Text = "Permissions";
            this.tbCollection.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab6,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab1});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(618, 275);
            // 
            // ultraDataSource2
            // 
            ultraDataColumn8.DataType = typeof(bool);
            ultraDataColumn8.DefaultValue = ((object)(false));
            ultraDataColumn9.DataType = typeof(bool);
            ultraDataColumn10.DataType = typeof(bool);
            ultraDataColumn11.DataType = typeof(bool);
            ultraDataColumn12.DataType = typeof(bool);
            this.ultraDataSource2.Band.Columns.AddRange(new object[] {
            ultraDataColumn7,
            ultraDataColumn8,
            ultraDataColumn9,
            ultraDataColumn10,
            ultraDataColumn11,
            ultraDataColumn12});
            // 
            // ultraLabel4
            // 
            appearance31.TextHAlignAsString = "Left";
            appearance31.TextVAlignAsString = "Middle";
            this.ultraLabel4.Appearance = appearance31;
            this.ultraLabel4.Location = new System.Drawing.Point(7, 49);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(65, 23);
            this.ultraLabel4.TabIndex = 4;
            this.ultraLabel4.Text = "Last Name";
            // 
            // lblDisplayName
            // 
            appearance32.TextHAlignAsString = "Left";
            appearance32.TextVAlignAsString = "Middle";
            this.lblDisplayName.Appearance = appearance32;
            this.lblDisplayName.Location = new System.Drawing.Point(303, 49);
            this.lblDisplayName.Name = "lblDisplayName";
            this.lblDisplayName.Size = new System.Drawing.Size(100, 23);
            this.lblDisplayName.TabIndex = 1;
            this.lblDisplayName.Text = "Display Name";
            // 
            // ultraLabel16
            // 
            appearance33.TextHAlignAsString = "Left";
            appearance33.TextVAlignAsString = "Middle";
            this.ultraLabel16.Appearance = appearance33;
            this.ultraLabel16.Location = new System.Drawing.Point(7, 20);
            this.ultraLabel16.Name = "ultraLabel16";
            this.ultraLabel16.Size = new System.Drawing.Size(100, 23);
            this.ultraLabel16.TabIndex = 0;
            this.ultraLabel16.Text = "First Name";
            // 
            // ultraLabel17
            // 
            appearance60.TextHAlignAsString = "Left";
            appearance60.TextVAlignAsString = "Middle";
            this.ultraLabel17.Appearance = appearance60;
            this.ultraLabel17.Location = new System.Drawing.Point(303, 20);
            this.ultraLabel17.Name = "ultraLabel17";
            this.ultraLabel17.Size = new System.Drawing.Size(84, 23);
            this.ultraLabel17.TabIndex = 5;
            this.ultraLabel17.Text = "Initials";
            // 
            // txtInitials
            // 
            this.txtInitials.AcceptsTab = true;
            this.txtInitials.Location = new System.Drawing.Point(387, 21);
            this.txtInitials.MaxLength = 20;
            this.txtInitials.Name = "txtInitials";
            this.txtInitials.Size = new System.Drawing.Size(66, 21);
            this.txtInitials.TabIndex = 3;
            // 
            // txtLastName
            // 
            this.txtLastName.AcceptsTab = true;
            this.txtLastName.Location = new System.Drawing.Point(96, 51);
            this.txtLastName.MaxLength = 100;
            this.txtLastName.Name = "txtLastName";
            this.txtLastName.Size = new System.Drawing.Size(175, 21);
            this.txtLastName.TabIndex = 2;
            // 
            // ultraGroupBox5
            // 
            this.ultraGroupBox5.Controls.Add(this.txtFirstName);
            this.ultraGroupBox5.Controls.Add(this.txtLastName);
            this.ultraGroupBox5.Controls.Add(this.txtInitials);
            this.ultraGroupBox5.Controls.Add(this.cbDisplayName);
            this.ultraGroupBox5.Controls.Add(this.ultraLabel17);
            this.ultraGroupBox5.Controls.Add(this.ultraLabel4);
            this.ultraGroupBox5.Controls.Add(this.lblDisplayName);
            this.ultraGroupBox5.Controls.Add(this.ultraLabel16);
            this.ultraGroupBox5.Location = new System.Drawing.Point(0, 0);
            this.ultraGroupBox5.Name = "ultraGroupBox5";
            this.ultraGroupBox5.Size = new System.Drawing.Size(620, 83);
            this.ultraGroupBox5.TabIndex = 4;
            this.ultraGroupBox5.Text = "User Information";
            // 
            // txtFirstName
            // 
            this.txtFirstName.AcceptsTab = true;
            this.txtFirstName.Location = new System.Drawing.Point(96, 20);
            this.txtFirstName.MaxLength = 100;
            this.txtFirstName.Name = "txtFirstName";
            this.txtFirstName.Size = new System.Drawing.Size(175, 21);
            this.txtFirstName.TabIndex = 1;
            // 
            // cbDisplayName
            // 
            this.cbDisplayName.FormattingEnabled = true;
            this.cbDisplayName.Location = new System.Drawing.Point(387, 51);
            this.cbDisplayName.Name = "cbDisplayName";
            this.cbDisplayName.Size = new System.Drawing.Size(143, 21);
            this.cbDisplayName.TabIndex = 4;
            this.cbDisplayName.MaxLength=202;
            this.cbDisplayName.MouseClick+=new MouseEventHandler(cbDisplayName_MouseClick);
            // 
            // CntrlUserSettingsAndProperties
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGroupBox5);
            this.Controls.Add(this.tbCollection);
            this.Name = "CntrlUserSettingsAndProperties";
            this.Size = new System.Drawing.Size(622, 392);
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox4)).EndInit();
            this.ultraGroupBox4.ResumeLayout(false);
            this.ultraGroupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtEmail)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPhone)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAddress1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAddress2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCity)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtState)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCountry)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPostalCode)).EndInit();
            this.ultraTabPageControl6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox3)).EndInit();
            this.ultraGroupBox3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtConfirmPassword)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNewPassword)).EndInit();
            this.ultraTabPageControl5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox2)).EndInit();
            this.ultraGroupBox2.ResumeLayout(false);
            this.ultraGroupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtChangedPassword2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtChangedPassword1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOldPassword)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbCollection)).EndInit();
            this.tbCollection.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInitials)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLastName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox5)).EndInit();
            this.ultraGroupBox5.ResumeLayout(false);
            this.ultraGroupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtFirstName)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }

}
