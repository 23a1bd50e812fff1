/*
 * Runs the label-settings dialog. Controls are filled through CutConfigHelper when the presenter
 * is injected and again on load. OK writes control values back under "NewValue", and Cancel
 * reloads the stored values before closing. The presenter must be set before OnLoad, since OnLoad
 * and LoadActualValues dereference it without a null check.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Modules.CutConfig.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.CutConfig
{
    [SmartPart]
    public partial class frmLabelDetailView : bribeLioViewBase, ILabelDetailView
    {
        LabelDetailViewPresenter _presenter;
        public frmLabelDetailView()
        {
            InitializeComponent();
        }

        [CreateNew]
        public LabelDetailViewPresenter Presenter
        {
            set
            {
                // View is assigned before loading because LoadActualValues reads the presenter's
                // work item and service.
                _presenter = value;
                _presenter.View = this;
                LoadActualValues();
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();
            LoadActualValues();
            base.OnLoad(e);
        }
        
        /// <summary>
        /// This methos is used to load the actual config values
        /// </summary>
        private void LoadActualValues()
        {
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceLabelDetail);
            
            // Only the exact string "true" selects the default values; a null or any other state
            // value falls back to "NewValue".
            if (_presenter.CutConfigWorkItemLabelDetail.State["RestoreDefault"] != null && _presenter.CutConfigWorkItemLabelDetail.State["RestoreDefault"].ToString() == "true")
            {
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");
            }
            else
            {
                CutConfigHelper.LoadConfigValues(this, "NewValue");
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Clears the flag so the next load reads "NewValue" again instead of defaults.
            _presenter.CutConfigWorkItemLabelDetail.State["RestoreDefault"] = "false";
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Overwrites unsaved edits in the controls with the stored values.
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            this.Close();
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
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
