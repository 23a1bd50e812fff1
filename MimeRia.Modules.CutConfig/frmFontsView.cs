/*
 * A settings dialog whose controls carry ConfigKey attributes in the designer part and are loaded
 * and stored by handing the form itself to CutConfigHelper. The injected presenter supplies the
 * config service and the work item, so values load as soon as it is set and again in OnLoad. OK
 * stores the controls as "NewValue" and clears the RestoreDefault flag, while Cancel reloads the
 * stored values and closes.
 */
using System;
using System.Windows.Forms;

using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;

using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Helper;

namespace MimeRia.Modules.CutConfig
{
    [SmartPart]
    public partial class frmFontsView : bribeLioViewBase, IFontsView
    {
        private FontsViewPresenter _presenter;

        public frmFontsView()
        {
            InitializeComponent();
        }

        [CreateNew]
        public FontsViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                // The presenter must be assigned before LoadActualValues, which reads its service
                // and work item.
                _presenter.View = this;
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
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceFontsView);

            // Only the exact string "true" in the RestoreDefault state selects "NewDefaultValue";
            // a null or any other value loads "NewValue".
            if (_presenter.CutConfigWorkItemFontsView.State["RestoreDefault"] != null && _presenter.CutConfigWorkItemFontsView.State["RestoreDefault"].ToString() == "true")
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
            // Clearing the flag makes the next load read "NewValue" instead of the defaults.
            _presenter.CutConfigWorkItemFontsView.State["RestoreDefault"] = "false";
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Reloading from "NewValue" discards edits on the controls, because nothing was stored
            // back.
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
