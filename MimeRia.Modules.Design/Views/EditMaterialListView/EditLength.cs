/*
 * The dialog changes the length of the products selected in the design work item in one of three
 * ways: set a new length, add or subtract an amount, or round up to an even or whole foot. On load
 * it shows the current selected length, checks the first mode, and runs clearAll followed by
 * setActiveControl. Each mode change repeats that pair. OK parses the checked item's DataValue
 * into Constants.EditTypes and dispatches on it, and every mode ends in
 * DesignWorkItem.UpdateLength. The +/- mode must also pass Validate against every selected product
 * first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Text;
using System.Windows.Forms;

using Infragistics.Win.UltraWinGrid;

using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;
using MimeRia.Modules.Design.Views.DesignUserControls;
using Constants = MimeRia.Infrastructure.Interface.BusinessEntities.Constants;
using DisplayOption = MimeRia.Infrastructure.Interface.Constants.DisplayOption;
using Helper = MimeRia.Infrastructure.Library.Helper;
using UOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    /// <summary>
    /// Dialog with three modes: new length, +/- amount and round up. Only the controls of the
    /// checked mode are enabled.
    /// </summary>
    [global::Microsoft.Practices.CompositeUI.SmartParts.SmartPart]
    public class EditLength : bribeLioViewBase
    {
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdoLength;
        private Infragistics.Win.Misc.UltraLabel lblCurrentLength;
        private Infragistics.Win.Misc.UltraLabel lblCL;
        /// <summary>
        /// Holds the absolute length for New mode, read back as text through Length().
        /// </summary>
        private LenInFeetInchesSixteenth ctrlNewLength;
        /// <summary>
        /// Holds the signed amount for +/- mode; its text is checked twice, by the control and by
        /// Validate, before it is sent.
        /// </summary>
        private LenInFeetInchesSixteenth ctrlModifyLength;
        /// <summary>
        /// The selected item's DataValue, EvenFoot or WholeFoot, is parsed as the edit type handed
        /// to UpdateLength in Roundup mode.
        /// </summary>
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cboRoundingType;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chkIncludeMarkAndLabel;

        public EditLength()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Design workitem
        /// </summary>
        public DesignWorkItem DesignWorkItem
        {
            get
            {
                // Looked up by key on each access rather than held in a field.
                return bribeLioWorkItem.WorkItems.Get<DesignWorkItem>("DesignWorkItem");
            }
        }

        #region EVENTS

        /// <summary>
        /// Forms Load Event to Initialize with Values
        /// </summary>
        private void EditLength_Load(object sender, EventArgs e)
        {
            // Index 0 is New Length, so the dialog always opens in that mode.
            rdoLength.CheckedIndex = 0;
            rdoLength.Select();
            lblCurrentLength.Text = DesignWorkItem.GetCurrentSelectedLength();
            // clearAll disables every input and setActiveControl only enables, so they must run in
            // this order.
            clearAll();
            setActiveControl();
        }


        private void BtnOK_Click(object sender, EventArgs e)
        {
            // The strings New, PlusOrMinus and Roundup set on rdoLength in InitializeComponent are
            // what get parsed here. There is no default branch, so any other value leaves the
            // dialog open and does nothing.
            switch (Helper.bribeLioUtility.ParseEnum<Constants.EditTypes>(rdoLength.CheckedItem.DataValue.ToString()))
            {
                case Constants.EditTypes.New:
                    // Close is reached only when the control's own check passes, so a rejected
                    // entry keeps the dialog open for correction.
                    if (ctrlNewLength.Validate("New Length", Constants.EditTypes.New))
                    {
                        // The mark-and-label flag is passed as false because its checkbox is
                        // enabled only in Roundup mode.
                        DesignWorkItem.UpdateLength(ctrlNewLength.Length(), Constants.EditTypes.New,false);
                        Close();
                    }
                    break;
                case Constants.EditTypes.PlusOrMinus:
                    if (ctrlModifyLength.Validate("+/-Length", Constants.EditTypes.PlusOrMinus))
                    {
                        // A second check, run against each selected product after the entry itself
                        // has passed.
                        if (Validate(Constants.EditTypes.PlusOrMinus, ctrlModifyLength.Length(), "+/-Length"))
                        {
                            string strValue = string.Empty;
                            // Moves a minus typed in a later box to the front: inches -3 give 0'
                            // -3", which is sent as -0' 3".
                            strValue = ctrlModifyLength.Length().IndexOf("-") >0 ? "-" + ctrlModifyLength.Length().Replace("-","") : ctrlModifyLength.Length().ToString();

                            DesignWorkItem.UpdateLength(strValue, Constants.EditTypes.PlusOrMinus,false);
                            Close();
                        }
                    }
                    // Runs after a failed check and after Close alike.
                    ctrlModifyLength.Focus();
                    break;
                case Constants.EditTypes.Roundup:
                    // Round up sends no length; the rounding kind comes from the combo. Plot
                    // labels are updated only when UpdateLength reports true, and the dialog
                    // closes either way.
                    if (DesignWorkItem.UpdateLength(string.Empty, Helper.bribeLioUtility.ParseEnum<Constants.EditTypes>(cboRoundingType.SelectedItem.DataValue.ToString()), chkIncludeMarkAndLabel.Checked))
                    {
                        DesignWorkItem.UpdatePlotLabelForAutoRounding();
                    }
                    Close();
                    break;
            }
        }


        /// <summary>
        /// Any mode change discards what was typed in both length boxes.
        /// </summary>
        private void RdLength_TextChanged(object sender, EventArgs e)
        {
            clearAll();
            setActiveControl();
        }

        #endregion EVENTS

        #region USER METHODS

        /// <summary>
        /// Method to Initailize the control based on user selection
        /// </summary>
        private void setActiveControl()
        {
            // These checks only enable controls; disabling is left to clearAll.
            if (rdoLength.CheckedItem.DataValue.ToString() == Constants.EditTypes.New.ToString())
            {
                ctrlNewLength.Enabled = true;
            }
            // Each check compares the item's DataValue with an enum member name, so the option
            // set's strings must spell New, PlusOrMinus and Roundup exactly. A mismatch leaves
            // every input disabled after clearAll.
            if (rdoLength.CheckedItem.DataValue.ToString() == Constants.EditTypes.PlusOrMinus.ToString())
            {
                ctrlModifyLength.Enabled = true;
            }
            if (rdoLength.CheckedItem.DataValue.ToString() == Constants.EditTypes.Roundup.ToString())
            {
                cboRoundingType.Enabled = true;
                chkIncludeMarkAndLabel.Enabled = true;
            }
        }

        /// <summary>
        /// sets values to default 
        /// </summary>
        private void clearAll()
        {
            // Both boxes are emptied, not just the one being disabled, so switching back never
            // reuses stale text.
            ctrlNewLength.Clear();
            ctrlNewLength.Enabled = false;
            ctrlModifyLength.Clear();
            ctrlModifyLength.Enabled = false;
            // Resets rounding to its first item, Even Foot.
            cboRoundingType.SelectedIndex = 0;
            cboRoundingType.Enabled = false;
            // Unchecked here so a later Roundup starts without a previous mark-and-label choice.
            chkIncludeMarkAndLabel.Checked = false;
            chkIncludeMarkAndLabel.Enabled = false;
        }

        /// <summary>
        /// To Validate the Length for Other Options except Whole foot and Even foot
        /// </summary>
        public bool Validate(Constants.EditTypes LengthTypes,string newLength, string controlName)
        {
            // Holds inches first, then millimeters after the conversion below.
            double dLengthInMM = 0.0;
            // Parses the feet-inches-sixteenths text into a number of inches and stores it as a
            // double.
            dLengthInMM = Convert.ToDouble(StringDimenConvert.GetInstance().ParseFootInchSixTeenthsToInches_FromPMD(newLength,UOM.UOM.inch.Name));

            // Converts the inch count to millimeters; for example, 2 inches becomes 50.8.
            dLengthInMM = UnitConversion.GetInstance().Convert(dLengthInMM.ToString(), UOM.UOM.inch.Name.ToString(), UOM.UOM.millimeter.Name.ToString(), -1);
            // An empty selection passes. Each product's DecimalLength plus the amount, taken as
            // millimeters, must stay at least 1; 300 plus -12" (-304.8 mm) gives -4.8 and is
            // rejected.
            foreach (Product prd in DesignWorkItem.GetSelectedProducts())
            {
                // Only PlusOrMinus is tested; any other type skips every product and the method
                // returns true.
                switch (LengthTypes)
                {
                    case Constants.EditTypes.PlusOrMinus:
                        if ((prd.DecimalLength + Convert.ToDecimal(dLengthInMM)) < 1)
                        {
                            // Shows the alert with the control name for context and stops at the
                            // first product that fails, so later products are not examined.
                            bribeLioWorkItem.MessageBoxService.ShowDialogForMessageId("Msg_InValidLength", controlName, DisplayOption.Alert, "Invalid Input");
                            return false;   
                        }
                        break;
                }
            }
            return true;
        }
        #endregion USER METHODS

        /// <summary>
        /// Disposes the designer container only when disposing managed resources and it exists,
        /// then lets the base view release the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the dialog's controls. The ValueListItem DataValue strings defined here drive
        /// both setActiveControl and BtnOK_Click. Both length boxes and the rounding controls start
        /// disabled until setActiveControl enables one group. AcceptButton makes Enter run
        /// BtnOK_Click, while Cancel closes through DialogResult and CancelButton without touching
        /// the work item.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EditLength));
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.rdoLength = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.lblCurrentLength = new Infragistics.Win.Misc.UltraLabel();
            this.lblCL = new Infragistics.Win.Misc.UltraLabel();
            this.cboRoundingType = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.chkIncludeMarkAndLabel = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ctrlModifyLength = new LenInFeetInchesSixteenth();
            this.ctrlNewLength = new LenInFeetInchesSixteenth();
            ((System.ComponentModel.ISupportInitialize)(this.rdoLength)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cboRoundingType)).BeginInit();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(184, 196);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 7;
            this.btnCancel.Text = "Cancel";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(103, 196);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 6;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // rdoLength
            // 
            this.rdoLength.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            valueListItem1.DataValue = "New";
            valueListItem1.DisplayText = "New Length";
            valueListItem2.DataValue = "PlusOrMinus";
            valueListItem2.DisplayText = "+/-Length";
            valueListItem3.DataValue = "Roundup";
            valueListItem3.DisplayText = "Round Up to";
            this.rdoLength.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.rdoLength.ItemSpacingVertical = 20;
            this.rdoLength.Location = new System.Drawing.Point(22, 48);
            this.rdoLength.Name = "rdoLength";
            this.rdoLength.Size = new System.Drawing.Size(96, 101);
            this.rdoLength.TabIndex = 1;
            this.rdoLength.TextChanged += new System.EventHandler(this.RdLength_TextChanged);
            // 
            // lblCurrentLength
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblCurrentLength.Appearance = appearance1;
            this.lblCurrentLength.Location = new System.Drawing.Point(108, 14);
            this.lblCurrentLength.Name = "lblCurrentLength";
            this.lblCurrentLength.Size = new System.Drawing.Size(100, 23);
            this.lblCurrentLength.TabIndex = 0;
            this.lblCurrentLength.Text = "(various)";
            // 
            // lblCL
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblCL.Appearance = appearance2;
            this.lblCL.Location = new System.Drawing.Point(14, 14);
            this.lblCL.Name = "lblCL";
            this.lblCL.Size = new System.Drawing.Size(100, 23);
            this.lblCL.TabIndex = 0;
            this.lblCL.Text = "Current Length :";
            // 
            // cboRoundingType
            // 
            this.cboRoundingType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cboRoundingType.Enabled = false;
            valueListItem4.DataValue = "EvenFoot";
            valueListItem4.DisplayText = "Even Foot";
            valueListItem5.DataValue = "WholeFoot";
            valueListItem5.DisplayText = "Whole Foot";
            this.cboRoundingType.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5});
            this.cboRoundingType.Location = new System.Drawing.Point(127, 123);
            this.cboRoundingType.Name = "cboRoundingType";
            this.cboRoundingType.Size = new System.Drawing.Size(132, 21);
            this.cboRoundingType.TabIndex = 4;
            // 
            // chkIncludeMarkAndLabel
            // 
            this.chkIncludeMarkAndLabel.Enabled = false;
            this.chkIncludeMarkAndLabel.Location = new System.Drawing.Point(127, 155);
            this.chkIncludeMarkAndLabel.Name = "chkIncludeMarkAndLabel";
            this.chkIncludeMarkAndLabel.Size = new System.Drawing.Size(142, 20);
            this.chkIncludeMarkAndLabel.TabIndex = 5;
            this.chkIncludeMarkAndLabel.Text = "Include PET Mark & X";
            // 
            // ctrlModifyLength
            // 
            this.ctrlModifyLength.Enabled = false;
            this.ctrlModifyLength.bribeLioWorkItem = null;
            this.ctrlModifyLength.Location = new System.Drawing.Point(125, 87);
            this.ctrlModifyLength.Name = "ctrlModifyLength";
            this.ctrlModifyLength.Size = new System.Drawing.Size(144, 24);
            this.ctrlModifyLength.TabIndex = 3;
            this.ctrlModifyLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("ctrlModifyLength.TypeFilterList")));
            // 
            // ctrlNewLength
            // 
            this.ctrlNewLength.Enabled = false;
            this.ctrlNewLength.bribeLioWorkItem = null;
            this.ctrlNewLength.Location = new System.Drawing.Point(125, 54);
            this.ctrlNewLength.Margin = new System.Windows.Forms.Padding(10);
            this.ctrlNewLength.Name = "ctrlNewLength";
            this.ctrlNewLength.Size = new System.Drawing.Size(144, 24);
            this.ctrlNewLength.TabIndex = 2;
            this.ctrlNewLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("ctrlNewLength.TypeFilterList")));
            // 
            // EditLength
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(270, 231);
            this.Controls.Add(this.chkIncludeMarkAndLabel);
            this.Controls.Add(this.cboRoundingType);
            this.Controls.Add(this.ctrlModifyLength);
            this.Controls.Add(this.ctrlNewLength);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.rdoLength);
            this.Controls.Add(this.lblCurrentLength);
            this.Controls.Add(this.lblCL);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EditLength";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Length";
            this.Load += new System.EventHandler(this.EditLength_Load);
            ((System.ComponentModel.ISupportInitialize)(this.rdoLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cboRoundingType)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
   
    }
}
