using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutConfig.Helper;
using MimeRia.Modules.CutConfig.Interface;
using Infragistics.Win.Misc;

namespace MimeRia.Modules.CutConfig
{
    [SmartPart]
    public partial class frmHundeggerSettingsSawsView : bribeLioViewBase, IHundeggerSettingsSawsView
    {
        /// <summary>
        /// Receives the button choice from the machine number validation prompt; it is only read
        /// right after Validate sets it.
        /// </summary>
        DialogResult result;
        private HundeggerSettingsSawsViewPresenter _presenter;

        /// <summary>
        /// 	<para>Initializes a new instance of the <see cref="frmHundeggerSettingsSawsView"/> class.</para>
        /// </summary>
        public frmHundeggerSettingsSawsView()
            : base()
        {
            this.InitializeComponent();
        }

        #region Public Properties

        /// <summary>
        /// ObjectBuilder builds a new presenter and calls this setter when the view is built, so
        /// values load here before OnLoad runs.
        /// </summary>
        [CreateNew]
        public HundeggerSettingsSawsViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                // The view must be attached before LoadActualValues runs, since that method reads
                // the presenter's service and work item.
                this._presenter.View = this;
                LoadActualValues();
            }
        }

        #endregion
        #region Protected Methods

        /// <summary>
        /// 	<para>Processes the <see cref="E:System.Windows.Forms.UserControl.Load"/> event.</para>
        /// </summary>
        /// <param name="e">
        /// 	<para>The <see cref="T:System.EventArgs"/> that contains the event data.</para>
        /// </param>
        protected override void OnLoad(EventArgs e)
        {
            // Values are loaded a second time here, after the presenter is ready, so the controls
            // show the current state when the form appears.
            _presenter.OnViewReady();
            LoadActualValues();
        }

        private void LoadActualValues()
        {

            // The helper must be given the saw's service before any load or store call, or it has
            // no service to read from or write to.
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceHundeggerSaw);

            // State holds "true" only after a restore of defaults; a null entry or any other text
            // loads the current values instead.
            if (this._presenter.CutConfigWorkItemHundeggerSaw.State["RestoreDefault"] != null &&
            this._presenter.CutConfigWorkItemHundeggerSaw.State["RestoreDefault"].ToString() == "true")
            {
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");

            }
            else
            {
                CutConfigHelper.LoadConfigValues(this, "NewValue");

            }
        }

        #region Events - Local

        private void btnOK_Click(object sender, EventArgs e)
        {
            // Control values are written to the config objects first, and the restore flag is
            // cleared after that, so the next open shows the stored values.
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            this._presenter.CutConfigWorkItemHundeggerSaw.State["RestoreDefault"] = "false";
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Reloads the stored values into the controls so that edits dropped on Cancel do not
            // remain in the form.
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            this.Close();
        }
        #endregion


        #region Disposal

        /// <summary>
        ///  Releases unmanaged and - optionally - managed resources 
        /// </summary>
        /// <param name="disposing"><c>true</c> to release both managed and unmanaged resources; <c>false</c> to release only unmanaged resources.</param>
        /// <remarks>
        ///  <para>The Dispose(bool disposing) executes in two distinct scenarios:</para>
        /// 	<list type="numbered"><item>
        /// 			<para>If disposing equals true, the method has been called directly
        ///  or indirectly by a user's code. Managed and unmanaged resources can be
        ///  disposed.</para>
        /// 		</item><item>
        /// 			<para>If disposing equals false, the method has been called by the
        ///  runtime from inside the finalizer and you should not reference other
        ///  objects. Only unmanaged resources can be disposed.</para>
        /// 		</item></list>
        /// 	<para>If an object's <see cref="M:System.Windows.Forms.Control.Dispose(System.Boolean)"/> method is not
        ///  called, then the System.Object.Finalize() method will call the Control.Dispose.</para>
        /// </remarks>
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

        #endregion

        #endregion

        private void txtMachineNumber_Leave(object sender, EventArgs e)
        {
            // An empty field is not validated; it is accepted as it is.
            if (!string.IsNullOrEmpty(this.txtMachineNumber.Text) &&
                !_presenter.ValidationService.Validate(this.txtMachineNumber.Text.ToString(), "VD_00101", "Machine Number", out result))
            {
                // OK keeps focus in the field so that the user can correct the number; any other
                // choice puts back the stored machine number.
                if (result == DialogResult.OK)
                {
                    this.txtMachineNumber.Focus();
                }
                else
                {
                    this.txtMachineNumber.Text = _presenter.CutConfigServiceHundeggerSaw.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.HundeggerMachineNumber.Name).NewValue;
                    return;
                }
            }
        }
    }
}
