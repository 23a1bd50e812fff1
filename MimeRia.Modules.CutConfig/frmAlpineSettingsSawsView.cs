/*
 * Dialog for editing Alpine saw kerf, trim cut, cost code and output file settings. When the
 * presenter is injected, the form links itself as the presenter's view and fills its controls, and
 * it fills them again on load. Values come from the cut-config helper under "NewDefaultValue" when
 * the work item's RestoreDefault state is "true", and under "NewValue" otherwise. OK copies the
 * controls back under "NewValue" and clears the restore flag. Cancel reloads the "NewValue" values
 * and closes.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.CutConfig.Helper;

namespace MimeRia.Modules.CutConfig
{
    [SmartPart]
    public partial class frmAlpineSettingsSawsView : Form, IAlpineSettingsSawsView
    {
        #region Constructor

        /// <summary>
        ///Constructor
        /// </summary>
        public frmAlpineSettingsSawsView()
        {
            InitializeComponent();
        }

        #endregion Constructor

        #region Presenter
        AlpineSettingsSawsViewPresenter _presenter;

        /// <summary>
        ///Sets the AlpineSettingsSawsViewPresenter 
        /// </summary>
        [CreateNew]
        public AlpineSettingsSawsViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                this._presenter.View = (IAlpineSettingsSawsView)this;
                LoadActualValues();
            }
        }

        #endregion Presenter

        #region Overrides
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            LoadActualValues();
        }
        #endregion Overrides

        #region Public Methods

        /// <summary>
        /// Sets the Values
        /// </summary>
        private void LoadActualValues()
        {

            // The helper is set up again on every load with the presenter's service, so both the
            // injection-time call and the OnLoad call read through the current service.
            CutConfigHelper.IntializeCutConfigHelper(this._presenter.AlpineCutConfigService);

            // Only the exact string "true" selects defaults; a missing key or any other value,
            // such as the "false" that OK writes, loads the working values.
            if (_presenter.AlpineSettingsSawCutConfigWorkItem.State["RestoreDefault"] != null 
                && _presenter.AlpineSettingsSawCutConfigWorkItem.State["RestoreDefault"].ToString() == "true")
            {
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");
            }
            else
            {
                CutConfigHelper.LoadConfigValues(this, "NewValue");
            }
        }

        #endregion Public Methods

        #region Event Handlers


        #region Form Event Handlers
        private void frmAlpineSettingsSawsView_FormClosing(object sender, FormClosingEventArgs e)
        {
        }
        #endregion Form Event Handlers
        #region Ok and Cancel
        private void btnOK_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Reset so the next load shows the saved working values rather than the defaults
            // again.
            this._presenter.AlpineSettingsSawCutConfigWorkItem.State["RestoreDefault"] = "false";
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            this.Close();
        }
        #endregion Ok and Cancel
        #endregion Event Handlers
    }
}
