using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    partial class frmLabelDetailView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.ValueListItem valueListItem11 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem12 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem15 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();

            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab7 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab8 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmLabelDetailView));

            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelPrimaryLabel = new System.Windows.Forms.Panel();
            this.cbLengthFormatPrimary = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblMicrollamProduct = new Infragistics.Win.Misc.UltraLabel();
            this.txtPrimaryLabelFormat = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblProcessCutStation = new Infragistics.Win.Misc.UltraLabel();
            this.ckkbxPrintWorkOrderPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintSitePrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintProjectPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintPanelIDPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintLength = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintJobPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintCartNoPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintBundleNoPrimary = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel14 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel13 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();

            this.panelAlternateLabel = new System.Windows.Forms.Panel();
            this.txtAlternateLabelFormat = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ckbxPrintWorkOrderAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintSiteAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintProjectAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintPanelIDAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintLengthAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintJobAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintCartNoAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ckbxPrintBundleNoAlternate = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelPrefixes = new System.Windows.Forms.Panel();

            this.txtWorkOrderLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtSiteLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel7 = new Infragistics.Win.Misc.UltraLabel();
            this.txtProjectLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtPanelLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel20 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel15 = new Infragistics.Win.Misc.UltraLabel();
            this.txtLengthLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtJobLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtCartLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtBundleLabelPrefix = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel16 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel17 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel18 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel19 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();

            this.panelAbbreviations = new System.Windows.Forms.Panel();
            this.txtUnsortedAbb = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.txtExternalSortUnitsizeAbb = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtExternalSortBundleAbb = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtOrderedFloorAbb = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtPyramidAbb = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel12 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel21 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel22 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl1.SuspendLayout();
            this.panelPrimaryLabel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLengthFormatPrimary)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPrimaryLabelFormat)).BeginInit();

            this.ultraTabPageControl2.SuspendLayout();
            this.panelAlternateLabel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtAlternateLabelFormat)).BeginInit();

            this.ultraTabPageControl3.SuspendLayout();
            this.panelPrefixes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWorkOrderLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPanelLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLengthLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJobLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCartLabelPrefix)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBundleLabelPrefix)).BeginInit();
            ultraTabPageControl4.SuspendLayout();
            panelAbbreviations.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnsortedAbb)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExternalSortUnitsizeAbb)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExternalSortBundleAbb)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrderedFloorAbb)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPyramidAbb)).BeginInit();

            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();

            this.ultraTabControl1.SuspendLayout();

            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.panelPrimaryLabel);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(453, 278);
            // 
            // panelPrimaryLabel
            // 
            this.panelPrimaryLabel.BackColor = System.Drawing.Color.White;
            this.panelPrimaryLabel.Controls.Add(this.cbLengthFormatPrimary);
            this.panelPrimaryLabel.Controls.Add(this.lblMicrollamProduct);
            this.panelPrimaryLabel.Controls.Add(this.txtPrimaryLabelFormat);
            this.panelPrimaryLabel.Controls.Add(this.lblProcessCutStation);
            this.panelPrimaryLabel.Controls.Add(this.ckkbxPrintWorkOrderPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintSitePrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintProjectPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintPanelIDPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintLength);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintJobPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintCartNoPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ckbxPrintBundleNoPrimary);
            this.panelPrimaryLabel.Controls.Add(this.ultraLabel14);
            this.panelPrimaryLabel.Controls.Add(this.ultraLabel13);
            this.panelPrimaryLabel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelPrimaryLabel.Location = new System.Drawing.Point(0, 0);
            this.panelPrimaryLabel.Name = "panelPrimaryLabel";
            this.panelPrimaryLabel.Size = new System.Drawing.Size(453, 278);
            this.panelPrimaryLabel.TabIndex = 0;
            // 
            // cbLengthFormatPrimary
            // 
            this.cbLengthFormatPrimary.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem11.DataValue = "ImperialWithFractionalInches";
            valueListItem11.DisplayText = "Imperial With Fractional Inches";
            valueListItem12.DataValue = "ImperialWithDecimalInches";
            valueListItem12.DisplayText = "Imperial With Decimal Inches";
            valueListItem13.DataValue = "MetricMeters";
            valueListItem13.DisplayText = "Metric Meters";
            valueListItem14.DataValue = "MetricCentimeters";
            valueListItem14.DisplayText = "Metric Centimeters";
            valueListItem15.DataValue = "MetricMillimeters";
            valueListItem15.DisplayText = "Metric Millimeters";
            this.cbLengthFormatPrimary.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem11,
            valueListItem12,
            valueListItem13,
            valueListItem14,
            valueListItem15});
            this.cbLengthFormatPrimary.Location = new System.Drawing.Point(183, 177);
            this.cbLengthFormatPrimary.Margin = new System.Windows.Forms.Padding(5);
            this.cbLengthFormatPrimary.Name = "cbLengthFormatPrimary";
            this.cbLengthFormatPrimary.Size = new System.Drawing.Size(163, 21);
            this.cbLengthFormatPrimary.TabIndex = 23;
            // 
            // lblMicrollamProduct
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblMicrollamProduct.Appearance = appearance1;
            this.lblMicrollamProduct.Location = new System.Drawing.Point(37, 176);
            this.lblMicrollamProduct.Name = "lblMicrollamProduct";
            this.lblMicrollamProduct.Size = new System.Drawing.Size(120, 23);
            this.lblMicrollamProduct.TabIndex = 22;
            this.lblMicrollamProduct.Text = "Length Format";
            // 
            // txtPrimaryLabelFormat
            // 
            this.txtPrimaryLabelFormat.Location = new System.Drawing.Point(183, 148);
            this.txtPrimaryLabelFormat.Name = "txtPrimaryLabelFormat";
            this.txtPrimaryLabelFormat.Size = new System.Drawing.Size(254, 21);
            this.txtPrimaryLabelFormat.TabIndex = 21;
            // 
            // lblProcessCutStation
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblProcessCutStation.Appearance = appearance2;
            this.lblProcessCutStation.Location = new System.Drawing.Point(37, 147);
            this.lblProcessCutStation.Name = "lblProcessCutStation";
            this.lblProcessCutStation.Size = new System.Drawing.Size(120, 23);
            this.lblProcessCutStation.TabIndex = 20;
            this.lblProcessCutStation.Text = "Primary Label Format";
            // 
            // ckkbxPrintWorkOrderPrimary
            // 
            this.ckkbxPrintWorkOrderPrimary.Location = new System.Drawing.Point(203, 121);
            this.ckkbxPrintWorkOrderPrimary.Name = "ckkbxPrintWorkOrderPrimary";
            this.ckkbxPrintWorkOrderPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckkbxPrintWorkOrderPrimary.TabIndex = 14;
            this.ckkbxPrintWorkOrderPrimary.Text = "Print Work Order";
            // 
            // ckbxPrintSitePrimary
            // 
            this.ckbxPrintSitePrimary.Location = new System.Drawing.Point(203, 95);
            this.ckbxPrintSitePrimary.Name = "ckbxPrintSitePrimary";
            this.ckbxPrintSitePrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintSitePrimary.TabIndex = 15;
            this.ckbxPrintSitePrimary.Text = "Print Site";
            // 
            // ckbxPrintProjectPrimary
            // 
            this.ckbxPrintProjectPrimary.Location = new System.Drawing.Point(203, 69);
            this.ckbxPrintProjectPrimary.Name = "ckbxPrintProjectPrimary";
            this.ckbxPrintProjectPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintProjectPrimary.TabIndex = 12;
            this.ckbxPrintProjectPrimary.Text = "Print Project";
            // 
            // ckbxPrintPanelIDPrimary
            // 
            this.ckbxPrintPanelIDPrimary.Location = new System.Drawing.Point(203, 43);
            this.ckbxPrintPanelIDPrimary.Name = "ckbxPrintPanelIDPrimary";
            this.ckbxPrintPanelIDPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintPanelIDPrimary.TabIndex = 13;
            this.ckbxPrintPanelIDPrimary.Text = "Print Panel ID";
            // 
            // ckbxPrintLength
            // 
            this.ckbxPrintLength.Location = new System.Drawing.Point(37, 121);
            this.ckbxPrintLength.Name = "ckbxPrintLength";
            this.ckbxPrintLength.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintLength.TabIndex = 11;
            this.ckbxPrintLength.Text = "Print Length";
            // 
            // ckbxPrintJobPrimary
            // 
            this.ckbxPrintJobPrimary.Location = new System.Drawing.Point(37, 95);
            this.ckbxPrintJobPrimary.Name = "ckbxPrintJobPrimary";
            this.ckbxPrintJobPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintJobPrimary.TabIndex = 11;
            this.ckbxPrintJobPrimary.Text = "Print Job";
            // 
            // ckbxPrintCartNoPrimary
            // 
            this.ckbxPrintCartNoPrimary.Location = new System.Drawing.Point(37, 69);
            this.ckbxPrintCartNoPrimary.Name = "ckbxPrintCartNoPrimary";
            this.ckbxPrintCartNoPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintCartNoPrimary.TabIndex = 11;
            this.ckbxPrintCartNoPrimary.Text = "Print Cart Number";
            // 
            // ckbxPrintBundleNoPrimary
            // 
            this.ckbxPrintBundleNoPrimary.Location = new System.Drawing.Point(37, 43);
            this.ckbxPrintBundleNoPrimary.Name = "ckbxPrintBundleNoPrimary";
            this.ckbxPrintBundleNoPrimary.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintBundleNoPrimary.TabIndex = 11;
            this.ckbxPrintBundleNoPrimary.Text = "Print Bundle Number";
            // 
            // ultraLabel14
            // 
            appearance3.BackColor = System.Drawing.Color.Gray;
            appearance3.BackColor2 = System.Drawing.Color.Silver;
            appearance3.TextHAlignAsString = "Center";
            appearance3.TextVAlignAsString = "Middle";
            this.ultraLabel14.Appearance = appearance3;
            this.ultraLabel14.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel14.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel14.Location = new System.Drawing.Point(94, 26);
            this.ultraLabel14.Name = "ultraLabel14";
            this.ultraLabel14.Size = new System.Drawing.Size(343, 1);
            this.ultraLabel14.TabIndex = 10;
            this.ultraLabel14.Text = "ultraLabel1";
            // 
            // ultraLabel13
            // 
            appearance4.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.ultraLabel13.Appearance = appearance4;
            this.ultraLabel13.Location = new System.Drawing.Point(13, 14);
            this.ultraLabel13.Name = "ultraLabel13";
            this.ultraLabel13.Size = new System.Drawing.Size(75, 23);
            this.ultraLabel13.TabIndex = 9;
            this.ultraLabel13.Text = "Primary Label";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panelAlternateLabel);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(453, 278);
            // 
            // panelAlternateLabel
            // 
            this.panelAlternateLabel.BackColor = System.Drawing.Color.White;
            this.panelAlternateLabel.Controls.Add(this.txtAlternateLabelFormat);
            this.panelAlternateLabel.Controls.Add(this.ultraLabel1);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintWorkOrderAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintSiteAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintProjectAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintPanelIDAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintLengthAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintJobAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintCartNoAlternate);
            this.panelAlternateLabel.Controls.Add(this.ckbxPrintBundleNoAlternate);
            this.panelAlternateLabel.Controls.Add(this.ultraLabel2);
            this.panelAlternateLabel.Controls.Add(this.ultraLabel3);
            this.panelAlternateLabel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelAlternateLabel.Location = new System.Drawing.Point(0, 0);
            this.panelAlternateLabel.Name = "panelAlternateLabel";
            this.panelAlternateLabel.Size = new System.Drawing.Size(453, 278);
            this.panelAlternateLabel.TabIndex = 0;
            // 
            // txtAlternateLabelFormat
            // 
            this.txtAlternateLabelFormat.Location = new System.Drawing.Point(183, 148);
            this.txtAlternateLabelFormat.Name = "txtAlternateLabelFormat";
            this.txtAlternateLabelFormat.Size = new System.Drawing.Size(254, 21);
            this.txtAlternateLabelFormat.TabIndex = 33;
            // 
            // ultraLabel1
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.ultraLabel1.Appearance = appearance5;
            this.ultraLabel1.Location = new System.Drawing.Point(37, 147);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel1.TabIndex = 32;
            this.ultraLabel1.Text = "Alternate Label Format";
            // 
            // ckbxPrintWorkOrderAlternate
            // 
            this.ckbxPrintWorkOrderAlternate.Location = new System.Drawing.Point(203, 121);
            this.ckbxPrintWorkOrderAlternate.Name = "ckbxPrintWorkOrderAlternate";
            this.ckbxPrintWorkOrderAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintWorkOrderAlternate.TabIndex = 30;
            this.ckbxPrintWorkOrderAlternate.Text = "Print Work Order";
            // 
            // ckbxPrintSiteAlternate
            // 
            this.ckbxPrintSiteAlternate.Location = new System.Drawing.Point(203, 95);
            this.ckbxPrintSiteAlternate.Name = "ckbxPrintSiteAlternate";
            this.ckbxPrintSiteAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintSiteAlternate.TabIndex = 31;
            this.ckbxPrintSiteAlternate.Text = "Print Site";
            // 
            // ckbxPrintProjectAlternate
            // 
            this.ckbxPrintProjectAlternate.Location = new System.Drawing.Point(203, 69);
            this.ckbxPrintProjectAlternate.Name = "ckbxPrintProjectAlternate";
            this.ckbxPrintProjectAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintProjectAlternate.TabIndex = 28;
            this.ckbxPrintProjectAlternate.Text = "Print Project";
            // 
            // ckbxPrintPanelIDAlternate
            // 
            this.ckbxPrintPanelIDAlternate.Location = new System.Drawing.Point(203, 43);
            this.ckbxPrintPanelIDAlternate.Name = "ckbxPrintPanelIDAlternate";
            this.ckbxPrintPanelIDAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintPanelIDAlternate.TabIndex = 29;
            this.ckbxPrintPanelIDAlternate.Text = "Print Panel ID";
            // 
            // ckbxPrintLengthAlternate
            // 
            this.ckbxPrintLengthAlternate.Location = new System.Drawing.Point(37, 121);
            this.ckbxPrintLengthAlternate.Name = "ckbxPrintLengthAlternate";
            this.ckbxPrintLengthAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintLengthAlternate.TabIndex = 25;
            this.ckbxPrintLengthAlternate.Text = "Print Length";
            // 
            // ckbxPrintJobAlternate
            // 
            this.ckbxPrintJobAlternate.Location = new System.Drawing.Point(37, 95);
            this.ckbxPrintJobAlternate.Name = "ckbxPrintJobAlternate";
            this.ckbxPrintJobAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintJobAlternate.TabIndex = 24;
            this.ckbxPrintJobAlternate.Text = "Print Job";
            // 
            // ckbxPrintCartNoAlternate
            // 
            this.ckbxPrintCartNoAlternate.Location = new System.Drawing.Point(37, 69);
            this.ckbxPrintCartNoAlternate.Name = "ckbxPrintCartNoAlternate";
            this.ckbxPrintCartNoAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintCartNoAlternate.TabIndex = 27;
            this.ckbxPrintCartNoAlternate.Text = "Print Cart Number";
            // 
            // ckbxPrintBundleNoAlternate
            // 
            this.ckbxPrintBundleNoAlternate.Location = new System.Drawing.Point(37, 43);
            this.ckbxPrintBundleNoAlternate.Name = "ckbxPrintBundleNoAlternate";
            this.ckbxPrintBundleNoAlternate.Size = new System.Drawing.Size(178, 20);
            this.ckbxPrintBundleNoAlternate.TabIndex = 26;
            this.ckbxPrintBundleNoAlternate.Text = "Print Bundle Number";
            // 
            // ultraLabel2
            // 
            appearance6.BackColor = System.Drawing.Color.Gray;
            appearance6.BackColor2 = System.Drawing.Color.Silver;
            appearance6.TextHAlignAsString = "Center";
            appearance6.TextVAlignAsString = "Middle";
            this.ultraLabel2.Appearance = appearance6;
            this.ultraLabel2.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel2.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel2.Location = new System.Drawing.Point(94, 26);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(343, 1);
            this.ultraLabel2.TabIndex = 23;
            this.ultraLabel2.Text = "ultraLabel1";
            // 
            // ultraLabel3
            // 
            appearance7.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.ultraLabel3.Appearance = appearance7;
            this.ultraLabel3.Location = new System.Drawing.Point(13, 14);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(86, 23);
            this.ultraLabel3.TabIndex = 22;
            this.ultraLabel3.Text = "Alternate Label";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.panelPrefixes);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(453, 278);
            // 
            // panelPrefixes
            // 
            this.panelPrefixes.BackColor = System.Drawing.Color.White;
            this.panelPrefixes.Controls.Add(this.txtWorkOrderLabelPrefix);
            this.panelPrefixes.Controls.Add(this.txtSiteLabelPrefix);
            this.panelPrefixes.Controls.Add(this.ultraLabel6);
            this.panelPrefixes.Controls.Add(this.ultraLabel7);
            this.panelPrefixes.Controls.Add(this.txtProjectLabelPrefix);
            this.panelPrefixes.Controls.Add(this.txtPanelLabelPrefix);
            this.panelPrefixes.Controls.Add(this.ultraLabel20);
            this.panelPrefixes.Controls.Add(this.ultraLabel15);
            this.panelPrefixes.Controls.Add(this.txtLengthLabelPrefix);
            this.panelPrefixes.Controls.Add(this.txtJobLabelPrefix);
            this.panelPrefixes.Controls.Add(this.txtCartLabelPrefix);
            this.panelPrefixes.Controls.Add(this.txtBundleLabelPrefix);
            this.panelPrefixes.Controls.Add(this.ultraLabel16);
            this.panelPrefixes.Controls.Add(this.ultraLabel17);
            this.panelPrefixes.Controls.Add(this.ultraLabel18);
            this.panelPrefixes.Controls.Add(this.ultraLabel19);
            this.panelPrefixes.Controls.Add(this.ultraLabel4);
            this.panelPrefixes.Controls.Add(this.ultraLabel5);
            this.panelPrefixes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelPrefixes.Location = new System.Drawing.Point(0, 0);
            this.panelPrefixes.Name = "panelPrefixes";
            this.panelPrefixes.Size = new System.Drawing.Size(453, 278);
            this.panelPrefixes.TabIndex = 0;
            // 

            // txtWorkOrderLabelPrefix
            // 
            this.txtWorkOrderLabelPrefix.Location = new System.Drawing.Point(191, 245);
            this.txtWorkOrderLabelPrefix.Name = "txtWorkOrderLabelPrefix";
            this.txtWorkOrderLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtWorkOrderLabelPrefix.TabIndex = 65;
            // 
            // txtSiteLabelPrefix
            // 
            this.txtSiteLabelPrefix.Location = new System.Drawing.Point(191, 216);
            this.txtSiteLabelPrefix.Name = "txtSiteLabelPrefix";
            this.txtSiteLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtSiteLabelPrefix.TabIndex = 66;
            // 
            // ultraLabel6
            // 
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.ultraLabel6.Appearance = appearance8;
            this.ultraLabel6.Location = new System.Drawing.Point(33, 244);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel6.TabIndex = 63;
            this.ultraLabel6.Text = "Work Order Label";
            // 
            // ultraLabel7
            // 
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.ultraLabel7.Appearance = appearance9;
            this.ultraLabel7.Location = new System.Drawing.Point(33, 215);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel7.TabIndex = 64;
            this.ultraLabel7.Text = "Site Label";
            // 
            // txtProjectLabelPrefix
            // 
            this.txtProjectLabelPrefix.Location = new System.Drawing.Point(191, 187);
            this.txtProjectLabelPrefix.Name = "txtProjectLabelPrefix";
            this.txtProjectLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtProjectLabelPrefix.TabIndex = 61;
            // 
            // txtPanelLabelPrefix
            // 
            this.txtPanelLabelPrefix.Location = new System.Drawing.Point(191, 158);
            this.txtPanelLabelPrefix.Name = "txtPanelLabelPrefix";
            this.txtPanelLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtPanelLabelPrefix.TabIndex = 62;
            // 
            // ultraLabel20
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.ultraLabel20.Appearance = appearance10;
            this.ultraLabel20.Location = new System.Drawing.Point(33, 186);
            this.ultraLabel20.Name = "ultraLabel20";
            this.ultraLabel20.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel20.TabIndex = 59;
            this.ultraLabel20.Text = "Project Label";
            // 
            // ultraLabel15
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.ultraLabel15.Appearance = appearance11;
            this.ultraLabel15.Location = new System.Drawing.Point(33, 157);
            this.ultraLabel15.Name = "ultraLabel15";
            this.ultraLabel15.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel15.TabIndex = 60;
            this.ultraLabel15.Text = "Panel Label";
            // 
            // txtLengthLabelPrefix
            // 
            this.txtLengthLabelPrefix.Location = new System.Drawing.Point(191, 129);
            this.txtLengthLabelPrefix.Name = "txtLengthLabelPrefix";
            this.txtLengthLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtLengthLabelPrefix.TabIndex = 56;
            // 
            // txtJobLabelPrefix
            // 
            this.txtJobLabelPrefix.Location = new System.Drawing.Point(191, 100);
            this.txtJobLabelPrefix.Name = "txtJobLabelPrefix";
            this.txtJobLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtJobLabelPrefix.TabIndex = 57;
            // 
            // txtCartLabelPrefix
            // 
            this.txtCartLabelPrefix.Location = new System.Drawing.Point(191, 71);
            this.txtCartLabelPrefix.Name = "txtCartLabelPrefix";
            this.txtCartLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtCartLabelPrefix.TabIndex = 55;
            // 
            // txtBundleLabelPrefix
            // 
            this.txtBundleLabelPrefix.Location = new System.Drawing.Point(191, 42);
            this.txtBundleLabelPrefix.Name = "txtBundleLabelPrefix";
            this.txtBundleLabelPrefix.Size = new System.Drawing.Size(169, 21);
            this.txtBundleLabelPrefix.TabIndex = 58;
            // 
            // ultraLabel16
            // 
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.ultraLabel16.Appearance = appearance12;
            this.ultraLabel16.Location = new System.Drawing.Point(33, 128);
            this.ultraLabel16.Name = "ultraLabel16";
            this.ultraLabel16.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel16.TabIndex = 52;
            this.ultraLabel16.Text = "Length Label";
            // 
            // ultraLabel17
            // 
            appearance13.TextHAlignAsString = "Left";
            appearance13.TextVAlignAsString = "Middle";
            this.ultraLabel17.Appearance = appearance13;
            this.ultraLabel17.Location = new System.Drawing.Point(33, 99);
            this.ultraLabel17.Name = "ultraLabel17";
            this.ultraLabel17.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel17.TabIndex = 53;
            this.ultraLabel17.Text = "Job Label";
            // 
            // ultraLabel18
            // 
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.ultraLabel18.Appearance = appearance14;
            this.ultraLabel18.Location = new System.Drawing.Point(33, 70);
            this.ultraLabel18.Name = "ultraLabel18";
            this.ultraLabel18.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel18.TabIndex = 51;
            this.ultraLabel18.Text = "Cart Label";
            // 
            // ultraLabel19
            // 
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.ultraLabel19.Appearance = appearance15;
            this.ultraLabel19.Location = new System.Drawing.Point(33, 41);
            this.ultraLabel19.Name = "ultraLabel19";
            this.ultraLabel19.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel19.TabIndex = 54;
            this.ultraLabel19.Text = "Bundle Label";
            // 
            // ultraLabel4
            // 
            appearance16.BackColor = System.Drawing.Color.Gray;
            appearance16.BackColor2 = System.Drawing.Color.Silver;
            appearance16.TextHAlignAsString = "Center";
            appearance16.TextVAlignAsString = "Middle";
            this.ultraLabel4.Appearance = appearance16;
            this.ultraLabel4.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel4.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel4.Location = new System.Drawing.Point(65, 24);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(373, 1);
            this.ultraLabel4.TabIndex = 11;
            this.ultraLabel4.Text = "ultraLabel1";
            // 
            // ultraLabel5
            // 
            appearance17.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance17.TextHAlignAsString = "Left";
            appearance17.TextVAlignAsString = "Middle";
            this.ultraLabel5.Appearance = appearance17;
            this.ultraLabel5.Location = new System.Drawing.Point(13, 12);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel5.TabIndex = 10;
            this.ultraLabel5.Text = "Prefixes";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.panelAbbreviations);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(453, 278);
            // 
            // panelAbbreviations
            // 
            this.panelAbbreviations.BackColor = System.Drawing.Color.White;
            this.panelAbbreviations.Controls.Add(this.txtUnsortedAbb);
            this.panelAbbreviations.Controls.Add(this.ultraLabel8);
            this.panelAbbreviations.Controls.Add(this.txtExternalSortUnitsizeAbb);
            this.panelAbbreviations.Controls.Add(this.txtExternalSortBundleAbb);
            this.panelAbbreviations.Controls.Add(this.txtOrderedFloorAbb);
            this.panelAbbreviations.Controls.Add(this.txtPyramidAbb);
            this.panelAbbreviations.Controls.Add(this.ultraLabel9);
            this.panelAbbreviations.Controls.Add(this.ultraLabel10);
            this.panelAbbreviations.Controls.Add(this.ultraLabel11);
            this.panelAbbreviations.Controls.Add(this.ultraLabel12);
            this.panelAbbreviations.Controls.Add(this.ultraLabel21);
            this.panelAbbreviations.Controls.Add(this.ultraLabel22);
            this.panelAbbreviations.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelAbbreviations.Location = new System.Drawing.Point(0, 0);
            this.panelAbbreviations.Name = "panelAbbreviations";
            this.panelAbbreviations.Size = new System.Drawing.Size(453, 278);
            this.panelAbbreviations.TabIndex = 0;
            // 
            // txtUnsortedAbb
            // 
            this.txtUnsortedAbb.Location = new System.Drawing.Point(191, 158);
            this.txtUnsortedAbb.Name = "txtUnsortedAbb";
            this.txtUnsortedAbb.Size = new System.Drawing.Size(169, 21);
            this.txtUnsortedAbb.TabIndex = 74;
            // 
            // ultraLabel8
            // 
            appearance18.TextHAlignAsString = "Left";
            appearance18.TextVAlignAsString = "Middle";
            this.ultraLabel8.Appearance = appearance18;
            this.ultraLabel8.Location = new System.Drawing.Point(33, 157);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel8.TabIndex = 73;
            this.ultraLabel8.Text = "Unsorted";
            // 
            // txtExternalSortUnitsizeAbb
            // 
            this.txtExternalSortUnitsizeAbb.Location = new System.Drawing.Point(191, 129);
            this.txtExternalSortUnitsizeAbb.Name = "txtExternalSortUnitsizeAbb";
            this.txtExternalSortUnitsizeAbb.Size = new System.Drawing.Size(169, 21);
            this.txtExternalSortUnitsizeAbb.TabIndex = 70;
            // 
            // txtExternalSortBundleAbb
            // 
            this.txtExternalSortBundleAbb.Location = new System.Drawing.Point(191, 100);
            this.txtExternalSortBundleAbb.Name = "txtExternalSortBundleAbb";
            this.txtExternalSortBundleAbb.Size = new System.Drawing.Size(169, 21);
            this.txtExternalSortBundleAbb.TabIndex = 71;
            // 
            // txtOrderedFloorAbb
            // 
            this.txtOrderedFloorAbb.Location = new System.Drawing.Point(191, 71);
            this.txtOrderedFloorAbb.Name = "txtOrderedFloorAbb";
            this.txtOrderedFloorAbb.Size = new System.Drawing.Size(169, 21);
            this.txtOrderedFloorAbb.TabIndex = 69;
            // 
            // txtPyramidAbb
            // 
            this.txtPyramidAbb.Location = new System.Drawing.Point(191, 42);
            this.txtPyramidAbb.Name = "txtPyramidAbb";
            this.txtPyramidAbb.Size = new System.Drawing.Size(169, 21);
            this.txtPyramidAbb.TabIndex = 72;
            // 
            // ultraLabel9
            // 
            appearance19.TextHAlignAsString = "Left";
            appearance19.TextVAlignAsString = "Middle";
            this.ultraLabel9.Appearance = appearance19;
            this.ultraLabel9.Location = new System.Drawing.Point(33, 128);
            this.ultraLabel9.Name = "ultraLabel9";
            this.ultraLabel9.Size = new System.Drawing.Size(152, 23);
            this.ultraLabel9.TabIndex = 66;
            this.ultraLabel9.Text = "External Sort By Unitsize";
            // 
            // ultraLabel10
            // 
            appearance20.TextHAlignAsString = "Left";
            appearance20.TextVAlignAsString = "Middle";
            this.ultraLabel10.Appearance = appearance20;
            this.ultraLabel10.Location = new System.Drawing.Point(33, 99);
            this.ultraLabel10.Name = "ultraLabel10";
            this.ultraLabel10.Size = new System.Drawing.Size(152, 23);
            this.ultraLabel10.TabIndex = 67;
            this.ultraLabel10.Text = "External Sort By Bundle";
            // 
            // ultraLabel11
            // 
            appearance21.TextHAlignAsString = "Left";
            appearance21.TextVAlignAsString = "Middle";
            this.ultraLabel11.Appearance = appearance21;
            this.ultraLabel11.Location = new System.Drawing.Point(33, 70);
            this.ultraLabel11.Name = "ultraLabel11";
            this.ultraLabel11.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel11.TabIndex = 65;
            this.ultraLabel11.Text = "Ordered Floor Panels";
            // 
            // ultraLabel12
            // 
            appearance22.TextHAlignAsString = "Left";
            appearance22.TextVAlignAsString = "Middle";
            this.ultraLabel12.Appearance = appearance22;
            this.ultraLabel12.Location = new System.Drawing.Point(33, 41);
            this.ultraLabel12.Name = "ultraLabel12";
            this.ultraLabel12.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel12.TabIndex = 68;
            this.ultraLabel12.Text = "Pyramid";
            // 
            // ultraLabel21
            // 
            appearance23.BackColor = System.Drawing.Color.Gray;
            appearance23.BackColor2 = System.Drawing.Color.Silver;
            appearance23.TextHAlignAsString = "Center";
            appearance23.TextVAlignAsString = "Middle";
            this.ultraLabel21.Appearance = appearance23;
            this.ultraLabel21.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel21.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel21.Location = new System.Drawing.Point(136, 24);
            this.ultraLabel21.Name = "ultraLabel21";
            this.ultraLabel21.Size = new System.Drawing.Size(303, 1);
            this.ultraLabel21.TabIndex = 64;
            this.ultraLabel21.Text = "ultraLabel1";
            // 
            // ultraLabel22
            // 
            appearance24.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance24.TextHAlignAsString = "Left";
            appearance24.TextVAlignAsString = "Middle";
            this.ultraLabel22.Appearance = appearance24;
            this.ultraLabel22.Location = new System.Drawing.Point(13, 12);
            this.ultraLabel22.Name = "ultraLabel22";
            this.ultraLabel22.Size = new System.Drawing.Size(117, 23);
            this.ultraLabel22.TabIndex = 63;
            this.ultraLabel22.Text = "Outfeed Abbreviations";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl3);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl4);
            this.ultraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraTabControl1.Location = new System.Drawing.Point(10, 10);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(457, 304);
            this.ultraTabControl1.TabIndex = 0;
            this.ultraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed;
            ultraTab5.Key = "PrimaryLabel";
            ultraTab5.TabPage = this.ultraTabPageControl1;
            ultraTab5.Text = "Primary Label";
            ultraTab6.Key = "AlternatLabel";
            ultraTab6.TabPage = ultraTabPageControl2;
            ultraTab6.Text = "Alternate Label";
            ultraTab7.Key = "Prefixes";
            ultraTab7.TabPage = ultraTabPageControl3;
            ultraTab7.Text = "Prefixes";
            ultraTab8.Key = "Abbreviations";
            ultraTab8.TabPage = ultraTabPageControl4;
            ultraTab8.Text = "Abbreviations";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab5,
            ultraTab6,
            ultraTab7,
            ultraTab8});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(453, 278);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(389, 316);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 1;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(296, 317);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 1;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmLabelDetailView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(477, 344);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.ultraTabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmLabelDetailView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 30);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Label Detail";
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panelPrimaryLabel.ResumeLayout(false);
            this.panelPrimaryLabel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbLengthFormatPrimary)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPrimaryLabelFormat)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panelAlternateLabel.ResumeLayout(false);
            this.panelAlternateLabel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtAlternateLabelFormat)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            this.panelPrefixes.ResumeLayout(false);
            this.panelPrefixes.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtWorkOrderLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSiteLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtProjectLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPanelLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLengthLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJobLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtCartLabelPrefix)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBundleLabelPrefix)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            this.panelAbbreviations.ResumeLayout(false);
            this.panelAbbreviations.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtUnsortedAbb)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExternalSortUnitsizeAbb)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExternalSortBundleAbb)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtOrderedFloorAbb)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtPyramidAbb)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private System.Windows.Forms.Panel panelPrimaryLabel;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        [ConfigKey("LabelPrintBundle")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintBundleNoPrimary;
        private Infragistics.Win.Misc.UltraLabel ultraLabel14;
        private Infragistics.Win.Misc.UltraLabel ultraLabel13;
        [ConfigKey("LabelPrintLength")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintLength;
        [ConfigKey("LabelPrintJob")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintJobPrimary;
        [ConfigKey("LabelPrintCartNumber")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintCartNoPrimary;
        [ConfigKey("LabelPrintWO")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckkbxPrintWorkOrderPrimary;
        [ConfigKey("LabelPrintSite")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintSitePrimary;
        [ConfigKey("LabelPrintProject")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintProjectPrimary;
        [ConfigKey("LabelPrintPanelID")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintPanelIDPrimary;
        [ConfigKey("LabelingOrder")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPrimaryLabelFormat;
        private Infragistics.Win.Misc.UltraLabel lblProcessCutStation;
        [ConfigKey("LabelPrintLengthUnits")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLengthFormatPrimary;
        private Infragistics.Win.Misc.UltraLabel lblMicrollamProduct;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        private System.Windows.Forms.Panel panelAlternateLabel;
        [ConfigKey("UserLabelAltLabel")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAlternateLabelFormat;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        [ConfigKey("AltLabelPrintWO")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintWorkOrderAlternate;
        [ConfigKey("AltLabelPrintSite")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintSiteAlternate;
        [ConfigKey("AltLabelPrintProject")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintProjectAlternate;
        [ConfigKey("AltLabelPrintPanelID")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintPanelIDAlternate;
        [ConfigKey("AltLabelPrintLength")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintLengthAlternate;
        [ConfigKey("AltLabelPrintJob")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintJobAlternate;
        [ConfigKey("AltLabelPrintCartNumber")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintCartNoAlternate;
        [ConfigKey("AltLabelPrintBundle")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxPrintBundleNoAlternate;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private System.Windows.Forms.Panel panelPrefixes;
        private System.Windows.Forms.Panel panelAbbreviations;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        [ConfigKey("LabelWOPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtWorkOrderLabelPrefix;
        [ConfigKey("LabelSitePrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSiteLabelPrefix;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel7;
        [ConfigKey("LabelProjectPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProjectLabelPrefix;
        [ConfigKey("LabelPanelPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPanelLabelPrefix;
        private Infragistics.Win.Misc.UltraLabel ultraLabel20;
        private Infragistics.Win.Misc.UltraLabel ultraLabel15;
        [ConfigKey("LabelLengthPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtLengthLabelPrefix;
        [ConfigKey("LabelJobPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtJobLabelPrefix;
        [ConfigKey("LabelCartPrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtCartLabelPrefix;
        [ConfigKey("LabelBundlePrefix")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBundleLabelPrefix;
        private Infragistics.Win.Misc.UltraLabel ultraLabel16;
        private Infragistics.Win.Misc.UltraLabel ultraLabel17;
        private Infragistics.Win.Misc.UltraLabel ultraLabel18;
        private Infragistics.Win.Misc.UltraLabel ultraLabel19;
        [ConfigKey("OutfeedOptmizationAbbrevNone")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtUnsortedAbb;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        [ConfigKey("OutfeedOptmizationAbbrevExternalSortByUnitsize")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtExternalSortUnitsizeAbb;
        [ConfigKey("OutfeedOptmizationAbbrevExternalSortByBundle")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtExternalSortBundleAbb;
        [ConfigKey("OutfeedOptmizationAbbrevPanelsInBundle")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtOrderedFloorAbb;
        [ConfigKey("OutfeedOptmizationAbbrevPyramidByUnitsize")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtPyramidAbb;
        private Infragistics.Win.Misc.UltraLabel ultraLabel9;
        private Infragistics.Win.Misc.UltraLabel ultraLabel10;
        private Infragistics.Win.Misc.UltraLabel ultraLabel11;
        private Infragistics.Win.Misc.UltraLabel ultraLabel12;
        private Infragistics.Win.Misc.UltraLabel ultraLabel21;
        private Infragistics.Win.Misc.UltraLabel ultraLabel22;
    }

}
