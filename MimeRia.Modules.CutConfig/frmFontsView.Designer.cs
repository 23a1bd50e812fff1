using CutConfigInterface = MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    partial class frmFontsView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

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
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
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
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance46 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance47 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance48 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmFontsView));
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelVariableWidthCharacter = new System.Windows.Forms.Panel();
            this.txtExtraWideVariable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtWideVariable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtMediumVariable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtNarrowVariable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtExtraNarrowVariable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.lblRawLocationCut = new Infragistics.Win.Misc.UltraLabel();
            this.lblDestinationInventoryCut = new Infragistics.Win.Misc.UltraLabel();
            this.lblSourceInventoryCut = new Infragistics.Win.Misc.UltraLabel();
            this.lblProcessCutStation = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.cbDefaultCharacterWidth = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblDefaultSort = new Infragistics.Win.Misc.UltraLabel();
            this.ckbxVariableWidthCharacters = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraLabel14 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel13 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelSmallFonts = new System.Windows.Forms.Panel();
            this.spnVerticalWidthSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalWidthSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMarkWidthSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnVerticalHeightSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalHeightSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnWideSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnNarrowSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMediumSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraWideSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraNarrowSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnCharacterSpacingSM = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtSawOutputSmall = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel20 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel15 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel16 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel17 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel18 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel19 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel12 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel11 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel7 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel8 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel9 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel10 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelLargeFonts = new System.Windows.Forms.Panel();
            this.spnVerticalWidthLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalWidthLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMarkWidthLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnVerticalHeightLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalHeightLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnWideLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnNarrowLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMediumLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraWideLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraNarrowLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnCharacterSpacingLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtSawOutputLarge = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel21 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel22 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel23 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel24 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel25 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel26 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel27 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel28 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel29 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel30 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel31 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel32 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel33 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel34 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel35 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelExtraLargeFonts = new System.Windows.Forms.Panel();
            this.spnVerticalWidthXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalWidthXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMarkWidthXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnVerticalHeightXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnHorizontalHeightXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnWideXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnNarrowXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMediumXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraWideXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnExtraNarrowXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnCharacterSpacingXLG = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtSawOutputExtraLarge = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel36 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel37 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel38 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel39 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel40 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel41 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel42 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel43 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel44 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel45 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel46 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel47 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel48 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel49 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel50 = new Infragistics.Win.Misc.UltraLabel();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.ultraTabPageControl1.SuspendLayout();
            this.panelVariableWidthCharacter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtExtraWideVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtWideVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMediumVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNarrowVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExtraNarrowVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultCharacterWidth)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            this.panelSmallFonts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingSM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputSmall)).BeginInit();
            this.ultraTabPageControl3.SuspendLayout();
            this.panelLargeFonts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputLarge)).BeginInit();
            this.ultraTabPageControl4.SuspendLayout();
            this.panelExtraLargeFonts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingXLG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputExtraLarge)).BeginInit();
            this.SuspendLayout();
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
            this.ultraTabControl1.Size = new System.Drawing.Size(469, 454);
            this.ultraTabControl1.TabIndex = 2;
            ultraTab1.Key = "VariableWidthCharacters";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Variable Width Characters";
            ultraTab2.Key = "SmallFonts";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Small Fonts";
            ultraTab3.Key = "LargeFonts";
            ultraTab3.TabPage = this.ultraTabPageControl3;
            ultraTab3.Text = "Large Fonts";
            ultraTab4.Key = "ExtraLargeFonts";
            ultraTab4.TabPage = this.ultraTabPageControl4;
            ultraTab4.Text = "Extra-Large Fonts";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4});
            this.ultraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowSizeToFit;
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(465, 428);
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.panelVariableWidthCharacter);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(465, 428);
            // 
            // panelVariableWidthCharacter
            // 
            this.panelVariableWidthCharacter.BackColor = System.Drawing.Color.White;
            this.panelVariableWidthCharacter.Controls.Add(this.txtExtraWideVariable);
            this.panelVariableWidthCharacter.Controls.Add(this.txtWideVariable);
            this.panelVariableWidthCharacter.Controls.Add(this.txtMediumVariable);
            this.panelVariableWidthCharacter.Controls.Add(this.txtNarrowVariable);
            this.panelVariableWidthCharacter.Controls.Add(this.txtExtraNarrowVariable);
            this.panelVariableWidthCharacter.Controls.Add(this.ultraLabel3);
            this.panelVariableWidthCharacter.Controls.Add(this.lblRawLocationCut);
            this.panelVariableWidthCharacter.Controls.Add(this.lblDestinationInventoryCut);
            this.panelVariableWidthCharacter.Controls.Add(this.lblSourceInventoryCut);
            this.panelVariableWidthCharacter.Controls.Add(this.lblProcessCutStation);
            this.panelVariableWidthCharacter.Controls.Add(this.ultraLabel1);
            this.panelVariableWidthCharacter.Controls.Add(this.ultraLabel2);
            this.panelVariableWidthCharacter.Controls.Add(this.cbDefaultCharacterWidth);
            this.panelVariableWidthCharacter.Controls.Add(this.lblDefaultSort);
            this.panelVariableWidthCharacter.Controls.Add(this.ckbxVariableWidthCharacters);
            this.panelVariableWidthCharacter.Controls.Add(this.ultraLabel14);
            this.panelVariableWidthCharacter.Controls.Add(this.ultraLabel13);
            this.panelVariableWidthCharacter.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelVariableWidthCharacter.Location = new System.Drawing.Point(0, 0);
            this.panelVariableWidthCharacter.Name = "panelVariableWidthCharacter";
            this.panelVariableWidthCharacter.Size = new System.Drawing.Size(465, 428);
            this.panelVariableWidthCharacter.TabIndex = 0;
            // 
            // txtExtraWideVariable
            // 
            this.txtExtraWideVariable.Location = new System.Drawing.Point(172, 265);
            this.txtExtraWideVariable.Name = "txtExtraWideVariable";
            this.txtExtraWideVariable.Size = new System.Drawing.Size(284, 21);
            this.txtExtraWideVariable.TabIndex = 25;
            // 
            // txtWideVariable
            // 
            this.txtWideVariable.Location = new System.Drawing.Point(172, 236);
            this.txtWideVariable.Name = "txtWideVariable";
            this.txtWideVariable.Size = new System.Drawing.Size(284, 21);
            this.txtWideVariable.TabIndex = 25;
            // 
            // txtMediumVariable
            // 
            this.txtMediumVariable.Location = new System.Drawing.Point(172, 207);
            this.txtMediumVariable.Name = "txtMediumVariable";
            this.txtMediumVariable.Size = new System.Drawing.Size(284, 21);
            this.txtMediumVariable.TabIndex = 24;
            // 
            // txtNarrowVariable
            // 
            this.txtNarrowVariable.Location = new System.Drawing.Point(172, 178);
            this.txtNarrowVariable.Name = "txtNarrowVariable";
            this.txtNarrowVariable.Size = new System.Drawing.Size(284, 21);
            this.txtNarrowVariable.TabIndex = 27;
            // 
            // txtExtraNarrowVariable
            // 
            this.txtExtraNarrowVariable.Location = new System.Drawing.Point(172, 149);
            this.txtExtraNarrowVariable.Name = "txtExtraNarrowVariable";
            this.txtExtraNarrowVariable.Size = new System.Drawing.Size(284, 21);
            this.txtExtraNarrowVariable.TabIndex = 26;
            // 
            // ultraLabel3
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.ultraLabel3.Appearance = appearance1;
            this.ultraLabel3.Location = new System.Drawing.Point(35, 264);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel3.TabIndex = 21;
            this.ultraLabel3.Text = "Extra-Wide";
            // 
            // lblRawLocationCut
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblRawLocationCut.Appearance = appearance2;
            this.lblRawLocationCut.Location = new System.Drawing.Point(35, 235);
            this.lblRawLocationCut.Name = "lblRawLocationCut";
            this.lblRawLocationCut.Size = new System.Drawing.Size(120, 23);
            this.lblRawLocationCut.TabIndex = 21;
            this.lblRawLocationCut.Text = "Wide";
            // 
            // lblDestinationInventoryCut
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblDestinationInventoryCut.Appearance = appearance3;
            this.lblDestinationInventoryCut.Location = new System.Drawing.Point(35, 206);
            this.lblDestinationInventoryCut.Name = "lblDestinationInventoryCut";
            this.lblDestinationInventoryCut.Size = new System.Drawing.Size(120, 23);
            this.lblDestinationInventoryCut.TabIndex = 20;
            this.lblDestinationInventoryCut.Text = "Medium";
            // 
            // lblSourceInventoryCut
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblSourceInventoryCut.Appearance = appearance4;
            this.lblSourceInventoryCut.Location = new System.Drawing.Point(35, 177);
            this.lblSourceInventoryCut.Name = "lblSourceInventoryCut";
            this.lblSourceInventoryCut.Size = new System.Drawing.Size(120, 23);
            this.lblSourceInventoryCut.TabIndex = 23;
            this.lblSourceInventoryCut.Text = "Narrow";
            // 
            // lblProcessCutStation
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.lblProcessCutStation.Appearance = appearance5;
            this.lblProcessCutStation.Location = new System.Drawing.Point(35, 148);
            this.lblProcessCutStation.Name = "lblProcessCutStation";
            this.lblProcessCutStation.Size = new System.Drawing.Size(120, 23);
            this.lblProcessCutStation.TabIndex = 22;
            this.lblProcessCutStation.Text = "Extra Narrow";
            // 
            // ultraLabel1
            // 
            appearance6.BackColor = System.Drawing.Color.Gray;
            appearance6.BackColor2 = System.Drawing.Color.Silver;
            appearance6.TextHAlignAsString = "Center";
            appearance6.TextVAlignAsString = "Middle";
            this.ultraLabel1.Appearance = appearance6;
            this.ultraLabel1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel1.Location = new System.Drawing.Point(83, 132);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(373, 1);
            this.ultraLabel1.TabIndex = 15;
            this.ultraLabel1.Text = "ultraLabel1";
            // 
            // ultraLabel2
            // 
            appearance7.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.ultraLabel2.Appearance = appearance7;
            this.ultraLabel2.Location = new System.Drawing.Point(11, 119);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(60, 23);
            this.ultraLabel2.TabIndex = 14;
            this.ultraLabel2.Text = "Characters";
            // 
            // cbDefaultCharacterWidth
            // 
            this.cbDefaultCharacterWidth.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "ExtraNarrow";
            valueListItem1.DisplayText = "Extra Narrow";
            valueListItem2.DataValue = "Narrow";
            valueListItem2.DisplayText = "Narrow";
            valueListItem3.DataValue = "Medium";
            valueListItem3.DisplayText = "Medium";
            valueListItem4.DataValue = "Wide";
            valueListItem4.DisplayText = "Wide";
            valueListItem5.DataValue = "ExtraWide";
            valueListItem5.DisplayText = "Extra Wide";
            this.cbDefaultCharacterWidth.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3,
            valueListItem4,
            valueListItem5});
            this.cbDefaultCharacterWidth.Location = new System.Drawing.Point(172, 69);
            this.cbDefaultCharacterWidth.Margin = new System.Windows.Forms.Padding(5, 5, 5, 5);
            this.cbDefaultCharacterWidth.Name = "cbDefaultCharacterWidth";
            this.cbDefaultCharacterWidth.Size = new System.Drawing.Size(144, 21);
            this.cbDefaultCharacterWidth.TabIndex = 13;
            // 
            // lblDefaultSort
            // 
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.lblDefaultSort.Appearance = appearance8;
            this.lblDefaultSort.Location = new System.Drawing.Point(35, 67);
            this.lblDefaultSort.Name = "lblDefaultSort";
            this.lblDefaultSort.Size = new System.Drawing.Size(129, 23);
            this.lblDefaultSort.TabIndex = 12;
            this.lblDefaultSort.Text = "Default Character Width";
            // 
            // ckbxVariableWidthCharacters
            // 
            this.ckbxVariableWidthCharacters.Location = new System.Drawing.Point(35, 41);
            this.ckbxVariableWidthCharacters.Name = "ckbxVariableWidthCharacters";
            this.ckbxVariableWidthCharacters.Size = new System.Drawing.Size(218, 20);
            this.ckbxVariableWidthCharacters.TabIndex = 8;
            this.ckbxVariableWidthCharacters.Text = "Use Variable Width Characters";
            // 
            // ultraLabel14
            // 
            appearance9.BackColor = System.Drawing.Color.Gray;
            appearance9.BackColor2 = System.Drawing.Color.Silver;
            appearance9.TextHAlignAsString = "Center";
            appearance9.TextVAlignAsString = "Middle";
            this.ultraLabel14.Appearance = appearance9;
            this.ultraLabel14.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel14.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel14.Location = new System.Drawing.Point(63, 24);
            this.ultraLabel14.Name = "ultraLabel14";
            this.ultraLabel14.Size = new System.Drawing.Size(393, 1);
            this.ultraLabel14.TabIndex = 7;
            this.ultraLabel14.Text = "ultraLabel1";
            // 
            // ultraLabel13
            // 
            appearance10.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.ultraLabel13.Appearance = appearance10;
            this.ultraLabel13.Location = new System.Drawing.Point(11, 12);
            this.ultraLabel13.Name = "ultraLabel13";
            this.ultraLabel13.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel13.TabIndex = 6;
            this.ultraLabel13.Text = "Settings";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panelSmallFonts);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(465, 428);
            // 
            // panelSmallFonts
            // 
            this.panelSmallFonts.BackColor = System.Drawing.Color.White;
            this.panelSmallFonts.Controls.Add(this.spnVerticalWidthSM);
            this.panelSmallFonts.Controls.Add(this.spnHorizontalWidthSM);
            this.panelSmallFonts.Controls.Add(this.spnMarkWidthSM);
            this.panelSmallFonts.Controls.Add(this.spnVerticalHeightSM);
            this.panelSmallFonts.Controls.Add(this.spnHorizontalHeightSM);
            this.panelSmallFonts.Controls.Add(this.spnWideSM);
            this.panelSmallFonts.Controls.Add(this.spnNarrowSM);
            this.panelSmallFonts.Controls.Add(this.spnMediumSM);
            this.panelSmallFonts.Controls.Add(this.spnExtraWideSM);
            this.panelSmallFonts.Controls.Add(this.spnExtraNarrowSM);
            this.panelSmallFonts.Controls.Add(this.spnCharacterSpacingSM);
            this.panelSmallFonts.Controls.Add(this.txtSawOutputSmall);
            this.panelSmallFonts.Controls.Add(this.ultraLabel20);
            this.panelSmallFonts.Controls.Add(this.ultraLabel15);
            this.panelSmallFonts.Controls.Add(this.ultraLabel16);
            this.panelSmallFonts.Controls.Add(this.ultraLabel17);
            this.panelSmallFonts.Controls.Add(this.ultraLabel18);
            this.panelSmallFonts.Controls.Add(this.ultraLabel19);
            this.panelSmallFonts.Controls.Add(this.ultraLabel12);
            this.panelSmallFonts.Controls.Add(this.ultraLabel11);
            this.panelSmallFonts.Controls.Add(this.ultraLabel6);
            this.panelSmallFonts.Controls.Add(this.ultraLabel7);
            this.panelSmallFonts.Controls.Add(this.ultraLabel8);
            this.panelSmallFonts.Controls.Add(this.ultraLabel9);
            this.panelSmallFonts.Controls.Add(this.ultraLabel10);
            this.panelSmallFonts.Controls.Add(this.ultraLabel4);
            this.panelSmallFonts.Controls.Add(this.ultraLabel5);
            this.panelSmallFonts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelSmallFonts.Location = new System.Drawing.Point(0, 0);
            this.panelSmallFonts.Name = "panelSmallFonts";
            this.panelSmallFonts.Size = new System.Drawing.Size(465, 428);
            this.panelSmallFonts.TabIndex = 0;
            // 
            // spnVerticalWidthSM
            // 
            this.spnVerticalWidthSM.Location = new System.Drawing.Point(222, 333);
            this.spnVerticalWidthSM.MaskInput = "nn.nn";
            this.spnVerticalWidthSM.MaxValue = ((object)(50));
            this.spnVerticalWidthSM.MinValue = ((object)(0));
            this.spnVerticalWidthSM.Name = "spnVerticalWidthSM";
            this.spnVerticalWidthSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalWidthSM.PromptChar = ' ';
            this.spnVerticalWidthSM.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalWidthSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalWidthSM.TabIndex = 131;
            // 
            // spnHorizontalWidthSM
            // 
            this.spnHorizontalWidthSM.Location = new System.Drawing.Point(222, 275);
            this.spnHorizontalWidthSM.MaskInput = "nn.nn";
            this.spnHorizontalWidthSM.MaxValue = ((object)(50));
            this.spnHorizontalWidthSM.MinValue = ((object)(0));
            this.spnHorizontalWidthSM.Name = "spnHorizontalWidthSM";
            this.spnHorizontalWidthSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalWidthSM.PromptChar = ' ';
            this.spnHorizontalWidthSM.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalWidthSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalWidthSM.TabIndex = 130;
            // 
            // spnMarkWidthSM
            // 
            this.spnMarkWidthSM.Location = new System.Drawing.Point(222, 362);
            this.spnMarkWidthSM.MaskInput = "nn.nn";
            this.spnMarkWidthSM.MaxValue = ((object)(50));
            this.spnMarkWidthSM.MinValue = ((object)(0));
            this.spnMarkWidthSM.Name = "spnMarkWidthSM";
            this.spnMarkWidthSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMarkWidthSM.PromptChar = ' ';
            this.spnMarkWidthSM.Size = new System.Drawing.Size(64, 21);
            this.spnMarkWidthSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMarkWidthSM.TabIndex = 129;
            // 
            // spnVerticalHeightSM
            // 
            this.spnVerticalHeightSM.Location = new System.Drawing.Point(222, 304);
            this.spnVerticalHeightSM.MaskInput = "nn.nn";
            this.spnVerticalHeightSM.MaxValue = ((object)(50));
            this.spnVerticalHeightSM.MinValue = ((object)(0));
            this.spnVerticalHeightSM.Name = "spnVerticalHeightSM";
            this.spnVerticalHeightSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalHeightSM.PromptChar = ' ';
            this.spnVerticalHeightSM.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalHeightSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalHeightSM.TabIndex = 128;
            // 
            // spnHorizontalHeightSM
            // 
            this.spnHorizontalHeightSM.Location = new System.Drawing.Point(222, 246);
            this.spnHorizontalHeightSM.MaskInput = "nn.nn";
            this.spnHorizontalHeightSM.MaxValue = ((object)(50));
            this.spnHorizontalHeightSM.MinValue = ((object)(0));
            this.spnHorizontalHeightSM.Name = "spnHorizontalHeightSM";
            this.spnHorizontalHeightSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalHeightSM.PromptChar = ' ';
            this.spnHorizontalHeightSM.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalHeightSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalHeightSM.TabIndex = 127;
            // 
            // spnWideSM
            // 
            this.spnWideSM.Location = new System.Drawing.Point(276, 188);
            this.spnWideSM.MaskInput = "nn.nn";
            this.spnWideSM.MaxValue = ((object)(50));
            this.spnWideSM.MinValue = ((object)(0));
            this.spnWideSM.Name = "spnWideSM";
            this.spnWideSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnWideSM.PromptChar = ' ';
            this.spnWideSM.Size = new System.Drawing.Size(64, 21);
            this.spnWideSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnWideSM.TabIndex = 126;
            // 
            // spnNarrowSM
            // 
            this.spnNarrowSM.Location = new System.Drawing.Point(276, 130);
            this.spnNarrowSM.MaskInput = "nn.nn";
            this.spnNarrowSM.MaxValue = ((object)(50));
            this.spnNarrowSM.MinValue = ((object)(0));
            this.spnNarrowSM.Name = "spnNarrowSM";
            this.spnNarrowSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnNarrowSM.PromptChar = ' ';
            this.spnNarrowSM.Size = new System.Drawing.Size(64, 21);
            this.spnNarrowSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnNarrowSM.TabIndex = 125;
            // 
            // spnMediumSM
            // 
            this.spnMediumSM.Location = new System.Drawing.Point(276, 159);
            this.spnMediumSM.MaskInput = "nn.nn";
            this.spnMediumSM.MaxValue = ((object)(50));
            this.spnMediumSM.MinValue = ((object)(0));
            this.spnMediumSM.Name = "spnMediumSM";
            this.spnMediumSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMediumSM.PromptChar = ' ';
            this.spnMediumSM.Size = new System.Drawing.Size(64, 21);
            this.spnMediumSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMediumSM.TabIndex = 124;
            // 
            // spnExtraWideSM
            // 
            this.spnExtraWideSM.Location = new System.Drawing.Point(276, 217);
            this.spnExtraWideSM.MaskInput = "nn.nn";
            this.spnExtraWideSM.MaxValue = ((object)(50));
            this.spnExtraWideSM.MinValue = ((object)(0));
            this.spnExtraWideSM.Name = "spnExtraWideSM";
            this.spnExtraWideSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraWideSM.PromptChar = ' ';
            this.spnExtraWideSM.Size = new System.Drawing.Size(64, 21);
            this.spnExtraWideSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraWideSM.TabIndex = 123;
            // 
            // spnExtraNarrowSM
            // 
            this.spnExtraNarrowSM.Location = new System.Drawing.Point(276, 101);
            this.spnExtraNarrowSM.MaskInput = "nn.nn";
            this.spnExtraNarrowSM.MaxValue = ((object)(50));
            this.spnExtraNarrowSM.MinValue = ((object)(0));
            this.spnExtraNarrowSM.Name = "spnExtraNarrowSM";
            this.spnExtraNarrowSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraNarrowSM.PromptChar = ' ';
            this.spnExtraNarrowSM.Size = new System.Drawing.Size(64, 21);
            this.spnExtraNarrowSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraNarrowSM.TabIndex = 122;
            // 
            // spnCharacterSpacingSM
            // 
            this.spnCharacterSpacingSM.Location = new System.Drawing.Point(222, 43);
            this.spnCharacterSpacingSM.MaskInput = "nn.nn";
            this.spnCharacterSpacingSM.MaxValue = ((object)(10));
            this.spnCharacterSpacingSM.MinValue = ((object)(0));
            this.spnCharacterSpacingSM.Name = "spnCharacterSpacingSM";
            this.spnCharacterSpacingSM.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnCharacterSpacingSM.PromptChar = ' ';
            this.spnCharacterSpacingSM.Size = new System.Drawing.Size(64, 21);
            this.spnCharacterSpacingSM.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnCharacterSpacingSM.TabIndex = 121;
            // 
            // txtSawOutputSmall
            // 
            this.txtSawOutputSmall.Location = new System.Drawing.Point(222, 390);
            this.txtSawOutputSmall.Name = "txtSawOutputSmall";
            this.txtSawOutputSmall.Size = new System.Drawing.Size(169, 21);
            this.txtSawOutputSmall.TabIndex = 50;
            // 
            // ultraLabel20
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.ultraLabel20.Appearance = appearance11;
            this.ultraLabel20.Location = new System.Drawing.Point(25, 389);
            this.ultraLabel20.Name = "ultraLabel20";
            this.ultraLabel20.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel20.TabIndex = 49;
            this.ultraLabel20.Text = "Saw Output Name";
            // 
            // ultraLabel15
            // 
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.ultraLabel15.Appearance = appearance12;
            this.ultraLabel15.Location = new System.Drawing.Point(25, 360);
            this.ultraLabel15.Name = "ultraLabel15";
            this.ultraLabel15.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel15.TabIndex = 49;
            this.ultraLabel15.Text = "Mark Width (mm)";
            // 
            // ultraLabel16
            // 
            appearance13.TextHAlignAsString = "Left";
            appearance13.TextVAlignAsString = "Middle";
            this.ultraLabel16.Appearance = appearance13;
            this.ultraLabel16.Location = new System.Drawing.Point(25, 331);
            this.ultraLabel16.Name = "ultraLabel16";
            this.ultraLabel16.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel16.TabIndex = 42;
            this.ultraLabel16.Text = "Vertical Width (mm)";
            // 
            // ultraLabel17
            // 
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.ultraLabel17.Appearance = appearance14;
            this.ultraLabel17.Location = new System.Drawing.Point(25, 302);
            this.ultraLabel17.Name = "ultraLabel17";
            this.ultraLabel17.Size = new System.Drawing.Size(131, 23);
            this.ultraLabel17.TabIndex = 43;
            this.ultraLabel17.Text = "Vertical Height (mm)";
            // 
            // ultraLabel18
            // 
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.ultraLabel18.Appearance = appearance15;
            this.ultraLabel18.Location = new System.Drawing.Point(25, 273);
            this.ultraLabel18.Name = "ultraLabel18";
            this.ultraLabel18.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel18.TabIndex = 41;
            this.ultraLabel18.Text = "Horizontal Width (mm)";
            // 
            // ultraLabel19
            // 
            appearance16.TextHAlignAsString = "Left";
            appearance16.TextVAlignAsString = "Middle";
            this.ultraLabel19.Appearance = appearance16;
            this.ultraLabel19.Location = new System.Drawing.Point(25, 244);
            this.ultraLabel19.Name = "ultraLabel19";
            this.ultraLabel19.Size = new System.Drawing.Size(141, 23);
            this.ultraLabel19.TabIndex = 44;
            this.ultraLabel19.Text = "Horizontal Height (mm)";
            // 
            // ultraLabel12
            // 
            appearance17.TextHAlignAsString = "Left";
            appearance17.TextVAlignAsString = "Middle";
            this.ultraLabel12.Appearance = appearance17;
            this.ultraLabel12.Location = new System.Drawing.Point(66, 215);
            this.ultraLabel12.Name = "ultraLabel12";
            this.ultraLabel12.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel12.TabIndex = 39;
            this.ultraLabel12.Text = "Extra-Wide (mm)";
            // 
            // ultraLabel11
            // 
            appearance18.TextHAlignAsString = "Left";
            appearance18.TextVAlignAsString = "Middle";
            this.ultraLabel11.Appearance = appearance18;
            this.ultraLabel11.Location = new System.Drawing.Point(25, 70);
            this.ultraLabel11.Name = "ultraLabel11";
            this.ultraLabel11.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel11.TabIndex = 38;
            this.ultraLabel11.Text = "Character Widths";
            // 
            // ultraLabel6
            // 
            appearance19.TextHAlignAsString = "Left";
            appearance19.TextVAlignAsString = "Middle";
            this.ultraLabel6.Appearance = appearance19;
            this.ultraLabel6.Location = new System.Drawing.Point(66, 186);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel6.TabIndex = 29;
            this.ultraLabel6.Text = "Wide (mm)";
            // 
            // ultraLabel7
            // 
            appearance20.TextHAlignAsString = "Left";
            appearance20.TextVAlignAsString = "Middle";
            this.ultraLabel7.Appearance = appearance20;
            this.ultraLabel7.Location = new System.Drawing.Point(66, 157);
            this.ultraLabel7.Name = "ultraLabel7";
            this.ultraLabel7.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel7.TabIndex = 30;
            this.ultraLabel7.Text = "Medium (mm)";
            // 
            // ultraLabel8
            // 
            appearance21.TextHAlignAsString = "Left";
            appearance21.TextVAlignAsString = "Middle";
            this.ultraLabel8.Appearance = appearance21;
            this.ultraLabel8.Location = new System.Drawing.Point(66, 128);
            this.ultraLabel8.Name = "ultraLabel8";
            this.ultraLabel8.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel8.TabIndex = 28;
            this.ultraLabel8.Text = "Narrow (mm)";
            // 
            // ultraLabel9
            // 
            appearance22.TextHAlignAsString = "Left";
            appearance22.TextVAlignAsString = "Middle";
            this.ultraLabel9.Appearance = appearance22;
            this.ultraLabel9.Location = new System.Drawing.Point(66, 99);
            this.ultraLabel9.Name = "ultraLabel9";
            this.ultraLabel9.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel9.TabIndex = 32;
            this.ultraLabel9.Text = "Extra-Narrow (mm)";
            // 
            // ultraLabel10
            // 
            appearance23.TextHAlignAsString = "Left";
            appearance23.TextVAlignAsString = "Middle";
            this.ultraLabel10.Appearance = appearance23;
            this.ultraLabel10.Location = new System.Drawing.Point(25, 41);
            this.ultraLabel10.Name = "ultraLabel10";
            this.ultraLabel10.Size = new System.Drawing.Size(131, 23);
            this.ultraLabel10.TabIndex = 31;
            this.ultraLabel10.Text = "Character Spacing (mm)";
            // 
            // ultraLabel4
            // 
            appearance24.BackColor = System.Drawing.Color.Gray;
            appearance24.BackColor2 = System.Drawing.Color.Silver;
            appearance24.TextHAlignAsString = "Center";
            appearance24.TextVAlignAsString = "Middle";
            this.ultraLabel4.Appearance = appearance24;
            this.ultraLabel4.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel4.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel4.Location = new System.Drawing.Point(66, 24);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(393, 1);
            this.ultraLabel4.TabIndex = 9;
            this.ultraLabel4.Text = "ultraLabel1";
            // 
            // ultraLabel5
            // 
            appearance25.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance25.TextHAlignAsString = "Left";
            appearance25.TextVAlignAsString = "Middle";
            this.ultraLabel5.Appearance = appearance25;
            this.ultraLabel5.Location = new System.Drawing.Point(14, 12);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel5.TabIndex = 8;
            this.ultraLabel5.Text = "Settings";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.panelLargeFonts);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(465, 428);
            // 
            // panelLargeFonts
            // 
            this.panelLargeFonts.BackColor = System.Drawing.Color.White;
            this.panelLargeFonts.Controls.Add(this.spnVerticalWidthLG);
            this.panelLargeFonts.Controls.Add(this.spnHorizontalWidthLG);
            this.panelLargeFonts.Controls.Add(this.spnMarkWidthLG);
            this.panelLargeFonts.Controls.Add(this.spnVerticalHeightLG);
            this.panelLargeFonts.Controls.Add(this.spnHorizontalHeightLG);
            this.panelLargeFonts.Controls.Add(this.spnWideLG);
            this.panelLargeFonts.Controls.Add(this.spnNarrowLG);
            this.panelLargeFonts.Controls.Add(this.spnMediumLG);
            this.panelLargeFonts.Controls.Add(this.spnExtraWideLG);
            this.panelLargeFonts.Controls.Add(this.spnExtraNarrowLG);
            this.panelLargeFonts.Controls.Add(this.spnCharacterSpacingLG);
            this.panelLargeFonts.Controls.Add(this.txtSawOutputLarge);
            this.panelLargeFonts.Controls.Add(this.ultraLabel21);
            this.panelLargeFonts.Controls.Add(this.ultraLabel22);
            this.panelLargeFonts.Controls.Add(this.ultraLabel23);
            this.panelLargeFonts.Controls.Add(this.ultraLabel24);
            this.panelLargeFonts.Controls.Add(this.ultraLabel25);
            this.panelLargeFonts.Controls.Add(this.ultraLabel26);
            this.panelLargeFonts.Controls.Add(this.ultraLabel27);
            this.panelLargeFonts.Controls.Add(this.ultraLabel28);
            this.panelLargeFonts.Controls.Add(this.ultraLabel29);
            this.panelLargeFonts.Controls.Add(this.ultraLabel30);
            this.panelLargeFonts.Controls.Add(this.ultraLabel31);
            this.panelLargeFonts.Controls.Add(this.ultraLabel32);
            this.panelLargeFonts.Controls.Add(this.ultraLabel33);
            this.panelLargeFonts.Controls.Add(this.ultraLabel34);
            this.panelLargeFonts.Controls.Add(this.ultraLabel35);
            this.panelLargeFonts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLargeFonts.Location = new System.Drawing.Point(0, 0);
            this.panelLargeFonts.Name = "panelLargeFonts";
            this.panelLargeFonts.Size = new System.Drawing.Size(465, 428);
            this.panelLargeFonts.TabIndex = 0;
            // 
            // spnVerticalWidthLG
            // 
            this.spnVerticalWidthLG.Location = new System.Drawing.Point(222, 333);
            this.spnVerticalWidthLG.MaskInput = "nn.nn";
            this.spnVerticalWidthLG.MaxValue = ((object)(50));
            this.spnVerticalWidthLG.MinValue = ((object)(0));
            this.spnVerticalWidthLG.Name = "spnVerticalWidthLG";
            this.spnVerticalWidthLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalWidthLG.PromptChar = ' ';
            this.spnVerticalWidthLG.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalWidthLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalWidthLG.TabIndex = 120;
            // 
            // spnHorizontalWidthLG
            // 
            this.spnHorizontalWidthLG.Location = new System.Drawing.Point(222, 275);
            this.spnHorizontalWidthLG.MaskInput = "nn.nn";
            this.spnHorizontalWidthLG.MaxValue = ((object)(50));
            this.spnHorizontalWidthLG.MinValue = ((object)(0));
            this.spnHorizontalWidthLG.Name = "spnHorizontalWidthLG";
            this.spnHorizontalWidthLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalWidthLG.PromptChar = ' ';
            this.spnHorizontalWidthLG.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalWidthLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalWidthLG.TabIndex = 119;
            // 
            // spnMarkWidthLG
            // 
            this.spnMarkWidthLG.Location = new System.Drawing.Point(222, 362);
            this.spnMarkWidthLG.MaskInput = "nn.nn";
            this.spnMarkWidthLG.MaxValue = ((object)(50));
            this.spnMarkWidthLG.MinValue = ((object)(0));
            this.spnMarkWidthLG.Name = "spnMarkWidthLG";
            this.spnMarkWidthLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMarkWidthLG.PromptChar = ' ';
            this.spnMarkWidthLG.Size = new System.Drawing.Size(64, 21);
            this.spnMarkWidthLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMarkWidthLG.TabIndex = 118;
            // 
            // spnVerticalHeightLG
            // 
            this.spnVerticalHeightLG.Location = new System.Drawing.Point(222, 304);
            this.spnVerticalHeightLG.MaskInput = "nn.nn";
            this.spnVerticalHeightLG.MaxValue = ((object)(50));
            this.spnVerticalHeightLG.MinValue = ((object)(0));
            this.spnVerticalHeightLG.Name = "spnVerticalHeightLG";
            this.spnVerticalHeightLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalHeightLG.PromptChar = ' ';
            this.spnVerticalHeightLG.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalHeightLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalHeightLG.TabIndex = 117;
            // 
            // spnHorizontalHeightLG
            // 
            this.spnHorizontalHeightLG.Location = new System.Drawing.Point(222, 246);
            this.spnHorizontalHeightLG.MaskInput = "nn.nn";
            this.spnHorizontalHeightLG.MaxValue = ((object)(50));
            this.spnHorizontalHeightLG.MinValue = ((object)(0));
            this.spnHorizontalHeightLG.Name = "spnHorizontalHeightLG";
            this.spnHorizontalHeightLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalHeightLG.PromptChar = ' ';
            this.spnHorizontalHeightLG.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalHeightLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalHeightLG.TabIndex = 116;
            // 
            // spnWideLG
            // 
            this.spnWideLG.Location = new System.Drawing.Point(276, 188);
            this.spnWideLG.MaskInput = "nn.nn";
            this.spnWideLG.MaxValue = ((object)(50));
            this.spnWideLG.MinValue = ((object)(0));
            this.spnWideLG.Name = "spnWideLG";
            this.spnWideLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnWideLG.PromptChar = ' ';
            this.spnWideLG.Size = new System.Drawing.Size(64, 21);
            this.spnWideLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnWideLG.TabIndex = 115;
            // 
            // spnNarrowLG
            // 
            this.spnNarrowLG.Location = new System.Drawing.Point(276, 130);
            this.spnNarrowLG.MaskInput = "nn.nn";
            this.spnNarrowLG.MaxValue = ((object)(50));
            this.spnNarrowLG.MinValue = ((object)(0));
            this.spnNarrowLG.Name = "spnNarrowLG";
            this.spnNarrowLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnNarrowLG.PromptChar = ' ';
            this.spnNarrowLG.Size = new System.Drawing.Size(64, 21);
            this.spnNarrowLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnNarrowLG.TabIndex = 114;
            // 
            // spnMediumLG
            // 
            this.spnMediumLG.Location = new System.Drawing.Point(276, 159);
            this.spnMediumLG.MaskInput = "nn.nn";
            this.spnMediumLG.MaxValue = ((object)(50));
            this.spnMediumLG.MinValue = ((object)(0));
            this.spnMediumLG.Name = "spnMediumLG";
            this.spnMediumLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMediumLG.PromptChar = ' ';
            this.spnMediumLG.Size = new System.Drawing.Size(64, 21);
            this.spnMediumLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMediumLG.TabIndex = 113;
            // 
            // spnExtraWideLG
            // 
            this.spnExtraWideLG.Location = new System.Drawing.Point(276, 217);
            this.spnExtraWideLG.MaskInput = "nn.nn";
            this.spnExtraWideLG.MaxValue = ((object)(50));
            this.spnExtraWideLG.MinValue = ((object)(0));
            this.spnExtraWideLG.Name = "spnExtraWideLG";
            this.spnExtraWideLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraWideLG.PromptChar = ' ';
            this.spnExtraWideLG.Size = new System.Drawing.Size(64, 21);
            this.spnExtraWideLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraWideLG.TabIndex = 112;
            // 
            // spnExtraNarrowLG
            // 
            this.spnExtraNarrowLG.Location = new System.Drawing.Point(276, 101);
            this.spnExtraNarrowLG.MaskInput = "nn.nn";
            this.spnExtraNarrowLG.MaxValue = ((object)(50));
            this.spnExtraNarrowLG.MinValue = ((object)(0));
            this.spnExtraNarrowLG.Name = "spnExtraNarrowLG";
            this.spnExtraNarrowLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraNarrowLG.PromptChar = ' ';
            this.spnExtraNarrowLG.Size = new System.Drawing.Size(64, 21);
            this.spnExtraNarrowLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraNarrowLG.TabIndex = 111;
            // 
            // spnCharacterSpacingLG
            // 
            this.spnCharacterSpacingLG.Location = new System.Drawing.Point(222, 43);
            this.spnCharacterSpacingLG.MaskInput = "nn.nn";
            this.spnCharacterSpacingLG.MaxValue = ((object)(10));
            this.spnCharacterSpacingLG.MinValue = ((object)(0));
            this.spnCharacterSpacingLG.Name = "spnCharacterSpacingLG";
            this.spnCharacterSpacingLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnCharacterSpacingLG.PromptChar = ' ';
            this.spnCharacterSpacingLG.Size = new System.Drawing.Size(64, 21);
            this.spnCharacterSpacingLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnCharacterSpacingLG.TabIndex = 106;
            // 
            // txtSawOutputLarge
            // 
            this.txtSawOutputLarge.Location = new System.Drawing.Point(222, 390);
            this.txtSawOutputLarge.Name = "txtSawOutputLarge";
            this.txtSawOutputLarge.Size = new System.Drawing.Size(169, 21);
            this.txtSawOutputLarge.TabIndex = 76;
            // 
            // ultraLabel21
            // 
            appearance26.TextHAlignAsString = "Left";
            appearance26.TextVAlignAsString = "Middle";
            this.ultraLabel21.Appearance = appearance26;
            this.ultraLabel21.Location = new System.Drawing.Point(25, 389);
            this.ultraLabel21.Name = "ultraLabel21";
            this.ultraLabel21.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel21.TabIndex = 74;
            this.ultraLabel21.Text = "Saw Output Name";
            // 
            // ultraLabel22
            // 
            appearance27.TextHAlignAsString = "Left";
            appearance27.TextVAlignAsString = "Middle";
            this.ultraLabel22.Appearance = appearance27;
            this.ultraLabel22.Location = new System.Drawing.Point(25, 360);
            this.ultraLabel22.Name = "ultraLabel22";
            this.ultraLabel22.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel22.TabIndex = 75;
            this.ultraLabel22.Text = "Mark Width (mm)";
            // 
            // ultraLabel23
            // 
            appearance28.TextHAlignAsString = "Left";
            appearance28.TextVAlignAsString = "Middle";
            this.ultraLabel23.Appearance = appearance28;
            this.ultraLabel23.Location = new System.Drawing.Point(25, 331);
            this.ultraLabel23.Name = "ultraLabel23";
            this.ultraLabel23.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel23.TabIndex = 67;
            this.ultraLabel23.Text = "Vertical Width (mm)";
            // 
            // ultraLabel24
            // 
            appearance29.TextHAlignAsString = "Left";
            appearance29.TextVAlignAsString = "Middle";
            this.ultraLabel24.Appearance = appearance29;
            this.ultraLabel24.Location = new System.Drawing.Point(25, 302);
            this.ultraLabel24.Name = "ultraLabel24";
            this.ultraLabel24.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel24.TabIndex = 68;
            this.ultraLabel24.Text = "Vertical Height (mm)";
            // 
            // ultraLabel25
            // 
            appearance30.TextHAlignAsString = "Left";
            appearance30.TextVAlignAsString = "Middle";
            this.ultraLabel25.Appearance = appearance30;
            this.ultraLabel25.Location = new System.Drawing.Point(25, 273);
            this.ultraLabel25.Name = "ultraLabel25";
            this.ultraLabel25.Size = new System.Drawing.Size(142, 23);
            this.ultraLabel25.TabIndex = 66;
            this.ultraLabel25.Text = "Horizontal Width (mm)";
            // 
            // ultraLabel26
            // 
            appearance31.TextHAlignAsString = "Left";
            appearance31.TextVAlignAsString = "Middle";
            this.ultraLabel26.Appearance = appearance31;
            this.ultraLabel26.Location = new System.Drawing.Point(25, 244);
            this.ultraLabel26.Name = "ultraLabel26";
            this.ultraLabel26.Size = new System.Drawing.Size(142, 23);
            this.ultraLabel26.TabIndex = 69;
            this.ultraLabel26.Text = "Horizontal Height (mm)";
            // 
            // ultraLabel27
            // 
            appearance32.TextHAlignAsString = "Left";
            appearance32.TextVAlignAsString = "Middle";
            this.ultraLabel27.Appearance = appearance32;
            this.ultraLabel27.Location = new System.Drawing.Point(66, 215);
            this.ultraLabel27.Name = "ultraLabel27";
            this.ultraLabel27.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel27.TabIndex = 64;
            this.ultraLabel27.Text = "Extra-Wide (mm)";
            // 
            // ultraLabel28
            // 
            appearance33.TextHAlignAsString = "Left";
            appearance33.TextVAlignAsString = "Middle";
            this.ultraLabel28.Appearance = appearance33;
            this.ultraLabel28.Location = new System.Drawing.Point(25, 70);
            this.ultraLabel28.Name = "ultraLabel28";
            this.ultraLabel28.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel28.TabIndex = 63;
            this.ultraLabel28.Text = "Character Widths";
            // 
            // ultraLabel29
            // 
            appearance34.TextHAlignAsString = "Left";
            appearance34.TextVAlignAsString = "Middle";
            this.ultraLabel29.Appearance = appearance34;
            this.ultraLabel29.Location = new System.Drawing.Point(66, 186);
            this.ultraLabel29.Name = "ultraLabel29";
            this.ultraLabel29.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel29.TabIndex = 54;
            this.ultraLabel29.Text = "Wide (mm)";
            // 
            // ultraLabel30
            // 
            appearance35.TextHAlignAsString = "Left";
            appearance35.TextVAlignAsString = "Middle";
            this.ultraLabel30.Appearance = appearance35;
            this.ultraLabel30.Location = new System.Drawing.Point(66, 157);
            this.ultraLabel30.Name = "ultraLabel30";
            this.ultraLabel30.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel30.TabIndex = 55;
            this.ultraLabel30.Text = "Medium (mm)";
            // 
            // ultraLabel31
            // 
            appearance36.TextHAlignAsString = "Left";
            appearance36.TextVAlignAsString = "Middle";
            this.ultraLabel31.Appearance = appearance36;
            this.ultraLabel31.Location = new System.Drawing.Point(66, 128);
            this.ultraLabel31.Name = "ultraLabel31";
            this.ultraLabel31.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel31.TabIndex = 53;
            this.ultraLabel31.Text = "Narrow (mm)";
            // 
            // ultraLabel32
            // 
            appearance37.TextHAlignAsString = "Left";
            appearance37.TextVAlignAsString = "Middle";
            this.ultraLabel32.Appearance = appearance37;
            this.ultraLabel32.Location = new System.Drawing.Point(66, 99);
            this.ultraLabel32.Name = "ultraLabel32";
            this.ultraLabel32.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel32.TabIndex = 57;
            this.ultraLabel32.Text = "Extra-Narrow (mm)";
            // 
            // ultraLabel33
            // 
            appearance38.TextHAlignAsString = "Left";
            appearance38.TextVAlignAsString = "Middle";
            this.ultraLabel33.Appearance = appearance38;
            this.ultraLabel33.Location = new System.Drawing.Point(25, 41);
            this.ultraLabel33.Name = "ultraLabel33";
            this.ultraLabel33.Size = new System.Drawing.Size(142, 23);
            this.ultraLabel33.TabIndex = 56;
            this.ultraLabel33.Text = "Character Spacing (mm)";
            // 
            // ultraLabel34
            // 
            appearance39.BackColor = System.Drawing.Color.Gray;
            appearance39.BackColor2 = System.Drawing.Color.Silver;
            appearance39.TextHAlignAsString = "Center";
            appearance39.TextVAlignAsString = "Middle";
            this.ultraLabel34.Appearance = appearance39;
            this.ultraLabel34.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel34.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel34.Location = new System.Drawing.Point(66, 24);
            this.ultraLabel34.Name = "ultraLabel34";
            this.ultraLabel34.Size = new System.Drawing.Size(393, 1);
            this.ultraLabel34.TabIndex = 52;
            this.ultraLabel34.Text = "ultraLabel1";
            // 
            // ultraLabel35
            // 
            appearance40.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance40.TextHAlignAsString = "Left";
            appearance40.TextVAlignAsString = "Middle";
            this.ultraLabel35.Appearance = appearance40;
            this.ultraLabel35.Location = new System.Drawing.Point(14, 12);
            this.ultraLabel35.Name = "ultraLabel35";
            this.ultraLabel35.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel35.TabIndex = 51;
            this.ultraLabel35.Text = "Settings";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.panelExtraLargeFonts);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(465, 428);
            // 
            // panelExtraLargeFonts
            // 
            this.panelExtraLargeFonts.BackColor = System.Drawing.Color.White;
            this.panelExtraLargeFonts.Controls.Add(this.spnVerticalWidthXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnHorizontalWidthXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnMarkWidthXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnVerticalHeightXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnHorizontalHeightXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnWideXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnNarrowXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnMediumXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnExtraWideXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnExtraNarrowXLG);
            this.panelExtraLargeFonts.Controls.Add(this.spnCharacterSpacingXLG);
            this.panelExtraLargeFonts.Controls.Add(this.txtSawOutputExtraLarge);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel36);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel37);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel38);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel39);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel40);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel41);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel42);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel43);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel44);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel45);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel46);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel47);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel48);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel49);
            this.panelExtraLargeFonts.Controls.Add(this.ultraLabel50);
            this.panelExtraLargeFonts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelExtraLargeFonts.Location = new System.Drawing.Point(0, 0);
            this.panelExtraLargeFonts.Name = "panelExtraLargeFonts";
            this.panelExtraLargeFonts.Size = new System.Drawing.Size(465, 428);
            this.panelExtraLargeFonts.TabIndex = 0;
            // 
            // spnVerticalWidthXLG
            // 
            this.spnVerticalWidthXLG.Location = new System.Drawing.Point(222, 333);
            this.spnVerticalWidthXLG.MaskInput = "nn.nn";
            this.spnVerticalWidthXLG.MaxValue = ((object)(50));
            this.spnVerticalWidthXLG.MinValue = ((object)(0));
            this.spnVerticalWidthXLG.Name = "spnVerticalWidthXLG";
            this.spnVerticalWidthXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalWidthXLG.PromptChar = ' ';
            this.spnVerticalWidthXLG.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalWidthXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalWidthXLG.TabIndex = 115;
            // 
            // spnHorizontalWidthXLG
            // 
            this.spnHorizontalWidthXLG.Location = new System.Drawing.Point(222, 275);
            this.spnHorizontalWidthXLG.MaskInput = "nn.nn";
            this.spnHorizontalWidthXLG.MaxValue = ((object)(50));
            this.spnHorizontalWidthXLG.MinValue = ((object)(0));
            this.spnHorizontalWidthXLG.Name = "spnHorizontalWidthXLG";
            this.spnHorizontalWidthXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalWidthXLG.PromptChar = ' ';
            this.spnHorizontalWidthXLG.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalWidthXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalWidthXLG.TabIndex = 114;
            // 
            // spnMarkWidthXLG
            // 
            this.spnMarkWidthXLG.Location = new System.Drawing.Point(222, 362);
            this.spnMarkWidthXLG.MaskInput = "nn.nn";
            this.spnMarkWidthXLG.MaxValue = ((object)(50));
            this.spnMarkWidthXLG.MinValue = ((object)(0));
            this.spnMarkWidthXLG.Name = "spnMarkWidthXLG";
            this.spnMarkWidthXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMarkWidthXLG.PromptChar = ' ';
            this.spnMarkWidthXLG.Size = new System.Drawing.Size(64, 21);
            this.spnMarkWidthXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMarkWidthXLG.TabIndex = 113;
            // 
            // spnVerticalHeightXLG
            // 
            this.spnVerticalHeightXLG.Location = new System.Drawing.Point(222, 304);
            this.spnVerticalHeightXLG.MaskInput = "nn.nn";
            this.spnVerticalHeightXLG.MaxValue = ((object)(50));
            this.spnVerticalHeightXLG.MinValue = ((object)(0));
            this.spnVerticalHeightXLG.Name = "spnVerticalHeightXLG";
            this.spnVerticalHeightXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnVerticalHeightXLG.PromptChar = ' ';
            this.spnVerticalHeightXLG.Size = new System.Drawing.Size(64, 21);
            this.spnVerticalHeightXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnVerticalHeightXLG.TabIndex = 112;
            // 
            // spnHorizontalHeightXLG
            // 
            this.spnHorizontalHeightXLG.Location = new System.Drawing.Point(222, 246);
            this.spnHorizontalHeightXLG.MaskInput = "nn.nn";
            this.spnHorizontalHeightXLG.MaxValue = ((object)(50));
            this.spnHorizontalHeightXLG.MinValue = ((object)(0));
            this.spnHorizontalHeightXLG.Name = "spnHorizontalHeightXLG";
            this.spnHorizontalHeightXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnHorizontalHeightXLG.PromptChar = ' ';
            this.spnHorizontalHeightXLG.Size = new System.Drawing.Size(64, 21);
            this.spnHorizontalHeightXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnHorizontalHeightXLG.TabIndex = 111;
            // 
            // spnWideXLG
            // 
            this.spnWideXLG.Location = new System.Drawing.Point(276, 188);
            this.spnWideXLG.MaskInput = "nn.nn";
            this.spnWideXLG.MaxValue = ((object)(50));
            this.spnWideXLG.MinValue = ((object)(0));
            this.spnWideXLG.Name = "spnWideXLG";
            this.spnWideXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnWideXLG.PromptChar = ' ';
            this.spnWideXLG.Size = new System.Drawing.Size(64, 21);
            this.spnWideXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnWideXLG.TabIndex = 110;
            // 
            // spnNarrowXLG
            // 
            this.spnNarrowXLG.Location = new System.Drawing.Point(276, 130);
            this.spnNarrowXLG.MaskInput = "nn.nn";
            this.spnNarrowXLG.MaxValue = ((object)(50));
            this.spnNarrowXLG.MinValue = ((object)(0));
            this.spnNarrowXLG.Name = "spnNarrowXLG";
            this.spnNarrowXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnNarrowXLG.PromptChar = ' ';
            this.spnNarrowXLG.Size = new System.Drawing.Size(64, 21);
            this.spnNarrowXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnNarrowXLG.TabIndex = 109;
            // 
            // spnMediumXLG
            // 
            this.spnMediumXLG.Location = new System.Drawing.Point(276, 159);
            this.spnMediumXLG.MaskInput = "nn.nn";
            this.spnMediumXLG.MaxValue = ((object)(50));
            this.spnMediumXLG.MinValue = ((object)(0));
            this.spnMediumXLG.Name = "spnMediumXLG";
            this.spnMediumXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMediumXLG.PromptChar = ' ';
            this.spnMediumXLG.Size = new System.Drawing.Size(64, 21);
            this.spnMediumXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMediumXLG.TabIndex = 108;
            // 
            // spnExtraWideXLG
            // 
            this.spnExtraWideXLG.Location = new System.Drawing.Point(276, 217);
            this.spnExtraWideXLG.MaskInput = "nn.nn";
            this.spnExtraWideXLG.MaxValue = ((object)(50));
            this.spnExtraWideXLG.MinValue = ((object)(0));
            this.spnExtraWideXLG.Name = "spnExtraWideXLG";
            this.spnExtraWideXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraWideXLG.PromptChar = ' ';
            this.spnExtraWideXLG.Size = new System.Drawing.Size(64, 21);
            this.spnExtraWideXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraWideXLG.TabIndex = 107;
            // 
            // spnExtraNarrowXLG
            // 
            this.spnExtraNarrowXLG.Location = new System.Drawing.Point(276, 101);
            this.spnExtraNarrowXLG.MaskInput = "nn.nn";
            this.spnExtraNarrowXLG.MaxValue = ((object)(50));
            this.spnExtraNarrowXLG.MinValue = ((object)(0));
            this.spnExtraNarrowXLG.Name = "spnExtraNarrowXLG";
            this.spnExtraNarrowXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnExtraNarrowXLG.PromptChar = ' ';
            this.spnExtraNarrowXLG.Size = new System.Drawing.Size(64, 21);
            this.spnExtraNarrowXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnExtraNarrowXLG.TabIndex = 106;
            // 
            // spnCharacterSpacingXLG
            // 
            this.spnCharacterSpacingXLG.Location = new System.Drawing.Point(222, 43);
            this.spnCharacterSpacingXLG.MaskInput = "nn.nn";
            this.spnCharacterSpacingXLG.MaxValue = ((object)(10));
            this.spnCharacterSpacingXLG.MinValue = ((object)(0));
            this.spnCharacterSpacingXLG.Name = "spnCharacterSpacingXLG";
            this.spnCharacterSpacingXLG.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnCharacterSpacingXLG.PromptChar = ' ';
            this.spnCharacterSpacingXLG.Size = new System.Drawing.Size(64, 21);
            this.spnCharacterSpacingXLG.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnCharacterSpacingXLG.TabIndex = 105;
            // 
            // txtSawOutputExtraLarge
            // 
            this.txtSawOutputExtraLarge.Location = new System.Drawing.Point(222, 390);
            this.txtSawOutputExtraLarge.Name = "txtSawOutputExtraLarge";
            this.txtSawOutputExtraLarge.Size = new System.Drawing.Size(169, 21);
            this.txtSawOutputExtraLarge.TabIndex = 103;
            // 
            // ultraLabel36
            // 
            appearance41.TextHAlignAsString = "Left";
            appearance41.TextVAlignAsString = "Middle";
            this.ultraLabel36.Appearance = appearance41;
            this.ultraLabel36.Location = new System.Drawing.Point(25, 389);
            this.ultraLabel36.Name = "ultraLabel36";
            this.ultraLabel36.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel36.TabIndex = 101;
            this.ultraLabel36.Text = "Saw Output Name";
            // 
            // ultraLabel37
            // 
            appearance42.TextHAlignAsString = "Left";
            appearance42.TextVAlignAsString = "Middle";
            this.ultraLabel37.Appearance = appearance42;
            this.ultraLabel37.Location = new System.Drawing.Point(25, 360);
            this.ultraLabel37.Name = "ultraLabel37";
            this.ultraLabel37.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel37.TabIndex = 102;
            this.ultraLabel37.Text = "Mark Width (mm)";
            // 
            // ultraLabel38
            // 
            appearance43.TextHAlignAsString = "Left";
            appearance43.TextVAlignAsString = "Middle";
            this.ultraLabel38.Appearance = appearance43;
            this.ultraLabel38.Location = new System.Drawing.Point(25, 331);
            this.ultraLabel38.Name = "ultraLabel38";
            this.ultraLabel38.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel38.TabIndex = 94;
            this.ultraLabel38.Text = "Vertical Width (mm)";
            // 
            // ultraLabel39
            // 
            appearance44.TextHAlignAsString = "Left";
            appearance44.TextVAlignAsString = "Middle";
            this.ultraLabel39.Appearance = appearance44;
            this.ultraLabel39.Location = new System.Drawing.Point(25, 302);
            this.ultraLabel39.Name = "ultraLabel39";
            this.ultraLabel39.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel39.TabIndex = 95;
            this.ultraLabel39.Text = "Vertical Height (mm)";
            // 
            // ultraLabel40
            // 
            appearance45.TextHAlignAsString = "Left";
            appearance45.TextVAlignAsString = "Middle";
            this.ultraLabel40.Appearance = appearance45;
            this.ultraLabel40.Location = new System.Drawing.Point(25, 273);
            this.ultraLabel40.Name = "ultraLabel40";
            this.ultraLabel40.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel40.TabIndex = 93;
            this.ultraLabel40.Text = "Horizontal Width (mm)";
            // 
            // ultraLabel41
            // 
            appearance46.TextHAlignAsString = "Left";
            appearance46.TextVAlignAsString = "Middle";
            this.ultraLabel41.Appearance = appearance46;
            this.ultraLabel41.Location = new System.Drawing.Point(25, 244);
            this.ultraLabel41.Name = "ultraLabel41";
            this.ultraLabel41.Size = new System.Drawing.Size(146, 23);
            this.ultraLabel41.TabIndex = 96;
            this.ultraLabel41.Text = "Horizontal Height (mm)";
            // 
            // ultraLabel42
            // 
            appearance47.TextHAlignAsString = "Left";
            appearance47.TextVAlignAsString = "Middle";
            this.ultraLabel42.Appearance = appearance47;
            this.ultraLabel42.Location = new System.Drawing.Point(66, 215);
            this.ultraLabel42.Name = "ultraLabel42";
            this.ultraLabel42.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel42.TabIndex = 91;
            this.ultraLabel42.Text = "Extra-Wide (mm)";
            // 
            // ultraLabel43
            // 
            appearance48.TextHAlignAsString = "Left";
            appearance48.TextVAlignAsString = "Middle";
            this.ultraLabel43.Appearance = appearance48;
            this.ultraLabel43.Location = new System.Drawing.Point(25, 70);
            this.ultraLabel43.Name = "ultraLabel43";
            this.ultraLabel43.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel43.TabIndex = 90;
            this.ultraLabel43.Text = "Character Widths";
            // 
            // ultraLabel44
            // 
            appearance49.TextHAlignAsString = "Left";
            appearance49.TextVAlignAsString = "Middle";
            this.ultraLabel44.Appearance = appearance49;
            this.ultraLabel44.Location = new System.Drawing.Point(66, 186);
            this.ultraLabel44.Name = "ultraLabel44";
            this.ultraLabel44.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel44.TabIndex = 81;
            this.ultraLabel44.Text = "Wide (mm)";
            // 
            // ultraLabel45
            // 
            appearance50.TextHAlignAsString = "Left";
            appearance50.TextVAlignAsString = "Middle";
            this.ultraLabel45.Appearance = appearance50;
            this.ultraLabel45.Location = new System.Drawing.Point(66, 157);
            this.ultraLabel45.Name = "ultraLabel45";
            this.ultraLabel45.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel45.TabIndex = 82;
            this.ultraLabel45.Text = "Medium (mm)";
            // 
            // ultraLabel46
            // 
            appearance51.TextHAlignAsString = "Left";
            appearance51.TextVAlignAsString = "Middle";
            this.ultraLabel46.Appearance = appearance51;
            this.ultraLabel46.Location = new System.Drawing.Point(66, 128);
            this.ultraLabel46.Name = "ultraLabel46";
            this.ultraLabel46.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel46.TabIndex = 80;
            this.ultraLabel46.Text = "Narrow (mm)";
            // 
            // ultraLabel47
            // 
            appearance52.TextHAlignAsString = "Left";
            appearance52.TextVAlignAsString = "Middle";
            this.ultraLabel47.Appearance = appearance52;
            this.ultraLabel47.Location = new System.Drawing.Point(66, 99);
            this.ultraLabel47.Name = "ultraLabel47";
            this.ultraLabel47.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel47.TabIndex = 84;
            this.ultraLabel47.Text = "Extra-Narrow (mm)";
            // 
            // ultraLabel48
            // 
            appearance53.TextHAlignAsString = "Left";
            appearance53.TextVAlignAsString = "Middle";
            this.ultraLabel48.Appearance = appearance53;
            this.ultraLabel48.Location = new System.Drawing.Point(25, 41);
            this.ultraLabel48.Name = "ultraLabel48";
            this.ultraLabel48.Size = new System.Drawing.Size(161, 23);
            this.ultraLabel48.TabIndex = 83;
            this.ultraLabel48.Text = "Character Spacing (mm)";
            // 
            // ultraLabel49
            // 
            appearance54.BackColor = System.Drawing.Color.Gray;
            appearance54.BackColor2 = System.Drawing.Color.Silver;
            appearance54.TextHAlignAsString = "Center";
            appearance54.TextVAlignAsString = "Middle";
            this.ultraLabel49.Appearance = appearance54;
            this.ultraLabel49.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel49.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched;
            this.ultraLabel49.Location = new System.Drawing.Point(66, 24);
            this.ultraLabel49.Name = "ultraLabel49";
            this.ultraLabel49.Size = new System.Drawing.Size(393, 1);
            this.ultraLabel49.TabIndex = 79;
            this.ultraLabel49.Text = "ultraLabel1";
            // 
            // ultraLabel50
            // 
            appearance55.ForeColor = System.Drawing.SystemColors.MenuHighlight;
            appearance55.TextHAlignAsString = "Left";
            appearance55.TextVAlignAsString = "Middle";
            this.ultraLabel50.Appearance = appearance55;
            this.ultraLabel50.Location = new System.Drawing.Point(14, 12);
            this.ultraLabel50.Name = "ultraLabel50";
            this.ultraLabel50.Size = new System.Drawing.Size(48, 23);
            this.ultraLabel50.TabIndex = 78;
            this.ultraLabel50.Text = "Settings";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(309, 467);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 3;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(402, 467);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 4;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // frmFontsView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(489, 494);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.ultraTabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmFontsView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 30);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Fonts";
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panelVariableWidthCharacter.ResumeLayout(false);
            this.panelVariableWidthCharacter.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtExtraWideVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtWideVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMediumVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNarrowVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtExtraNarrowVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDefaultCharacterWidth)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panelSmallFonts.ResumeLayout(false);
            this.panelSmallFonts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingSM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputSmall)).EndInit();
            this.ultraTabPageControl3.ResumeLayout(false);
            this.panelLargeFonts.ResumeLayout(false);
            this.panelLargeFonts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputLarge)).EndInit();
            this.ultraTabPageControl4.ResumeLayout(false);
            this.panelExtraLargeFonts.ResumeLayout(false);
            this.panelExtraLargeFonts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalWidthXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalWidthXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMarkWidthXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnVerticalHeightXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnHorizontalHeightXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnWideXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnNarrowXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMediumXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraWideXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnExtraNarrowXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnCharacterSpacingXLG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSawOutputExtraLarge)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private System.Windows.Forms.Panel panelVariableWidthCharacter;
        [CutConfigInterface.ConfigKey("WideChars")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtWideVariable;
        [CutConfigInterface.ConfigKey("MediumChars")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtMediumVariable;
        [CutConfigInterface.ConfigKey("NarrowChars")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNarrowVariable;
        [CutConfigInterface.ConfigKey("ExtraNarrowChars")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtExtraNarrowVariable;
        private Infragistics.Win.Misc.UltraLabel lblRawLocationCut;
        private Infragistics.Win.Misc.UltraLabel lblDestinationInventoryCut;
        private Infragistics.Win.Misc.UltraLabel lblSourceInventoryCut;
        private Infragistics.Win.Misc.UltraLabel lblProcessCutStation;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        [CutConfigInterface.ConfigKey("DefaultCharWidth")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbDefaultCharacterWidth;
        private Infragistics.Win.Misc.UltraLabel lblDefaultSort;
        [CutConfigInterface.ConfigKey("UseVariableWidthFont")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxVariableWidthCharacters;
        private Infragistics.Win.Misc.UltraLabel ultraLabel14;
        private Infragistics.Win.Misc.UltraLabel ultraLabel13;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.Misc.UltraButton btnOK;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        [CutConfigInterface.ConfigKey("ExtraWideChars")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtExtraWideVariable;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private System.Windows.Forms.Panel panelSmallFonts;
        [CutConfigInterface.ConfigKey("SmallVerticalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalWidthSM;
        [CutConfigInterface.ConfigKey("SmallHorizontalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalWidthSM;
        [CutConfigInterface.ConfigKey("SmallMarkWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMarkWidthSM;
        [CutConfigInterface.ConfigKey("SmallVerticalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalHeightSM;
        [CutConfigInterface.ConfigKey("SmallHorizontalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalHeightSM;
        [CutConfigInterface.ConfigKey("SmallWidthWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnWideSM;
        [CutConfigInterface.ConfigKey("SmallWidthNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnNarrowSM;
        [CutConfigInterface.ConfigKey("SmallWidthMedium")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMediumSM;
        [CutConfigInterface.ConfigKey("SmallWidthExtraWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraWideSM;
        [CutConfigInterface.ConfigKey("SmallWidthExtraNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraNarrowSM;
        [CutConfigInterface.ConfigKey("SmallSpacing")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnCharacterSpacingSM;
        [CutConfigInterface.ConfigKey("SmallOutputName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSawOutputSmall;
        private Infragistics.Win.Misc.UltraLabel ultraLabel20;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.Misc.UltraLabel ultraLabel15;
        private Infragistics.Win.Misc.UltraLabel ultraLabel16;
        private Infragistics.Win.Misc.UltraLabel ultraLabel17;
        private Infragistics.Win.Misc.UltraLabel ultraLabel18;
        private Infragistics.Win.Misc.UltraLabel ultraLabel19;
        private Infragistics.Win.Misc.UltraLabel ultraLabel12;
        private Infragistics.Win.Misc.UltraLabel ultraLabel11;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.Misc.UltraLabel ultraLabel7;
        private Infragistics.Win.Misc.UltraLabel ultraLabel8;
        private Infragistics.Win.Misc.UltraLabel ultraLabel9;
        private Infragistics.Win.Misc.UltraLabel ultraLabel10;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private System.Windows.Forms.Panel panelLargeFonts;
        [CutConfigInterface.ConfigKey("LargeOutputName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSawOutputLarge;
        private Infragistics.Win.Misc.UltraLabel ultraLabel21;
        private Infragistics.Win.Misc.UltraLabel ultraLabel22;
        private Infragistics.Win.Misc.UltraLabel ultraLabel23;
        private Infragistics.Win.Misc.UltraLabel ultraLabel24;
        private Infragistics.Win.Misc.UltraLabel ultraLabel25;
        private Infragistics.Win.Misc.UltraLabel ultraLabel26;
        private Infragistics.Win.Misc.UltraLabel ultraLabel27;
        private Infragistics.Win.Misc.UltraLabel ultraLabel28;
        private Infragistics.Win.Misc.UltraLabel ultraLabel29;
        private Infragistics.Win.Misc.UltraLabel ultraLabel30;
        private Infragistics.Win.Misc.UltraLabel ultraLabel31;
        private Infragistics.Win.Misc.UltraLabel ultraLabel32;
        private Infragistics.Win.Misc.UltraLabel ultraLabel33;
        private Infragistics.Win.Misc.UltraLabel ultraLabel34;
        private Infragistics.Win.Misc.UltraLabel ultraLabel35;
        private System.Windows.Forms.Panel panelExtraLargeFonts;
        [CutConfigInterface.ConfigKey("FS32OutputName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSawOutputExtraLarge;
        private Infragistics.Win.Misc.UltraLabel ultraLabel36;
        private Infragistics.Win.Misc.UltraLabel ultraLabel37;
        private Infragistics.Win.Misc.UltraLabel ultraLabel38;
        private Infragistics.Win.Misc.UltraLabel ultraLabel39;
        private Infragistics.Win.Misc.UltraLabel ultraLabel40;
        private Infragistics.Win.Misc.UltraLabel ultraLabel41;
        private Infragistics.Win.Misc.UltraLabel ultraLabel42;
        private Infragistics.Win.Misc.UltraLabel ultraLabel43;
        private Infragistics.Win.Misc.UltraLabel ultraLabel44;
        private Infragistics.Win.Misc.UltraLabel ultraLabel45;
        private Infragistics.Win.Misc.UltraLabel ultraLabel46;
        private Infragistics.Win.Misc.UltraLabel ultraLabel47;
        private Infragistics.Win.Misc.UltraLabel ultraLabel48;
        private Infragistics.Win.Misc.UltraLabel ultraLabel49;
        private Infragistics.Win.Misc.UltraLabel ultraLabel50;
        [CutConfigInterface.ConfigKey("LargeWidthMedium")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMediumLG;
        [CutConfigInterface.ConfigKey("LargeWidthExtraWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraWideLG;
        [CutConfigInterface.ConfigKey("LargeWidthExtraNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraNarrowLG;
        [CutConfigInterface.ConfigKey("LargeSpacing")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnCharacterSpacingLG;
        [CutConfigInterface.ConfigKey("LargeVerticalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalWidthLG;
        [CutConfigInterface.ConfigKey("LargeHorizontalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalWidthLG;
        [CutConfigInterface.ConfigKey("LargeMarkWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMarkWidthLG;
        [CutConfigInterface.ConfigKey("LargeVerticalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalHeightLG;
        [CutConfigInterface.ConfigKey("LargeHorizontalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalHeightLG;
        [CutConfigInterface.ConfigKey("LargeWidthWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnWideLG;
        [CutConfigInterface.ConfigKey("LargeWidthNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnNarrowLG;
        [CutConfigInterface.ConfigKey("FS32WidthMedium")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMediumXLG;
        [CutConfigInterface.ConfigKey("FS32WidthExtraWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraWideXLG;
        [CutConfigInterface.ConfigKey("FS32WidthExtraNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnExtraNarrowXLG;
        [CutConfigInterface.ConfigKey("FS32Spacing")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnCharacterSpacingXLG;
        [CutConfigInterface.ConfigKey("FS32MarkWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMarkWidthXLG;
        [CutConfigInterface.ConfigKey("FS32VerticalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalHeightXLG;
        [CutConfigInterface.ConfigKey("FS32HorizontalHeight")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalHeightXLG;
        [CutConfigInterface.ConfigKey("FS32WidthWide")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnWideXLG;
        [CutConfigInterface.ConfigKey("FS32WidthNarrow")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnNarrowXLG;
        [CutConfigInterface.ConfigKey("FS32HorizontalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnHorizontalWidthXLG;
        [CutConfigInterface.ConfigKey("FS32VerticalWidth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnVerticalWidthXLG;
    }
}
