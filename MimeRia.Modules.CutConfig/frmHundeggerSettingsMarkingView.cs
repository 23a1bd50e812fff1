/*
 * A settings dialog that edits the Hundegger marking options, with each editable control tied to a
 * configuration entry through its ConfigKey attribute. The presenter is injected through the
 * Presenter setter, which links it back to this view and fills the controls at once. OnLoad asks
 * the presenter to get ready and then fills the controls again. The RestoreDefault entry in the
 * work item state decides whether the controls show the "NewDefaultValue" or the "NewValue"
 * entries. OK writes the controls back to "NewValue" and clears that flag, while Cancel puts the
 * "NewValue" entries back into the controls.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Library.UI;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Modules.CutConfig.Interface;
using MimeRia.Modules.CutConfig.Helper;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.CutConfig
{
    /// <summary>
    /// Represents the part of our application responsible for editing
    /// some settings. We will display this form in a modal window to 
    /// focus the user's attention on the task of changing the settings.
    /// </summary>
    [SmartPart]
    public class frmHundeggerSettingsMarkingView : bribeLioViewBase, IHundeggerSettingsMarkingView
    {
        #region Private Variables
        /// <summary>
        /// We will maintain a private reference to the presenter so that
        /// we can notify it of events that occur in the form.
        /// </summary>
        private HundeggerSettingsMarkingViewPresenter _presenter;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion

        /// <summary>
        /// The form needs to be associated with a presenter, and the specific
        /// type of presenter will determine the work that will be done in the
        /// form.
        /// </summary>
        [CreateNew]
        public HundeggerSettingsMarkingViewPresenter Presenter
        {
            // The presenter must be stored before LoadActualValues runs, because that method reads
            // services from _presenter; a null value throws at the View assignment.
            set
            {
                // Store a reference to the presenter.
                _presenter = value;

                // By setting this property, we will cross-reference the presenter
                // and this client.  The presenter will have a non-null reference
                // to this object.
                _presenter.View = this;

                // The controls are filled as soon as the presenter is injected, so they hold
                // values even before the form is shown.
                LoadActualValues();
            }
        }

        /// <summary>
        /// Standard .Net constructor.
        /// </summary>
        public frmHundeggerSettingsMarkingView()
        {
            InitializeComponent();
        }

        #region Control Events
        /// <summary>
        /// When the form loads, we actually want to retrieve some values from
        /// the presenter and populate the form with the values.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnLoad(EventArgs e)
        {
            // This assumes the presenter has already been injected. OnViewReady runs before the
            // reload so that the reload sees any state the presenter prepares.
            _presenter.OnViewReady();

            LoadActualValues();
        }

        #region Load values
        /// <summary>
        /// Load the values that are currently set in the program into the form
        /// controls.
        /// </summary>
        private void LoadActualValues()
        {
            // The helper is given the marking config service on every load, so the values that
            // follow come from that service.
            CutConfigHelper.IntializeCutConfigHelper(_presenter.CutConfigServiceHundeggerMarking);
            // The flag must be the exact string "true". A missing entry, or text such as "True",
            // falls through to the "NewValue" branch.
            if (_presenter.CutConfigWorkItemHundeggerMarking.State["RestoreDefault"] != null && _presenter.CutConfigWorkItemHundeggerMarking.State["RestoreDefault"].ToString() == "true")
                CutConfigHelper.LoadConfigValues(this, "NewDefaultValue");
            else
                CutConfigHelper.LoadConfigValues(this, "NewValue");
        }
        #endregion

        /// <summary>
        /// This event will get wired to a button in the form.  When it is
        /// clicked, we will persist the changes we've retrieved from the form,
        /// and then close the form.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // This copies the edited control values into the "NewValue" entries.
            CutConfigHelper.LoadConfigValuesToObject(this, "NewValue");
            // Clearing the flag makes the next opening show "NewValue" rather than the defaults.
            _presenter.CutConfigWorkItemHundeggerMarking.State["RestoreDefault"] = "false";
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Reloading "NewValue" into the controls drops unsaved edits. RestoreDefault is left
            // as it was.
            CutConfigHelper.LoadConfigValues(this, "NewValue");
            Close();
        }
        #endregion

        #region Clean-up
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The form disposes the presenter it was given, together with the designer
                // components.
                if (_presenter != null) _presenter.Dispose();
                if (components != null) components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem7 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem8 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem9 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem10 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem11 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem12 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmHundeggerSettingsMarkingView));
            this.txtMarkCharacterHundegger = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblMarkCharacterHundegger = new Infragistics.Win.Misc.UltraLabel();
            this.lblMarkPlacement = new Infragistics.Win.Misc.UltraLabel();
            this.lblDefaultMarkAlignment = new Infragistics.Win.Misc.UltraLabel();
            this.lblMarkHeight = new Infragistics.Win.Misc.UltraLabel();
            this.lblMarkFontSize = new Infragistics.Win.Misc.UltraLabel();
            this.lblMarkDirection = new Infragistics.Win.Misc.UltraLabel();
            this.cbMarkDirection = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbMarkFontSize = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.ckbxUseMarkingPencil = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.spnMarkHeight = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.cbDefaultMarkAlignment = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.cbMarkPlacementHund = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            ((System.ComponentModel.ISupportInitialize)(this.txtMarkCharacterHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkDirection)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkFontSize)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkHeight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultMarkAlignment)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkPlacementHund)).BeginInit();
            this.SuspendLayout();
            // 
            // txtMarkCharacterHundegger
            // 
            this.txtMarkCharacterHundegger.Location = new System.Drawing.Point(142, 13);
            this.txtMarkCharacterHundegger.Name = "txtMarkCharacterHundegger";
            this.txtMarkCharacterHundegger.Size = new System.Drawing.Size(138, 21);
            this.txtMarkCharacterHundegger.TabIndex = 4;
            // 
            // lblMarkCharacterHundegger
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblMarkCharacterHundegger.Appearance = appearance1;
            this.lblMarkCharacterHundegger.Location = new System.Drawing.Point(12, 12);
            this.lblMarkCharacterHundegger.Name = "lblMarkCharacterHundegger";
            this.lblMarkCharacterHundegger.Size = new System.Drawing.Size(100, 23);
            this.lblMarkCharacterHundegger.TabIndex = 3;
            this.lblMarkCharacterHundegger.Text = "Mark Character";
            // 
            // lblMarkPlacement
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblMarkPlacement.Appearance = appearance2;
            this.lblMarkPlacement.Location = new System.Drawing.Point(12, 41);
            this.lblMarkPlacement.Name = "lblMarkPlacement";
            this.lblMarkPlacement.Size = new System.Drawing.Size(100, 23);
            this.lblMarkPlacement.TabIndex = 5;
            this.lblMarkPlacement.Text = "Mark Placement";
            // 
            // lblDefaultMarkAlignment
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblDefaultMarkAlignment.Appearance = appearance3;
            this.lblDefaultMarkAlignment.Location = new System.Drawing.Point(12, 99);
            this.lblDefaultMarkAlignment.Name = "lblDefaultMarkAlignment";
            this.lblDefaultMarkAlignment.Size = new System.Drawing.Size(126, 23);
            this.lblDefaultMarkAlignment.TabIndex = 9;
            this.lblDefaultMarkAlignment.Text = "Default Mark Alignment";
            // 
            // lblMarkHeight
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblMarkHeight.Appearance = appearance4;
            this.lblMarkHeight.Location = new System.Drawing.Point(12, 70);
            this.lblMarkHeight.Name = "lblMarkHeight";
            this.lblMarkHeight.Size = new System.Drawing.Size(112, 23);
            this.lblMarkHeight.TabIndex = 7;
            this.lblMarkHeight.Text = "Mark Height (mm)";
            // 
            // lblMarkFontSize
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.lblMarkFontSize.Appearance = appearance5;
            this.lblMarkFontSize.Location = new System.Drawing.Point(12, 157);
            this.lblMarkFontSize.Name = "lblMarkFontSize";
            this.lblMarkFontSize.Size = new System.Drawing.Size(100, 23);
            this.lblMarkFontSize.TabIndex = 12;
            this.lblMarkFontSize.Text = "Mark Font Size";
            // 
            // lblMarkDirection
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lblMarkDirection.Appearance = appearance6;
            this.lblMarkDirection.Location = new System.Drawing.Point(12, 128);
            this.lblMarkDirection.Name = "lblMarkDirection";
            this.lblMarkDirection.Size = new System.Drawing.Size(100, 23);
            this.lblMarkDirection.TabIndex = 11;
            this.lblMarkDirection.Text = "Mark Direction";
            // 
            // cbMarkDirection
            // 
            this.cbMarkDirection.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem1.DataValue = "Normal";
            valueListItem1.DisplayText = "Normal";
            valueListItem2.DataValue = "VerticalLeft";
            valueListItem2.DisplayText = "Vertical Left";
            valueListItem3.DataValue = "VerticalRight";
            valueListItem3.DisplayText = "Vertical Right";
            valueListItem4.DataValue = "UpsideDown";
            valueListItem4.DisplayText = "Upside Down";
            this.cbMarkDirection.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4});
            this.cbMarkDirection.Location = new System.Drawing.Point(142, 128);
            this.cbMarkDirection.Margin = new System.Windows.Forms.Padding(5);
            this.cbMarkDirection.Name = "cbMarkDirection";
            this.cbMarkDirection.Size = new System.Drawing.Size(138, 21);
            this.cbMarkDirection.TabIndex = 13;
            // 
            // cbMarkFontSize
            // 
            this.cbMarkFontSize.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem5.DataValue = "Large";
            valueListItem5.DisplayText = "Large";
            valueListItem6.DataValue = "Small";
            valueListItem6.DisplayText = "Small";
            valueListItem7.DataValue = "ExtraLarge";
            valueListItem7.DisplayText = "Extra Large";
            valueListItem8.DataValue = "Alpine";
            valueListItem8.DisplayText = "Alpine";
            this.cbMarkFontSize.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem5,
            valueListItem6,
            valueListItem7,
            valueListItem8});
            this.cbMarkFontSize.Location = new System.Drawing.Point(142, 159);
            this.cbMarkFontSize.Margin = new System.Windows.Forms.Padding(5);
            this.cbMarkFontSize.Name = "cbMarkFontSize";
            this.cbMarkFontSize.Size = new System.Drawing.Size(138, 21);
            this.cbMarkFontSize.TabIndex = 14;
            // 
            // ckbxUseMarkingPencil
            // 
            this.ckbxUseMarkingPencil.Location = new System.Drawing.Point(12, 188);
            this.ckbxUseMarkingPencil.Name = "ckbxUseMarkingPencil";
            this.ckbxUseMarkingPencil.Size = new System.Drawing.Size(126, 20);
            this.ckbxUseMarkingPencil.TabIndex = 39;
            this.ckbxUseMarkingPencil.Text = "Use Marking Pencil";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(118, 231);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 40;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // spnMarkHeight
            // 
            this.spnMarkHeight.Location = new System.Drawing.Point(142, 72);
            this.spnMarkHeight.MaxValue = 90;
            this.spnMarkHeight.MinValue = 0;
            this.spnMarkHeight.Name = "spnMarkHeight";
            this.spnMarkHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMarkHeight.PromptChar = ' ';
            this.spnMarkHeight.Size = new System.Drawing.Size(138, 21);
            this.spnMarkHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMarkHeight.TabIndex = 63;
            // 
            // cbDefaultMarkAlignment
            // 
            this.cbDefaultMarkAlignment.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem9.DataValue = "Left";
            valueListItem9.DisplayText = "Left";
            valueListItem10.DataValue = "Center";
            valueListItem10.DisplayText = "Center";
            valueListItem11.DataValue = "Right";
            valueListItem11.DisplayText = "Right";
            this.cbDefaultMarkAlignment.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem9,
            valueListItem10,
            valueListItem11});
            this.cbDefaultMarkAlignment.Location = new System.Drawing.Point(142, 100);
            this.cbDefaultMarkAlignment.Margin = new System.Windows.Forms.Padding(5);
            this.cbDefaultMarkAlignment.Name = "cbDefaultMarkAlignment";
            this.cbDefaultMarkAlignment.Size = new System.Drawing.Size(138, 21);
            this.cbDefaultMarkAlignment.TabIndex = 64;
            // 
            // cbMarkPlacementHund
            // 
            this.cbMarkPlacementHund.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            valueListItem12.DataValue = "Inferior";
            valueListItem12.DisplayText = "Inferior";
            valueListItem13.DataValue = "Center";
            valueListItem13.DisplayText = "Center";
            valueListItem14.DataValue = "Superior";
            valueListItem14.DisplayText = "Superior";
            this.cbMarkPlacementHund.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem12,
            valueListItem13,
            valueListItem14});
            this.cbMarkPlacementHund.Location = new System.Drawing.Point(142, 42);
            this.cbMarkPlacementHund.Margin = new System.Windows.Forms.Padding(5);
            this.cbMarkPlacementHund.Name = "cbMarkPlacementHund";
            this.cbMarkPlacementHund.Size = new System.Drawing.Size(138, 21);
            this.cbMarkPlacementHund.TabIndex = 65;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(205, 230);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 66;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // frmHundeggerSettingsMarkingView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(292, 266);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.cbMarkPlacementHund);
            this.Controls.Add(this.cbDefaultMarkAlignment);
            this.Controls.Add(this.spnMarkHeight);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.ckbxUseMarkingPencil);
            this.Controls.Add(this.cbMarkFontSize);
            this.Controls.Add(this.cbMarkDirection);
            this.Controls.Add(this.lblMarkFontSize);
            this.Controls.Add(this.lblMarkDirection);
            this.Controls.Add(this.lblDefaultMarkAlignment);
            this.Controls.Add(this.lblMarkHeight);
            this.Controls.Add(this.lblMarkPlacement);
            this.Controls.Add(this.txtMarkCharacterHundegger);
            this.Controls.Add(this.lblMarkCharacterHundegger);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmHundeggerSettingsMarkingView";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Hundegger Settings";
            ((System.ComponentModel.ISupportInitialize)(this.txtMarkCharacterHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkDirection)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkFontSize)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkHeight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultMarkAlignment)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbMarkPlacementHund)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        /// <summary>
        /// The ConfigKey attribute names the configuration entry that this control is tied to.
        /// Labels and buttons carry no key.
        /// </summary>
        [ConfigKey("HundeggerLAMMarkCharacter")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtMarkCharacterHundegger;
        private Infragistics.Win.Misc.UltraLabel lblMarkCharacterHundegger;
        private Infragistics.Win.Misc.UltraLabel lblMarkPlacement;
        private Infragistics.Win.Misc.UltraLabel lblDefaultMarkAlignment;
        private Infragistics.Win.Misc.UltraLabel lblMarkHeight;
        private Infragistics.Win.Misc.UltraLabel lblMarkFontSize;
        private Infragistics.Win.Misc.UltraLabel lblMarkDirection;
        [ConfigKey("HundeggerLAMMarkDirection")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbMarkDirection;
        [ConfigKey("HundeggerLAMMarkFontSize")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbMarkFontSize;
        [ConfigKey("HundeggerLAMUseMarkingPencil")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxUseMarkingPencil;
        private Infragistics.Win.Misc.UltraButton btnOK;
        /// <summary>
        /// The editor holds a double from 0 to 90, shown to the user in millimetres.
        /// </summary>
        [ConfigKey("HundeggerLAMMarkHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMarkHeight;
        [ConfigKey("HundeggerLAMMarkAlignment")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDefaultMarkAlignment;
        /// <summary>
        /// The stored values are the DataValue strings set in InitializeComponent, such as
        /// "Inferior", not the display text.
        /// </summary>
        [ConfigKey("HundeggerLAMMarkPlacement")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbMarkPlacementHund;
        private Infragistics.Win.Misc.UltraButton btnCancel;
    }
}
