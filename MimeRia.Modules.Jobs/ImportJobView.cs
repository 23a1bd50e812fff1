/*
 * Shows a dialog with job properties above a material grid whose cells are all disabled, and
 * reports the user's choice to subscribers through OnImportOK. OK rejects an empty job name with a
 * message box. Otherwise it raises the event with true and closes only if ValidationSuccess is
 * still true after the handlers return. Cancel raises the event with false and closes.
 * ButtonClicked keeps the name of the last button pressed so callers can read it after the dialog
 * ends.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.Helper;
using Microsoft.Practices.CompositeUI.SmartParts;

namespace MimeRia.Modules.Jobs
{
  	/// <summary>
  	/// Marked as a SmartPart so the Composite UI Application Block can host it as a view.
  	/// </summary>
  	[SmartPart]
    public class ImportJobView : bribeLioViewBase
    {
        /// <summary>
        /// Starts true, so the dialog closes after OK unless a listener clears it; nothing here
        /// resets it, so a false left by an earlier attempt keeps later OKs open.
        /// </summary>
        private bool validationSuccess = true;
        /// <summary>
        /// Stays empty until a button is clicked, so closing the form from its title bar leaves it
        /// empty and raises no event.
        /// </summary>
        private string buttonClicked = string.Empty;

        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Panel panel1;
        private UltraGroupBox gpBx;
        private JobProperties jobProperties1;
        private UltraButton btnCancel;
        private UltraButton btnOK;
        /// <summary>
        /// A public field, so code outside the class can bind the material list to it and read its
        /// rows.
        /// </summary>
        public UltraGrid ultraGrid1;

        public event ImportOK OnImportOK;

        /// <summary>
        /// Replacing this does not move the control on the form; OK reads the name from the
        /// replacement.
        /// </summary>
        public JobProperties JobProperty
        {
            get { return jobProperties1; }
            set { jobProperties1 = value; }
        }

        public string ButtonClicked
        {
            get { return buttonClicked; }
            set { buttonClicked = value; }
        }

        public bool ValidationSuccess
        {
            get { return validationSuccess; }
            set { validationSuccess = value; }
        }

        public ImportJobView()
        {
            InitializeComponent();
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // Set before validation, so it reads "Ok" even when the empty-name message stops the
            // import.
            ButtonClicked = "Ok";
            // Only an exactly empty name is rejected; a name of spaces passes and goes on to the
            // listener.
            if (JobProperty.TxtJobName.Text.Equals("")) 
            {
                bribeLioWorkItem wi = bribeLioUtility.GetiLevelWorkItem();
                wi.MessageBoxService.ShowDialogForMessageId("NameEmpty", "Job", MimeRia.Infrastructure.Interface.Constants.DisplayOption.OK, "Import Job");
            }
            else 
            {
                // Handlers are invoked synchronously and may set ValidationSuccess to false to
                // keep the dialog open; with no subscriber this call throws.
                OnImportOK(true);
                if (ValidationSuccess)
                    this.Close();
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            ButtonClicked = "Cancel";
            // The listener is told false and the dialog closes whatever the listener does, unlike
            // OK.
            OnImportOK(false);
            this.Close();
        }
        
        /// <summary>
        /// Clears ReadOnly on each editable JobProperties field; a field added there stays locked
        /// unless listed here.
        /// </summary>
        public void EnableJobProperties() 
        {
            this.JobProperty.CBxJobType.ReadOnly = false;
            this.JobProperty.CBxOutfeedOpt.ReadOnly = false;
            this.JobProperty.CBxStatus.ReadOnly = false;
            this.JobProperty.TxtJobName.ReadOnly = false;
            this.JobProperty.TxtJobNo.ReadOnly = false;
            this.JobProperty.TxtNotes.ReadOnly = false;
            this.JobProperty.ShipmentDateEditor.ReadOnly = false;
            this.JobProperty.CBxJobGroup.ReadOnly = false;
            this.JobProperty.CBxJobLocation.ReadOnly = false;
                                                        
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The plotLabel column is created with an ascending sort indicator, so rows first appear
        /// ordered by plot label. Header clicks then allow sorting on several columns. Five
        /// columns, including IsCuttable, IsBlocking and productID, are hidden. The TypeFilterList
        /// and the icon are read from the resource set keyed by typeof(ImportJobView), so renaming
        /// the class without its resources breaks those lookups.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance gridAppearance = new Infragistics.Win.Appearance();
            UltraGridBand band0 = new UltraGridBand("Band 0", -1);
            UltraGridColumn colProductDescription = new UltraGridColumn("productDescription");
            Infragistics.Win.Appearance productHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colPlotLabel = new UltraGridColumn("plotLabel", -1, null, 0, SortIndicator.Ascending, false);
            Infragistics.Win.Appearance plotLabelHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colProductQuantity = new UltraGridColumn("productQuantity");
            Infragistics.Win.Appearance quantityHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colLengthDescription = new UltraGridColumn("lengthDescription");
            Infragistics.Win.Appearance lengthHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colPlanLevel = new UltraGridColumn("planLevel");
            Infragistics.Win.Appearance planLevelHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colIsCuttable = new UltraGridColumn("IsCuttable");
            Infragistics.Win.Appearance cuttableHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colIsBlocking = new UltraGridColumn("IsBlocking");
            Infragistics.Win.Appearance blockingHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colProductID = new UltraGridColumn("productID", 0);
            Infragistics.Win.Appearance productIDHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colUnitOfMeasurement = new UltraGridColumn("unitOfMeasurement", 1);
            Infragistics.Win.Appearance uomHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn colDecimalLength = new UltraGridColumn("decimalLength", 2);
            Infragistics.Win.Appearance decimalLengthHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance bandLabelAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance promptAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance activeCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance activeRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cardAreaAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance headerAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance rowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance selectedCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance selectedRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance templateAddRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupBoxHeaderAppearance = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ImportJobView));
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnCancel = new UltraButton();
            this.btnOK = new UltraButton();
            this.ultraGrid1 = new UltraGrid();
            this.gpBx = new UltraGroupBox();
            this.jobProperties1 = new JobProperties();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gpBx)).BeginInit();
            this.gpBx.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.btnCancel);
            this.panel1.Controls.Add(this.btnOK);
            this.panel1.Controls.Add(this.ultraGrid1);
            this.panel1.Controls.Add(this.gpBx);
            this.panel1.Dock = DockStyle.Fill;
            this.panel1.Location = new Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new Padding(10);
            this.panel1.Size = new Size(764, 588);
            this.panel1.TabIndex = 0;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = DialogResult.Cancel;
            this.btnCancel.Location = new Point(675, 554);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new Size(75, 23);
            this.btnCancel.TabIndex = 4;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new Point(594, 554);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new Size(75, 23);
            this.btnOK.TabIndex = 4;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new EventHandler(this.btnOK_Click);
            // 
            // ultraGrid1
            // 
            gridAppearance.BackColor = SystemColors.Window;
            gridAppearance.BorderColor = SystemColors.InactiveCaption;
            this.ultraGrid1.DisplayLayout.Appearance = gridAppearance;
            this.ultraGrid1.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns;
            colProductDescription.CellActivation = Activation.Disabled;
            productHeaderAppearance.TextTrimming = TextTrimming.Word;
            colProductDescription.Header.Appearance = productHeaderAppearance;
            colProductDescription.Header.Caption = "Product";
            colProductDescription.Header.VisiblePosition = 0;
            colProductDescription.Width = 90;
            colPlotLabel.CellActivation = Activation.Disabled;
            plotLabelHeaderAppearance.TextTrimming = TextTrimming.Word;
            colPlotLabel.Header.Appearance = plotLabelHeaderAppearance;
            colPlotLabel.Header.Caption = "Plot Label";
            colPlotLabel.Header.VisiblePosition = 1;
            colPlotLabel.Width = 204;
            colProductQuantity.CellActivation = Activation.Disabled;
            quantityHeaderAppearance.TextTrimming = TextTrimming.Word;
            colProductQuantity.Header.Appearance = quantityHeaderAppearance;
            colProductQuantity.Header.Caption = "Qty";
            colProductQuantity.Header.VisiblePosition = 2;
            colProductQuantity.Width = 150;
            colLengthDescription.CellActivation = Activation.Disabled;
            lengthHeaderAppearance.TextTrimming = TextTrimming.Word;
            colLengthDescription.Header.Appearance = lengthHeaderAppearance;
            colLengthDescription.Header.Caption = "Length";
            colLengthDescription.Header.VisiblePosition = 3;
            colLengthDescription.Width = 146;
            colPlanLevel.CellActivation = Activation.Disabled;
            planLevelHeaderAppearance.TextTrimming = TextTrimming.Word;
            colPlanLevel.Header.Appearance = planLevelHeaderAppearance;
            colPlanLevel.Header.Caption = "Plan Level";
            colPlanLevel.Header.VisiblePosition = 4;
            colPlanLevel.Width = 146;
            colIsCuttable.CellActivation = Activation.Disabled;
            cuttableHeaderAppearance.TextTrimming = TextTrimming.Word;
            colIsCuttable.Header.Appearance = cuttableHeaderAppearance;
            colIsCuttable.Header.Caption = "Cuttable?";
            colIsCuttable.Header.VisiblePosition = 5;
            colIsCuttable.Hidden = true;
            colIsCuttable.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
            colIsCuttable.Width = 105;
            colIsBlocking.CellActivation = Activation.Disabled;
            blockingHeaderAppearance.TextTrimming = TextTrimming.Word;
            colIsBlocking.Header.Appearance = blockingHeaderAppearance;
            colIsBlocking.Header.Caption = "Blocking?";
            colIsBlocking.Header.VisiblePosition = 6;
            colIsBlocking.Hidden = true;
            colIsBlocking.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
            colIsBlocking.Width = 105;
            colProductID.CellActivation = Activation.Disabled;
            productIDHeaderAppearance.TextTrimming = TextTrimming.Word;
            colProductID.Header.Appearance = productIDHeaderAppearance;
            colProductID.Header.VisiblePosition = 7;
            colProductID.Hidden = true;
            colProductID.Width = 100;
            colUnitOfMeasurement.CellActivation = Activation.Disabled;
            uomHeaderAppearance.TextTrimming = TextTrimming.Word;
            colUnitOfMeasurement.Header.Appearance = uomHeaderAppearance;
            colUnitOfMeasurement.Header.Caption = "UOMtt";
            colUnitOfMeasurement.Header.VisiblePosition = 8;
            colUnitOfMeasurement.Hidden = true;
            colUnitOfMeasurement.Width = 100;
            colDecimalLength.CellActivation = Activation.Disabled;
            decimalLengthHeaderAppearance.TextTrimming = TextTrimming.Word;
            colDecimalLength.Header.Appearance = decimalLengthHeaderAppearance;
            colDecimalLength.Header.VisiblePosition = 9;
            colDecimalLength.Hidden = true;
            colDecimalLength.Width = 100;
            band0.Columns.AddRange(new object[] {
                colProductDescription,
                colPlotLabel,
                colProductQuantity,
                colLengthDescription,
                colPlanLevel,
                colIsCuttable,
                colIsBlocking,
                colProductID,
                colUnitOfMeasurement,
                colDecimalLength});
            this.ultraGrid1.DisplayLayout.BandsSerializer.Add(band0);
            this.ultraGrid1.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.CaptionVisible = DefaultableBoolean.True;
            groupByBoxAppearance.BackColor = SystemColors.ActiveBorder;
            groupByBoxAppearance.BackColor2 = SystemColors.ControlDark;
            groupByBoxAppearance.BackGradientStyle = GradientStyle.Vertical;
            groupByBoxAppearance.BorderColor = SystemColors.Window;
            this.ultraGrid1.DisplayLayout.GroupByBox.Appearance = groupByBoxAppearance;
            bandLabelAppearance.ForeColor = SystemColors.GrayText;
            this.ultraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = bandLabelAppearance;
            this.ultraGrid1.DisplayLayout.GroupByBox.BorderStyle = UIElementBorderStyle.Solid;
            this.ultraGrid1.DisplayLayout.GroupByBox.Hidden = true;
            promptAppearance.BackColor = SystemColors.ControlLightLight;
            promptAppearance.BackColor2 = SystemColors.Control;
            promptAppearance.BackGradientStyle = GradientStyle.Horizontal;
            promptAppearance.ForeColor = SystemColors.GrayText;
            this.ultraGrid1.DisplayLayout.GroupByBox.PromptAppearance = promptAppearance;
            this.ultraGrid1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid1.DisplayLayout.MaxRowScrollRegions = 1;
            activeCellAppearance.BackColor = SystemColors.ButtonFace;
            activeCellAppearance.ForeColor = SystemColors.ControlText;
            this.ultraGrid1.DisplayLayout.Override.ActiveCellAppearance = activeCellAppearance;
            activeRowAppearance.BackColor = SystemColors.ButtonFace;
            activeRowAppearance.ForeColor = SystemColors.ControlText;
            this.ultraGrid1.DisplayLayout.Override.ActiveRowAppearance = activeRowAppearance;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.Dotted;
            this.ultraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.Dotted;
            cardAreaAppearance.BackColor = SystemColors.Window;
            this.ultraGrid1.DisplayLayout.Override.CardAreaAppearance = cardAreaAppearance;
            cellAppearance.BorderColor = Color.Silver;
            cellAppearance.TextTrimming = TextTrimming.Word;
            this.ultraGrid1.DisplayLayout.Override.CellAppearance = cellAppearance;
            this.ultraGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.CellSelect;
            this.ultraGrid1.DisplayLayout.Override.CellPadding = 0;
            groupByRowAppearance.BackColor = SystemColors.Control;
            groupByRowAppearance.BackColor2 = SystemColors.ControlDark;
            groupByRowAppearance.BackGradientAlignment = GradientAlignment.Element;
            groupByRowAppearance.BackGradientStyle = GradientStyle.Horizontal;
            groupByRowAppearance.BorderColor = SystemColors.Window;
            this.ultraGrid1.DisplayLayout.Override.GroupByRowAppearance = groupByRowAppearance;
            headerAppearance.TextHAlignAsString = "Left";
            this.ultraGrid1.DisplayLayout.Override.HeaderAppearance = headerAppearance;
            this.ultraGrid1.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti;
            this.ultraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            rowAppearance.BackColor = SystemColors.Window;
            rowAppearance.BorderColor = Color.Silver;
            this.ultraGrid1.DisplayLayout.Override.RowAppearance = rowAppearance;
            this.ultraGrid1.DisplayLayout.Override.RowSelectors = DefaultableBoolean.False;
            selectedCellAppearance.BackColor = SystemColors.ButtonFace;
            selectedCellAppearance.ForeColor = SystemColors.ControlText;
            this.ultraGrid1.DisplayLayout.Override.SelectedCellAppearance = selectedCellAppearance;
            selectedRowAppearance.BackColor = SystemColors.ButtonFace;
            selectedRowAppearance.ForeColor = SystemColors.ControlText;
            this.ultraGrid1.DisplayLayout.Override.SelectedRowAppearance = selectedRowAppearance;
            templateAddRowAppearance.BackColor = SystemColors.ControlLight;
            this.ultraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = templateAddRowAppearance;
            this.ultraGrid1.DisplayLayout.ScrollBounds = ScrollBounds.ScrollToFill;
            this.ultraGrid1.DisplayLayout.ScrollStyle = ScrollStyle.Immediate;
            this.ultraGrid1.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy;
            this.ultraGrid1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.ultraGrid1.Location = new Point(12, 243);
            this.ultraGrid1.Name = "ultraGrid1";
            this.ultraGrid1.Size = new Size(738, 296);
            this.ultraGrid1.TabIndex = 3;
            this.ultraGrid1.Text = "Material List";
            // 
            // gpBx
            // 
            this.gpBx.Controls.Add(this.jobProperties1);
            groupBoxHeaderAppearance.ForeColor = Color.Black;
            this.gpBx.HeaderAppearance = groupBoxHeaderAppearance;
            this.gpBx.Location = new Point(12, 12);
            this.gpBx.Name = "gpBx";
            this.gpBx.Size = new Size(738, 224);
            this.gpBx.TabIndex = 2;
            this.gpBx.Text = "Properties";
            // 
            // jobProperties1
            // 
            this.jobProperties1.BackColor = Color.Transparent;
            this.jobProperties1.Location = new Point(8, 19);
            this.jobProperties1.Name = "jobProperties1";
            this.jobProperties1.Padding = new Padding(15);
            this.jobProperties1.Size = new Size(724, 187);
            this.jobProperties1.TabIndex = 1;
            this.jobProperties1.TypeFilterList = ((ArrayList)(resources.GetObject("jobProperties1.TypeFilterList")));
            // 
            // ImportJobView
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(764, 588);
            this.Controls.Add(this.panel1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "ImportJobView";
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Import Job";
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gpBx)).EndInit();
            this.gpBx.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
