using System;
using System.Diagnostics;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinTabControl;
using Infragistics.Win;
using Infragistics.Win.UltraWinMaskedEdit;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Modules.CutConfig.Helper;



namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// HundeggerSettingsView form used to show Hundegger settings.
    /// </summary>
    [SmartPart]
    public partial class frmHundeggerSettingsLabelView : bribeLioViewBase, IHundeggerSettingsLabelView
    {
        private HundeggerSettingsLabelViewPresenter _presenter;

        /// <summary>
        /// Constructor.
        /// </summary>
        public frmHundeggerSettingsLabelView()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Set the Presenter variable with (objectbuilder) instance of HundeggerSettingsLabelViewPresenter.
        /// </summary>
        [CreateNew]
        public HundeggerSettingsLabelViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                this._presenter.View = this;
                // Loads values as soon as the builder injects the presenter, so the controls are
                // filled before the form is shown; OnLoad loads them again after OnViewReady.
                LoadActualValues();
            }
        }

        #region Events

        /// <summary>
        /// Called when the view is loaded.
        /// </summary>
        /// <param name="e">An <see cref="T:System.EventArgs"/> that contains the event data.</param>
        protected override void OnLoad(EventArgs e)
        {
            this._presenter.OnViewReady();
            LoadActualValues();
        }

        /// <summary>
        /// Load Values into the view
        /// </summary>
        private void LoadActualValues()
        {
            // Must run before any LoadConfigValues call so the helper reads from this view's label
            // service.
            CutConfigHelper.IntializeCutConfigHelper(this._presenter.CutConfigServiceHundeggerLabel);

            // The flag is compared as the exact string "true"; a missing entry or any other value,
            // including "True", loads the saved values instead of the defaults.
            if (_presenter.CutConfigWorkItemHundeggerLabel.State["RestoreDefault"] != null && _presenter.CutConfigWorkItemHundeggerLabel.State["RestoreDefault"].ToString() == "true")
            {
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");
            }
            else
            {
                // Load the Save Cut Config Values from the Unit Process attributes
                CutConfigHelper.LoadConfigValues(this, "NewValue");
            }
        }

        /// <summary>
        /// Fires the event of mouse click on Cancel button.
        /// Reloads the saved cut config values.
        /// </summary>
        /// <param name="sender">Event sender.</param>
        /// <param name="e">A <see cref="T:System.EventArgs"/> That contains the event data.</param>
        private void btnCancel_Click(object sender, System.EventArgs e)
        {
            // Reload the saved Cut Config Values
            CutConfigHelper.LoadConfigValues(this, "NewValue"); 
            // btnCancel also has DialogResult.Cancel, so a modal caller sees Cancel; Close is
            // still needed when the form is shown modeless.
            this.Close();
        } 

        /// <summary>
        /// Fires the event of mouse click on OK button.
        /// </summary>
        /// <param name="sender">Event sender.</param>
        /// <param name="e"><see cref="T:System.EventArgs"/> That contains the event data.</param>
        private void btnOK_Click(object sender, System.EventArgs e)
        {
            // Copies the control values into the "NewValue" slots before the flag is cleared.
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Stored as the string "false" because LoadActualValues tests the state entry by its
            // text, so after OK the next open shows the saved values rather than the defaults.
            this._presenter.CutConfigWorkItemHundeggerLabel.State["RestoreDefault"] = "false";
            this.Close();
        }

        #endregion Events
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">If true, managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The presenter is created per view by [CreateNew], so the view disposes it; it
                // stays null if the form is disposed before injection.
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
    }
}
