/*
 * A fixed dialog that edits two optimizer settings, the search depth and math variance text
 * editors tagged with ConfigKey attributes, through CutConfigHelper and the injected presenter.
 * Values are loaded into the editors both when the presenter is injected and again in OnLoad after
 * the presenter's OnViewReady, choosing default or current values from the work item's
 * RestoreDefault state. Each editor is validated when it loses focus. OK copies the editors back
 * as NewValue and clears the restore flag, while Cancel reloads NewValue into the editors before
 * closing.
 */
using System;
using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Interface;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Library.Helper;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinTabControl;
using MimeRia.Modules.CutConfig.Helper;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Modules.CutConfig
{
    [SmartPart]
    public partial class frmOptimizerSettingsView : bribeLioViewBase, IOptimizerSettingsView
    {
        DialogResult result;

        /// <summary>
        /// Set only through the Presenter setter; every handler dereferences it, so the form
        /// depends on the setter running first.
        /// </summary>
        OptimizerSettingsViewPresenter _presenter = null;

        public frmOptimizerSettingsView()
            : base()
        {
            InitializeComponent();
        }

        [CreateNew]
        public OptimizerSettingsViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
                // Loads values as soon as the presenter is injected, so the editors are filled
                // before the form is shown.
                LoadActualValues();
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            LoadActualValues();
        }

        private void LoadActualValues()
        {
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceOptimizerSettings);
            // The flag is compared as a string: only "true" loads NewDefaultValue; a missing key
            // or any other value, such as "false", loads NewValue.
            if (_presenter.CutConfigWorkItemOptimizerSettings.State["RestoreDefault"] != null &&
                _presenter.CutConfigWorkItemOptimizerSettings.State["RestoreDefault"].ToString() == "true")
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");
            else
                CutConfigHelper.LoadConfigValues(this, "NewValue");
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Reset so the next load reads NewValue instead of the defaults.
            _presenter.CutConfigWorkItemOptimizerSettings.State["RestoreDefault"] = "false";
            Close();
        }

        protected void ShowInvalidLengthMessage(string message)
        {
            _presenter.ShowInvalidLengthMessage(message);
        }

        private void txtSearchDepth_Leave(object sender, EventArgs e)
        {
            if (!string.IsNullOrEmpty(txtSearchDepth.Text))
            {
                // Empty text skips validation. On failure, a DialogResult of OK returns focus for
                // correction, and any other result restores the stored NewValue.
                if (_presenter.ValidationService.Validate(txtSearchDepth.Text, "VD_00101",
                    "Search Depth", out result) == false)
                {
                    if (result == DialogResult.OK)
                    {
                        txtSearchDepth.Focus();
                    }
                    else
                    {
                        txtSearchDepth.Text = _presenter.CutConfigServiceOptimizerSettings.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.SearchDepth.Name).NewValue;
                    }

                }
            }
        }

        private void txtMathVariance_Leave(object sender, EventArgs e)
        {
            if (!string.IsNullOrEmpty(txtMathVariance.Text))
            {
                // Same pattern as search depth, with its own rule code and the MathVariance config
                // entry.
                if (_presenter.ValidationService.Validate(txtMathVariance.Text, "VD_0019",
                    "Math Variance", out result) == false)
                {
                    if (result == DialogResult.OK)
                    {
                        txtMathVariance.Focus();
                    }
                    else
                    {
                        txtMathVariance.Text = _presenter.CutConfigServiceOptimizerSettings.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.MathVariance.Name).NewValue;
                    }
                }
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            Close();
        }
    }
}
