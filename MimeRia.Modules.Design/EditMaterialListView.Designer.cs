namespace MimeRia.Modules.Design
{
    partial class EditMaterialListView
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EditMaterialListView));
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
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem4 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem5 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem6 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem7 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem8 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem9 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem10 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem11 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem12 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab3 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab4 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab5 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab6 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Operation");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Label");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Location");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Description");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthForSort");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabel");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("HashCode");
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
            Infragistics.Win.ValueListItem valueListItem13 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem14 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand2 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabel");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductQuantity", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Descending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthDescription");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("chkSelect", 0);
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
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.JobTrim = new Infragistics.Win.Misc.UltraGroupBox();
            this.JobTrimLength = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.BtnAddJobTrim = new Infragistics.Win.Misc.UltraButton();
            this.ChbxIncludePetMarkX = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblJobTrim = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl3 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.Labels = new Infragistics.Win.Misc.UltraGroupBox();
            this.tbLabelsLabel = new System.Windows.Forms.TextBox();
            this.LabelsLocationLength = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.BtnAddLabel = new Infragistics.Win.Misc.UltraButton();
            this.lblLocation = new Infragistics.Win.Misc.UltraLabel();
            this.lblLabel = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl4 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.btnIntersectProduct = new Infragistics.Win.Misc.UltraButton();
            this.tbIntersectionMarksLabel = new System.Windows.Forms.TextBox();
            this.DeltaLength = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.IntersectionLength = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.lblDelta = new Infragistics.Win.Misc.UltraLabel();
            this.btnAddIntersectionMarks = new Infragistics.Win.Misc.UltraButton();
            this.lblIntersection = new Infragistics.Win.Misc.UltraLabel();
            this.lblIntersectionMarkslabel = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl5 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.Holes = new Infragistics.Win.Misc.UltraGroupBox();
            this.cntrlHoleOffsetFromEdge = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.cntrlHoleWidth = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.cntrlHoleHeight = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.cntrlHoleDistance = new MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth();
            this.cboHoleShape = new System.Windows.Forms.ComboBox();
            this.pboxHoles = new System.Windows.Forms.PictureBox();
            this.chBxIncludeHolelabel = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chbxIncludeMark = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.chBxHoleOffsetFromCenter = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.tbHoleLabel = new System.Windows.Forms.TextBox();
            this.lblHoleShape = new Infragistics.Win.Misc.UltraLabel();
            this.BtnAddHole = new Infragistics.Win.Misc.UltraButton();
            this.lblHolesLabel = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl6 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.BevelCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.FrontBevelCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblFrontBevelRight = new System.Windows.Forms.Label();
            this.lblFrontBevelLeft = new System.Windows.Forms.Label();
            this.txtFrontBevelRight = new System.Windows.Forms.TextBox();
            this.txtFrontBevelLeft = new System.Windows.Forms.TextBox();
            this.pboxBevelFront = new System.Windows.Forms.PictureBox();
            this.rdFrontBevelCuts = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.BackBevelCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblBackBevelRight = new System.Windows.Forms.Label();
            this.lblBackBevelLeft = new System.Windows.Forms.Label();
            this.txtBackBevelRight = new System.Windows.Forms.TextBox();
            this.txtBackBevelLeft = new System.Windows.Forms.TextBox();
            this.pboxBevelBack = new System.Windows.Forms.PictureBox();
            this.rdBackBevelCuts = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.BtnAddBevelCuts = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl7 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.AngleCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.frontAngleCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblFrontAngleRight = new System.Windows.Forms.Label();
            this.pboxFrontAngle = new System.Windows.Forms.PictureBox();
            this.lblFrontAngleLeft = new System.Windows.Forms.Label();
            this.txtFrontAngleRight = new System.Windows.Forms.TextBox();
            this.rdFrontAngleCuts = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.txtFrontAngleLeft = new System.Windows.Forms.TextBox();
            this.BackAngleCuts = new Infragistics.Win.Misc.UltraGroupBox();
            this.lblBackAngleRight = new System.Windows.Forms.Label();
            this.lblBackAngleLeft = new System.Windows.Forms.Label();
            this.txtBackAngleRight = new System.Windows.Forms.TextBox();
            this.txtBackAngleLeft = new System.Windows.Forms.TextBox();
            this.pboxBackAngle = new System.Windows.Forms.PictureBox();
            this.rdBackAngleCuts = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.BtnAddAngleCuts = new Infragistics.Win.Misc.UltraButton();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.tBtnAddML = new System.Windows.Forms.ToolStripButton();
            this.tBtnDelete = new System.Windows.Forms.ToolStripButton();
            this.tBtnEditProduct = new System.Windows.Forms.ToolStripButton();
            this.tBtnEditPlotLabel = new System.Windows.Forms.ToolStripButton();
            this.tBtnEditQuantity = new System.Windows.Forms.ToolStripButton();
            this.tBtnEditLength = new System.Windows.Forms.ToolStripButton();
            this.tBtnSplitItem = new System.Windows.Forms.ToolStripButton();
            this.MainPanel = new System.Windows.Forms.Panel();
            this.BasePanel2 = new System.Windows.Forms.Panel();
            this.TabOperations = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.lblOperations = new Infragistics.Win.Misc.UltraLabel();
            this.panel7 = new System.Windows.Forms.Panel();
            this.panel8 = new System.Windows.Forms.Panel();
            this.BtnCancel = new Infragistics.Win.Misc.UltraButton();
            this.BtnOK = new Infragistics.Win.Misc.UltraButton();
            this.splitter2 = new System.Windows.Forms.Splitter();
            this.BasePanel1 = new System.Windows.Forms.Panel();
            this.PanelSelectedItem = new System.Windows.Forms.Panel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.grdOperations = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.panel3 = new System.Windows.Forms.Panel();
            this.panel4 = new System.Windows.Forms.Panel();
            this.BtnDeleteOperation = new Infragistics.Win.Misc.UltraButton();
            this.RdOperations = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.lblShow = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.PanelItems = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel6 = new System.Windows.Forms.Panel();
            this.grdProducts = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.panel5 = new System.Windows.Forms.Panel();
            this.CboProducts = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblItems = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.JobTrim)).BeginInit();
            this.JobTrim.SuspendLayout();
            this.ultraTabPageControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Labels)).BeginInit();
            this.Labels.SuspendLayout();
            this.ultraTabPageControl4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            this.ultraTabPageControl5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Holes)).BeginInit();
            this.Holes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxHoles)).BeginInit();
            this.ultraTabPageControl6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.BevelCuts)).BeginInit();
            this.BevelCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.FrontBevelCuts)).BeginInit();
            this.FrontBevelCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBevelFront)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdFrontBevelCuts)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BackBevelCuts)).BeginInit();
            this.BackBevelCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBevelBack)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdBackBevelCuts)).BeginInit();
            this.ultraTabPageControl7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.AngleCuts)).BeginInit();
            this.AngleCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.frontAngleCuts)).BeginInit();
            this.frontAngleCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxFrontAngle)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdFrontAngleCuts)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BackAngleCuts)).BeginInit();
            this.BackAngleCuts.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBackAngle)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdBackAngleCuts)).BeginInit();
            this.toolStrip1.SuspendLayout();
            this.MainPanel.SuspendLayout();
            this.BasePanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TabOperations)).BeginInit();
            this.TabOperations.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel8.SuspendLayout();
            this.BasePanel1.SuspendLayout();
            this.PanelSelectedItem.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdOperations)).BeginInit();
            this.panel3.SuspendLayout();
            this.panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RdOperations)).BeginInit();
            this.PanelItems.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdProducts)).BeginInit();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CboProducts)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.JobTrim);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Padding = new System.Windows.Forms.Padding(15, 0, 0, 0);
            this.ultraTabPageControl1.Size = new System.Drawing.Size(851, 248);
            // 
            // JobTrim
            // 
            appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.JobTrim.Appearance = appearance1;
            this.JobTrim.Controls.Add(this.JobTrimLength);
            this.JobTrim.Controls.Add(this.BtnAddJobTrim);
            this.JobTrim.Controls.Add(this.ChbxIncludePetMarkX);
            this.JobTrim.Controls.Add(this.lblJobTrim);
            appearance2.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.JobTrim.HeaderAppearance = appearance2;
            this.JobTrim.Location = new System.Drawing.Point(9, 10);
            this.JobTrim.Name = "JobTrim";
            this.JobTrim.Size = new System.Drawing.Size(225, 127);
            this.JobTrim.TabIndex = 0;
            this.JobTrim.Text = "Job Trim";
            // 
            // JobTrimLength
            // 
            this.JobTrimLength.bribeLioWorkItem = null;
            this.JobTrimLength.Location = new System.Drawing.Point(73, 24);
            this.JobTrimLength.Margin = new System.Windows.Forms.Padding(5);
            this.JobTrimLength.Name = "JobTrimLength";
            this.JobTrimLength.Size = new System.Drawing.Size(144, 24);
            this.JobTrimLength.TabIndex = 1;
            this.JobTrimLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("JobTrimLength.TypeFilterList")));
            // 
            // BtnAddJobTrim
            // 
            this.BtnAddJobTrim.Location = new System.Drawing.Point(120, 90);
            this.BtnAddJobTrim.Margin = new System.Windows.Forms.Padding(10);
            this.BtnAddJobTrim.Name = "BtnAddJobTrim";
            this.BtnAddJobTrim.Size = new System.Drawing.Size(92, 23);
            this.BtnAddJobTrim.TabIndex = 3;
            this.BtnAddJobTrim.Text = "Add Job Trim";
            this.BtnAddJobTrim.Click += new System.EventHandler(this.BtnAddJobTrim_Click);
            // 
            // ChbxIncludePetMarkX
            // 
            this.ChbxIncludePetMarkX.Location = new System.Drawing.Point(15, 55);
            this.ChbxIncludePetMarkX.Margin = new System.Windows.Forms.Padding(5);
            this.ChbxIncludePetMarkX.Name = "ChbxIncludePetMarkX";
            this.ChbxIncludePetMarkX.Size = new System.Drawing.Size(146, 20);
            this.ChbxIncludePetMarkX.TabIndex = 2;
            this.ChbxIncludePetMarkX.Text = "Include PET Mark & X";
            // 
            // lblJobTrim
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblJobTrim.Appearance = appearance3;
            this.lblJobTrim.Location = new System.Drawing.Point(15, 24);
            this.lblJobTrim.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobTrim.Name = "lblJobTrim";
            this.lblJobTrim.Size = new System.Drawing.Size(59, 23);
            this.lblJobTrim.TabIndex = 0;
            this.lblJobTrim.Text = "Job Trim:";
            // 
            // ultraTabPageControl3
            // 
            this.ultraTabPageControl3.Controls.Add(this.Labels);
            this.ultraTabPageControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl3.Name = "ultraTabPageControl3";
            this.ultraTabPageControl3.Size = new System.Drawing.Size(851, 248);
            // 
            // Labels
            // 
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.Labels.Appearance = appearance4;
            this.Labels.Controls.Add(this.tbLabelsLabel);
            this.Labels.Controls.Add(this.LabelsLocationLength);
            this.Labels.Controls.Add(this.BtnAddLabel);
            this.Labels.Controls.Add(this.lblLocation);
            this.Labels.Controls.Add(this.lblLabel);
            appearance5.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.Labels.HeaderAppearance = appearance5;
            this.Labels.Location = new System.Drawing.Point(9, 10);
            this.Labels.Name = "Labels";
            this.Labels.Size = new System.Drawing.Size(222, 133);
            this.Labels.TabIndex = 1;
            this.Labels.Text = "Label";
            // 
            // tbLabelsLabel
            // 
            this.tbLabelsLabel.Location = new System.Drawing.Point(66, 23);
            this.tbLabelsLabel.Margin = new System.Windows.Forms.Padding(5);
            this.tbLabelsLabel.Name = "tbLabelsLabel";
            this.tbLabelsLabel.Size = new System.Drawing.Size(144, 20);
            this.tbLabelsLabel.TabIndex = 1;
            // 
            // LabelsLocationLength
            // 
            this.LabelsLocationLength.bribeLioWorkItem = null;
            this.LabelsLocationLength.Location = new System.Drawing.Point(66, 57);
            this.LabelsLocationLength.Margin = new System.Windows.Forms.Padding(5);
            this.LabelsLocationLength.Name = "LabelsLocationLength";
            this.LabelsLocationLength.Size = new System.Drawing.Size(144, 24);
            this.LabelsLocationLength.TabIndex = 2;
            this.LabelsLocationLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("LabelsLocationLength.TypeFilterList")));
            // 
            // BtnAddLabel
            // 
            this.BtnAddLabel.Location = new System.Drawing.Point(118, 96);
            this.BtnAddLabel.Margin = new System.Windows.Forms.Padding(10);
            this.BtnAddLabel.Name = "BtnAddLabel";
            this.BtnAddLabel.Size = new System.Drawing.Size(92, 23);
            this.BtnAddLabel.TabIndex = 3;
            this.BtnAddLabel.Text = "Add Label";
            this.BtnAddLabel.Click += new System.EventHandler(this.BtnAddLabel_Click);
            // 
            // lblLocation
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lblLocation.Appearance = appearance6;
            this.lblLocation.Location = new System.Drawing.Point(12, 59);
            this.lblLocation.Margin = new System.Windows.Forms.Padding(5);
            this.lblLocation.Name = "lblLocation";
            this.lblLocation.Size = new System.Drawing.Size(59, 23);
            this.lblLocation.TabIndex = 0;
            this.lblLocation.Text = "Location:";
            // 
            // lblLabel
            // 
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.lblLabel.Appearance = appearance7;
            this.lblLabel.Location = new System.Drawing.Point(12, 24);
            this.lblLabel.Margin = new System.Windows.Forms.Padding(5);
            this.lblLabel.Name = "lblLabel";
            this.lblLabel.Size = new System.Drawing.Size(59, 23);
            this.lblLabel.TabIndex = 0;
            this.lblLabel.Text = "Label:";
            // 
            // ultraTabPageControl4
            // 
            this.ultraTabPageControl4.Controls.Add(this.ultraGroupBox1);
            this.ultraTabPageControl4.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl4.Name = "ultraTabPageControl4";
            this.ultraTabPageControl4.Size = new System.Drawing.Size(851, 248);
            // 
            // ultraGroupBox1
            // 
            appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ultraGroupBox1.Appearance = appearance8;
            this.ultraGroupBox1.Controls.Add(this.btnIntersectProduct);
            this.ultraGroupBox1.Controls.Add(this.tbIntersectionMarksLabel);
            this.ultraGroupBox1.Controls.Add(this.DeltaLength);
            this.ultraGroupBox1.Controls.Add(this.IntersectionLength);
            this.ultraGroupBox1.Controls.Add(this.lblDelta);
            this.ultraGroupBox1.Controls.Add(this.btnAddIntersectionMarks);
            this.ultraGroupBox1.Controls.Add(this.lblIntersection);
            this.ultraGroupBox1.Controls.Add(this.lblIntersectionMarkslabel);
            appearance9.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.ultraGroupBox1.HeaderAppearance = appearance9;
            this.ultraGroupBox1.Location = new System.Drawing.Point(9, 10);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(375, 178);
            this.ultraGroupBox1.TabIndex = 2;
            this.ultraGroupBox1.Text = "Intersection Marks";
            // 
            // btnIntersectProduct
            // 
            this.btnIntersectProduct.Location = new System.Drawing.Point(234, 88);
            this.btnIntersectProduct.Margin = new System.Windows.Forms.Padding(10);
            this.btnIntersectProduct.Name = "btnIntersectProduct";
            this.btnIntersectProduct.Size = new System.Drawing.Size(128, 23);
            this.btnIntersectProduct.TabIndex = 4;
            this.btnIntersectProduct.Text = "Intersecting Product";
            this.btnIntersectProduct.Click += new System.EventHandler(this.btnIntersectProduct_Click);
            // 
            // tbIntersectionMarksLabel
            // 
            this.tbIntersectionMarksLabel.Location = new System.Drawing.Point(81, 24);
            this.tbIntersectionMarksLabel.Margin = new System.Windows.Forms.Padding(5);
            this.tbIntersectionMarksLabel.Name = "tbIntersectionMarksLabel";
            this.tbIntersectionMarksLabel.Size = new System.Drawing.Size(135, 20);
            this.tbIntersectionMarksLabel.TabIndex = 1;
            // 
            // DeltaLength
            // 
            this.DeltaLength.bribeLioWorkItem = null;
            this.DeltaLength.Location = new System.Drawing.Point(81, 87);
            this.DeltaLength.Margin = new System.Windows.Forms.Padding(5);
            this.DeltaLength.Name = "DeltaLength";
            this.DeltaLength.Size = new System.Drawing.Size(144, 24);
            this.DeltaLength.TabIndex = 3;
            this.DeltaLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("DeltaLength.TypeFilterList")));
            // 
            // IntersectionLength
            // 
            this.IntersectionLength.bribeLioWorkItem = null;
            this.IntersectionLength.Location = new System.Drawing.Point(81, 54);
            this.IntersectionLength.Margin = new System.Windows.Forms.Padding(5);
            this.IntersectionLength.Name = "IntersectionLength";
            this.IntersectionLength.Size = new System.Drawing.Size(144, 24);
            this.IntersectionLength.TabIndex = 2;
            this.IntersectionLength.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("IntersectionLength.TypeFilterList")));
            // 
            // lblDelta
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.lblDelta.Appearance = appearance10;
            this.lblDelta.Location = new System.Drawing.Point(12, 87);
            this.lblDelta.Margin = new System.Windows.Forms.Padding(5);
            this.lblDelta.Name = "lblDelta";
            this.lblDelta.Size = new System.Drawing.Size(59, 23);
            this.lblDelta.TabIndex = 0;
            this.lblDelta.Text = "Delta:";
            // 
            // btnAddIntersectionMarks
            // 
            this.btnAddIntersectionMarks.Location = new System.Drawing.Point(131, 142);
            this.btnAddIntersectionMarks.Margin = new System.Windows.Forms.Padding(10);
            this.btnAddIntersectionMarks.Name = "btnAddIntersectionMarks";
            this.btnAddIntersectionMarks.Size = new System.Drawing.Size(141, 23);
            this.btnAddIntersectionMarks.TabIndex = 5;
            this.btnAddIntersectionMarks.Text = "Add Intersection Marks";
            this.btnAddIntersectionMarks.Click += new System.EventHandler(this.btnAddIntersectionMarks_Click);
            // 
            // lblIntersection
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.lblIntersection.Appearance = appearance11;
            this.lblIntersection.Location = new System.Drawing.Point(12, 56);
            this.lblIntersection.Margin = new System.Windows.Forms.Padding(5);
            this.lblIntersection.Name = "lblIntersection";
            this.lblIntersection.Size = new System.Drawing.Size(73, 23);
            this.lblIntersection.TabIndex = 0;
            this.lblIntersection.Text = "Intersection:";
            // 
            // lblIntersectionMarkslabel
            // 
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.lblIntersectionMarkslabel.Appearance = appearance12;
            this.lblIntersectionMarkslabel.Location = new System.Drawing.Point(12, 24);
            this.lblIntersectionMarkslabel.Margin = new System.Windows.Forms.Padding(5);
            this.lblIntersectionMarkslabel.Name = "lblIntersectionMarkslabel";
            this.lblIntersectionMarkslabel.Size = new System.Drawing.Size(59, 23);
            this.lblIntersectionMarkslabel.TabIndex = 0;
            this.lblIntersectionMarkslabel.Text = "Label:";
            // 
            // ultraTabPageControl5
            // 
            this.ultraTabPageControl5.Controls.Add(this.Holes);
            this.ultraTabPageControl5.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl5.Name = "ultraTabPageControl5";
            this.ultraTabPageControl5.Size = new System.Drawing.Size(851, 248);
            // 
            // Holes
            // 
            appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.Holes.Appearance = appearance13;
            this.Holes.Controls.Add(this.cntrlHoleOffsetFromEdge);
            this.Holes.Controls.Add(this.cntrlHoleWidth);
            this.Holes.Controls.Add(this.cntrlHoleHeight);
            this.Holes.Controls.Add(this.cntrlHoleDistance);
            this.Holes.Controls.Add(this.cboHoleShape);
            this.Holes.Controls.Add(this.pboxHoles);
            this.Holes.Controls.Add(this.chBxIncludeHolelabel);
            this.Holes.Controls.Add(this.chbxIncludeMark);
            this.Holes.Controls.Add(this.chBxHoleOffsetFromCenter);
            this.Holes.Controls.Add(this.tbHoleLabel);
            this.Holes.Controls.Add(this.lblHoleShape);
            this.Holes.Controls.Add(this.BtnAddHole);
            this.Holes.Controls.Add(this.lblHolesLabel);
            appearance14.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.Holes.HeaderAppearance = appearance14;
            this.Holes.Location = new System.Drawing.Point(9, 10);
            this.Holes.Name = "Holes";
            this.Holes.Size = new System.Drawing.Size(585, 231);
            this.Holes.TabIndex = 3;
            this.Holes.Text = "Add Hole";
            // 
            // cntrlHoleOffsetFromEdge
            // 
            this.cntrlHoleOffsetFromEdge.bribeLioWorkItem = null;
            this.cntrlHoleOffsetFromEdge.Location = new System.Drawing.Point(165, 81);
            this.cntrlHoleOffsetFromEdge.Name = "cntrlHoleOffsetFromEdge";
            this.cntrlHoleOffsetFromEdge.Size = new System.Drawing.Size(139, 24);
            this.cntrlHoleOffsetFromEdge.TabIndex = 7;
            this.cntrlHoleOffsetFromEdge.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlHoleOffsetFromEdge.TypeFilterList")));
            this.cntrlHoleOffsetFromEdge.Visible = false;
            // 
            // cntrlHoleWidth
            // 
            this.cntrlHoleWidth.bribeLioWorkItem = null;
            this.cntrlHoleWidth.Location = new System.Drawing.Point(317, 22);
            this.cntrlHoleWidth.Name = "cntrlHoleWidth";
            this.cntrlHoleWidth.Size = new System.Drawing.Size(139, 24);
            this.cntrlHoleWidth.TabIndex = 6;
            this.cntrlHoleWidth.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlHoleWidth.TypeFilterList")));
            this.cntrlHoleWidth.Visible = false;
            // 
            // cntrlHoleHeight
            // 
            this.cntrlHoleHeight.bribeLioWorkItem = null;
            this.cntrlHoleHeight.Location = new System.Drawing.Point(440, 108);
            this.cntrlHoleHeight.Name = "cntrlHoleHeight";
            this.cntrlHoleHeight.Size = new System.Drawing.Size(139, 24);
            this.cntrlHoleHeight.TabIndex = 8;
            this.cntrlHoleHeight.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlHoleHeight.TypeFilterList")));
            // 
            // cntrlHoleDistance
            // 
            this.cntrlHoleDistance.bribeLioWorkItem = null;
            this.cntrlHoleDistance.Location = new System.Drawing.Point(383, 194);
            this.cntrlHoleDistance.Name = "cntrlHoleDistance";
            this.cntrlHoleDistance.Size = new System.Drawing.Size(139, 24);
            this.cntrlHoleDistance.TabIndex = 9;
            this.cntrlHoleDistance.TypeFilterList = ((System.Collections.ArrayList)(resources.GetObject("cntrlHoleDistance.TypeFilterList")));
            // 
            // cboHoleShape
            // 
            this.cboHoleShape.FormattingEnabled = true;
            this.cboHoleShape.Items.AddRange(new object[] {
            "Round",
            "Rectangle",
            "Oval"});
            this.cboHoleShape.Location = new System.Drawing.Point(88, 35);
            this.cboHoleShape.Name = "cboHoleShape";
            this.cboHoleShape.Size = new System.Drawing.Size(135, 21);
            this.cboHoleShape.TabIndex = 1;
            this.cboHoleShape.Text = "Round";
            this.cboHoleShape.SelectedIndexChanged += new System.EventHandler(this.cboHoleShape_SelectedIndexChanged);
            // 
            // pboxHoles
            // 
            this.pboxHoles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom;
            this.pboxHoles.Image = MimeRia.Modules.Design.Properties.Resources.Round_Hole;
            this.pboxHoles.Location = new System.Drawing.Point(236, 34);
            this.pboxHoles.Name = "pboxHoles";
            this.pboxHoles.Size = new System.Drawing.Size(296, 171);
            this.pboxHoles.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pboxHoles.TabIndex = 7;
            this.pboxHoles.TabStop = false;
            // 
            // chBxIncludeHolelabel
            // 
            this.chBxIncludeHolelabel.Location = new System.Drawing.Point(15, 126);
            this.chBxIncludeHolelabel.Margin = new System.Windows.Forms.Padding(5);
            this.chBxIncludeHolelabel.Name = "chBxIncludeHolelabel";
            this.chBxIncludeHolelabel.Size = new System.Drawing.Size(120, 20);
            this.chBxIncludeHolelabel.TabIndex = 4;
            this.chBxIncludeHolelabel.Text = "Include Hole Label";
            this.chBxIncludeHolelabel.CheckedChanged += new System.EventHandler(this.chBxIncludeHolelabel_CheckedChanged);
            // 
            // chbxIncludeMark
            // 
            this.chbxIncludeMark.Location = new System.Drawing.Point(15, 97);
            this.chbxIncludeMark.Margin = new System.Windows.Forms.Padding(5);
            this.chbxIncludeMark.Name = "chbxIncludeMark";
            this.chbxIncludeMark.Size = new System.Drawing.Size(92, 20);
            this.chbxIncludeMark.TabIndex = 3;
            this.chbxIncludeMark.Text = "Include Mark";
            // 
            // chBxHoleOffsetFromCenter
            // 
            this.chBxHoleOffsetFromCenter.Location = new System.Drawing.Point(15, 67);
            this.chBxHoleOffsetFromCenter.Margin = new System.Windows.Forms.Padding(5);
            this.chBxHoleOffsetFromCenter.Name = "chBxHoleOffsetFromCenter";
            this.chBxHoleOffsetFromCenter.Size = new System.Drawing.Size(145, 20);
            this.chBxHoleOffsetFromCenter.TabIndex = 2;
            this.chBxHoleOffsetFromCenter.Text = "Hole offset from Center";
            this.chBxHoleOffsetFromCenter.CheckedChanged += new System.EventHandler(this.chBxHoleOffsetFromCenter_CheckedChanged);
            // 
            // tbHoleLabel
            // 
            this.tbHoleLabel.Enabled = false;
            this.tbHoleLabel.Location = new System.Drawing.Point(84, 157);
            this.tbHoleLabel.Margin = new System.Windows.Forms.Padding(5);
            this.tbHoleLabel.Name = "tbHoleLabel";
            this.tbHoleLabel.Size = new System.Drawing.Size(139, 20);
            this.tbHoleLabel.TabIndex = 5;
            // 
            // lblHoleShape
            // 
            appearance15.TextHAlignAsString = "Left";
            appearance15.TextVAlignAsString = "Middle";
            this.lblHoleShape.Appearance = appearance15;
            this.lblHoleShape.Location = new System.Drawing.Point(15, 34);
            this.lblHoleShape.Margin = new System.Windows.Forms.Padding(5);
            this.lblHoleShape.Name = "lblHoleShape";
            this.lblHoleShape.Size = new System.Drawing.Size(71, 23);
            this.lblHoleShape.TabIndex = 0;
            this.lblHoleShape.Text = "Hole Shape:";
            // 
            // BtnAddHole
            // 
            this.BtnAddHole.Location = new System.Drawing.Point(138, 195);
            this.BtnAddHole.Margin = new System.Windows.Forms.Padding(10);
            this.BtnAddHole.Name = "BtnAddHole";
            this.BtnAddHole.Size = new System.Drawing.Size(85, 23);
            this.BtnAddHole.TabIndex = 10;
            this.BtnAddHole.Text = "Add Hole";
            this.BtnAddHole.Click += new System.EventHandler(this.BtnAddHole_Click);
            // 
            // lblHolesLabel
            // 
            appearance16.TextHAlignAsString = "Left";
            appearance16.TextVAlignAsString = "Middle";
            this.lblHolesLabel.Appearance = appearance16;
            this.lblHolesLabel.Location = new System.Drawing.Point(15, 156);
            this.lblHolesLabel.Margin = new System.Windows.Forms.Padding(5);
            this.lblHolesLabel.Name = "lblHolesLabel";
            this.lblHolesLabel.Size = new System.Drawing.Size(38, 23);
            this.lblHolesLabel.TabIndex = 0;
            this.lblHolesLabel.Text = "Label:";
            // 
            // ultraTabPageControl6
            // 
            this.ultraTabPageControl6.Controls.Add(this.BevelCuts);
            this.ultraTabPageControl6.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl6.Name = "ultraTabPageControl6";
            this.ultraTabPageControl6.Size = new System.Drawing.Size(851, 248);
            // 
            // BevelCuts
            // 
            appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.BevelCuts.Appearance = appearance17;
            this.BevelCuts.Controls.Add(this.FrontBevelCuts);
            this.BevelCuts.Controls.Add(this.BackBevelCuts);
            this.BevelCuts.Controls.Add(this.BtnAddBevelCuts);
            appearance18.FontData.BoldAsString = "True";
            appearance18.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.BevelCuts.HeaderAppearance = appearance18;
            this.BevelCuts.Location = new System.Drawing.Point(9, 10);
            this.BevelCuts.Name = "BevelCuts";
            this.BevelCuts.Size = new System.Drawing.Size(784, 235);
            this.BevelCuts.TabIndex = 1;
            this.BevelCuts.Text = "Bevel Cuts";
            // 
            // FrontBevelCuts
            // 
            this.FrontBevelCuts.Controls.Add(this.lblFrontBevelRight);
            this.FrontBevelCuts.Controls.Add(this.lblFrontBevelLeft);
            this.FrontBevelCuts.Controls.Add(this.txtFrontBevelRight);
            this.FrontBevelCuts.Controls.Add(this.txtFrontBevelLeft);
            this.FrontBevelCuts.Controls.Add(this.pboxBevelFront);
            this.FrontBevelCuts.Controls.Add(this.rdFrontBevelCuts);
            appearance19.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.FrontBevelCuts.HeaderAppearance = appearance19;
            this.FrontBevelCuts.Location = new System.Drawing.Point(401, 19);
            this.FrontBevelCuts.Name = "FrontBevelCuts";
            this.FrontBevelCuts.Size = new System.Drawing.Size(365, 167);
            this.FrontBevelCuts.TabIndex = 4;
            this.FrontBevelCuts.Text = "Front Bevel Cuts";
            // 
            // lblFrontBevelRight
            // 
            this.lblFrontBevelRight.AutoSize = true;
            this.lblFrontBevelRight.Location = new System.Drawing.Point(236, 87);
            this.lblFrontBevelRight.Name = "lblFrontBevelRight";
            this.lblFrontBevelRight.Size = new System.Drawing.Size(45, 13);
            this.lblFrontBevelRight.TabIndex = 15;
            this.lblFrontBevelRight.Text = "degrees";
            this.lblFrontBevelRight.Visible = false;
            // 
            // lblFrontBevelLeft
            // 
            this.lblFrontBevelLeft.AutoSize = true;
            this.lblFrontBevelLeft.Location = new System.Drawing.Point(236, 61);
            this.lblFrontBevelLeft.Name = "lblFrontBevelLeft";
            this.lblFrontBevelLeft.Size = new System.Drawing.Size(45, 13);
            this.lblFrontBevelLeft.TabIndex = 14;
            this.lblFrontBevelLeft.Text = "degrees";
            this.lblFrontBevelLeft.Visible = false;
            // 
            // txtFrontBevelRight
            // 
            this.txtFrontBevelRight.Location = new System.Drawing.Point(200, 84);
            this.txtFrontBevelRight.Name = "txtFrontBevelRight";
            this.txtFrontBevelRight.Size = new System.Drawing.Size(30, 20);
            this.txtFrontBevelRight.TabIndex = 13;
            this.txtFrontBevelRight.Text = "45";
            this.txtFrontBevelRight.Visible = false;
            // 
            // txtFrontBevelLeft
            // 
            this.txtFrontBevelLeft.Location = new System.Drawing.Point(200, 58);
            this.txtFrontBevelLeft.Name = "txtFrontBevelLeft";
            this.txtFrontBevelLeft.Size = new System.Drawing.Size(30, 20);
            this.txtFrontBevelLeft.TabIndex = 12;
            this.txtFrontBevelLeft.Text = "45";
            this.txtFrontBevelLeft.Visible = false;
            // 
            // pboxBevelFront
            // 
            this.pboxBevelFront.Image = MimeRia.Modules.Design.Properties.Resources.No_Bevel_Front;
            this.pboxBevelFront.Location = new System.Drawing.Point(21, 29);
            this.pboxBevelFront.Name = "pboxBevelFront";
            this.pboxBevelFront.Size = new System.Drawing.Size(172, 123);
            this.pboxBevelFront.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pboxBevelFront.TabIndex = 3;
            this.pboxBevelFront.TabStop = false;
            // 
            // rdFrontBevelCuts
            // 
            this.rdFrontBevelCuts.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.rdFrontBevelCuts.CheckedIndex = 0;
            valueListItem1.DataValue = "Default Item";
            valueListItem1.DisplayText = " No Bevel";
            valueListItem2.DataValue = " Left";
            valueListItem3.DataValue = " Right";
            this.rdFrontBevelCuts.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.rdFrontBevelCuts.ItemSpacingHorizontal = 2;
            this.rdFrontBevelCuts.ItemSpacingVertical = 12;
            this.rdFrontBevelCuts.Location = new System.Drawing.Point(286, 29);
            this.rdFrontBevelCuts.Name = "rdFrontBevelCuts";
            this.rdFrontBevelCuts.Size = new System.Drawing.Size(74, 102);
            this.rdFrontBevelCuts.TabIndex = 2;
            this.rdFrontBevelCuts.Text = " No Bevel";
            this.rdFrontBevelCuts.ValueChanged += new System.EventHandler(this.rdFrontBevelCuts_ValueChanged);
            // 
            // BackBevelCuts
            // 
            this.BackBevelCuts.Controls.Add(this.lblBackBevelRight);
            this.BackBevelCuts.Controls.Add(this.lblBackBevelLeft);
            this.BackBevelCuts.Controls.Add(this.txtBackBevelRight);
            this.BackBevelCuts.Controls.Add(this.txtBackBevelLeft);
            this.BackBevelCuts.Controls.Add(this.pboxBevelBack);
            this.BackBevelCuts.Controls.Add(this.rdBackBevelCuts);
            appearance20.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.BackBevelCuts.HeaderAppearance = appearance20;
            this.BackBevelCuts.Location = new System.Drawing.Point(17, 19);
            this.BackBevelCuts.Name = "BackBevelCuts";
            this.BackBevelCuts.Size = new System.Drawing.Size(365, 167);
            this.BackBevelCuts.TabIndex = 4;
            this.BackBevelCuts.Text = "Back Bevel Cuts";
            // 
            // lblBackBevelRight
            // 
            this.lblBackBevelRight.AutoSize = true;
            this.lblBackBevelRight.Location = new System.Drawing.Point(118, 87);
            this.lblBackBevelRight.Name = "lblBackBevelRight";
            this.lblBackBevelRight.Size = new System.Drawing.Size(45, 13);
            this.lblBackBevelRight.TabIndex = 11;
            this.lblBackBevelRight.Text = "degrees";
            this.lblBackBevelRight.Visible = false;
            // 
            // lblBackBevelLeft
            // 
            this.lblBackBevelLeft.AutoSize = true;
            this.lblBackBevelLeft.Location = new System.Drawing.Point(118, 61);
            this.lblBackBevelLeft.Name = "lblBackBevelLeft";
            this.lblBackBevelLeft.Size = new System.Drawing.Size(45, 13);
            this.lblBackBevelLeft.TabIndex = 10;
            this.lblBackBevelLeft.Text = "degrees";
            this.lblBackBevelLeft.Visible = false;
            // 
            // txtBackBevelRight
            // 
            this.txtBackBevelRight.Location = new System.Drawing.Point(82, 84);
            this.txtBackBevelRight.Name = "txtBackBevelRight";
            this.txtBackBevelRight.Size = new System.Drawing.Size(30, 20);
            this.txtBackBevelRight.TabIndex = 9;
            this.txtBackBevelRight.Text = "45";
            this.txtBackBevelRight.Visible = false;
            // 
            // txtBackBevelLeft
            // 
            this.txtBackBevelLeft.Location = new System.Drawing.Point(82, 58);
            this.txtBackBevelLeft.Name = "txtBackBevelLeft";
            this.txtBackBevelLeft.Size = new System.Drawing.Size(30, 20);
            this.txtBackBevelLeft.TabIndex = 8;
            this.txtBackBevelLeft.Text = "45";
            this.txtBackBevelLeft.Visible = false;
            // 
            // pboxBevelBack
            // 
            this.pboxBevelBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom;
            this.pboxBevelBack.Image = MimeRia.Modules.Design.Properties.Resources.No_Bevel_Back;
            this.pboxBevelBack.Location = new System.Drawing.Point(172, 29);
            this.pboxBevelBack.Name = "pboxBevelBack";
            this.pboxBevelBack.Size = new System.Drawing.Size(172, 123);
            this.pboxBevelBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pboxBevelBack.TabIndex = 2;
            this.pboxBevelBack.TabStop = false;
            // 
            // rdBackBevelCuts
            // 
            this.rdBackBevelCuts.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.rdBackBevelCuts.CheckedIndex = 0;
            valueListItem4.DataValue = "Default Item";
            valueListItem4.DisplayText = " No Bevel";
            valueListItem5.DataValue = " Left";
            valueListItem6.DataValue = " Right";
            this.rdBackBevelCuts.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem4,
            valueListItem5,
            valueListItem6});
            this.rdBackBevelCuts.ItemSpacingHorizontal = 2;
            this.rdBackBevelCuts.ItemSpacingVertical = 12;
            this.rdBackBevelCuts.Location = new System.Drawing.Point(7, 29);
            this.rdBackBevelCuts.Name = "rdBackBevelCuts";
            this.rdBackBevelCuts.Size = new System.Drawing.Size(69, 102);
            this.rdBackBevelCuts.TabIndex = 1;
            this.rdBackBevelCuts.Text = " No Bevel";
            this.rdBackBevelCuts.ValueChanged += new System.EventHandler(this.rdBackBevelCuts_ValueChanged);
            // 
            // BtnAddBevelCuts
            // 
            this.BtnAddBevelCuts.Location = new System.Drawing.Point(322, 199);
            this.BtnAddBevelCuts.Margin = new System.Windows.Forms.Padding(10);
            this.BtnAddBevelCuts.Name = "BtnAddBevelCuts";
            this.BtnAddBevelCuts.Size = new System.Drawing.Size(136, 23);
            this.BtnAddBevelCuts.TabIndex = 3;
            this.BtnAddBevelCuts.Text = "Add Bevel Cuts";
            this.BtnAddBevelCuts.Click += new System.EventHandler(this.BtnAddBevelCuts_Click);
            // 
            // ultraTabPageControl7
            // 
            this.ultraTabPageControl7.Controls.Add(this.AngleCuts);
            this.ultraTabPageControl7.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl7.Name = "ultraTabPageControl7";
            this.ultraTabPageControl7.Size = new System.Drawing.Size(851, 248);
            // 
            // AngleCuts
            // 
            appearance21.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.AngleCuts.Appearance = appearance21;
            this.AngleCuts.Controls.Add(this.frontAngleCuts);
            this.AngleCuts.Controls.Add(this.BackAngleCuts);
            this.AngleCuts.Controls.Add(this.BtnAddAngleCuts);
            appearance22.FontData.BoldAsString = "True";
            appearance22.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.AngleCuts.HeaderAppearance = appearance22;
            this.AngleCuts.Location = new System.Drawing.Point(9, 10);
            this.AngleCuts.Name = "AngleCuts";
            this.AngleCuts.Size = new System.Drawing.Size(784, 235);
            this.AngleCuts.TabIndex = 2;
            this.AngleCuts.Text = "Angle Cuts";
            // 
            // frontAngleCuts
            // 
            this.frontAngleCuts.Controls.Add(this.lblFrontAngleRight);
            this.frontAngleCuts.Controls.Add(this.pboxFrontAngle);
            this.frontAngleCuts.Controls.Add(this.lblFrontAngleLeft);
            this.frontAngleCuts.Controls.Add(this.txtFrontAngleRight);
            this.frontAngleCuts.Controls.Add(this.rdFrontAngleCuts);
            this.frontAngleCuts.Controls.Add(this.txtFrontAngleLeft);
            appearance23.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.frontAngleCuts.HeaderAppearance = appearance23;
            this.frontAngleCuts.Location = new System.Drawing.Point(401, 19);
            this.frontAngleCuts.Name = "frontAngleCuts";
            this.frontAngleCuts.Size = new System.Drawing.Size(365, 167);
            this.frontAngleCuts.TabIndex = 4;
            this.frontAngleCuts.Text = "Front Angle Cuts";
            // 
            // lblFrontAngleRight
            // 
            this.lblFrontAngleRight.AutoSize = true;
            this.lblFrontAngleRight.Location = new System.Drawing.Point(236, 87);
            this.lblFrontAngleRight.Name = "lblFrontAngleRight";
            this.lblFrontAngleRight.Size = new System.Drawing.Size(45, 13);
            this.lblFrontAngleRight.TabIndex = 11;
            this.lblFrontAngleRight.Text = "degrees";
            this.lblFrontAngleRight.Visible = false;
            // 
            // pboxFrontAngle
            // 
            this.pboxFrontAngle.Image = MimeRia.Modules.Design.Properties.Resources.No_Angle_Back;
            this.pboxFrontAngle.Location = new System.Drawing.Point(21, 29);
            this.pboxFrontAngle.Name = "pboxFrontAngle";
            this.pboxFrontAngle.Size = new System.Drawing.Size(172, 123);
            this.pboxFrontAngle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pboxFrontAngle.TabIndex = 4;
            this.pboxFrontAngle.TabStop = false;
            // 
            // lblFrontAngleLeft
            // 
            this.lblFrontAngleLeft.AutoSize = true;
            this.lblFrontAngleLeft.Location = new System.Drawing.Point(236, 61);
            this.lblFrontAngleLeft.Name = "lblFrontAngleLeft";
            this.lblFrontAngleLeft.Size = new System.Drawing.Size(45, 13);
            this.lblFrontAngleLeft.TabIndex = 10;
            this.lblFrontAngleLeft.Text = "degrees";
            this.lblFrontAngleLeft.Visible = false;
            // 
            // txtFrontAngleRight
            // 
            this.txtFrontAngleRight.Location = new System.Drawing.Point(200, 84);
            this.txtFrontAngleRight.Name = "txtFrontAngleRight";
            this.txtFrontAngleRight.Size = new System.Drawing.Size(30, 20);
            this.txtFrontAngleRight.TabIndex = 9;
            this.txtFrontAngleRight.Text = "45";
            this.txtFrontAngleRight.Visible = false;
            // 
            // rdFrontAngleCuts
            // 
            this.rdFrontAngleCuts.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.rdFrontAngleCuts.CheckedIndex = 0;
            valueListItem7.DataValue = "Default Item";
            valueListItem7.DisplayText = " No Angle";
            valueListItem8.DataValue = " Left";
            valueListItem9.DataValue = " Right";
            this.rdFrontAngleCuts.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem7,
            valueListItem8,
            valueListItem9});
            this.rdFrontAngleCuts.ItemSpacingHorizontal = 2;
            this.rdFrontAngleCuts.ItemSpacingVertical = 12;
            this.rdFrontAngleCuts.Location = new System.Drawing.Point(286, 29);
            this.rdFrontAngleCuts.Name = "rdFrontAngleCuts";
            this.rdFrontAngleCuts.Size = new System.Drawing.Size(76, 102);
            this.rdFrontAngleCuts.TabIndex = 3;
            this.rdFrontAngleCuts.Text = " No Angle";
            this.rdFrontAngleCuts.ValueChanged += new System.EventHandler(this.rdFrontAngleCuts_ValueChanged);
            // 
            // txtFrontAngleLeft
            // 
            this.txtFrontAngleLeft.Location = new System.Drawing.Point(200, 58);
            this.txtFrontAngleLeft.Name = "txtFrontAngleLeft";
            this.txtFrontAngleLeft.Size = new System.Drawing.Size(30, 20);
            this.txtFrontAngleLeft.TabIndex = 8;
            this.txtFrontAngleLeft.Text = "45";
            this.txtFrontAngleLeft.Visible = false;
            // 
            // BackAngleCuts
            // 
            this.BackAngleCuts.Controls.Add(this.lblBackAngleRight);
            this.BackAngleCuts.Controls.Add(this.lblBackAngleLeft);
            this.BackAngleCuts.Controls.Add(this.txtBackAngleRight);
            this.BackAngleCuts.Controls.Add(this.txtBackAngleLeft);
            this.BackAngleCuts.Controls.Add(this.pboxBackAngle);
            this.BackAngleCuts.Controls.Add(this.rdBackAngleCuts);
            appearance24.ForeColor = System.Drawing.SystemColors.HotTrack;
            this.BackAngleCuts.HeaderAppearance = appearance24;
            this.BackAngleCuts.Location = new System.Drawing.Point(17, 19);
            this.BackAngleCuts.Name = "BackAngleCuts";
            this.BackAngleCuts.Size = new System.Drawing.Size(365, 167);
            this.BackAngleCuts.TabIndex = 4;
            this.BackAngleCuts.Text = "Back Angle Cuts";
            // 
            // lblBackAngleRight
            // 
            this.lblBackAngleRight.AutoSize = true;
            this.lblBackAngleRight.Location = new System.Drawing.Point(118, 87);
            this.lblBackAngleRight.Name = "lblBackAngleRight";
            this.lblBackAngleRight.Size = new System.Drawing.Size(45, 13);
            this.lblBackAngleRight.TabIndex = 7;
            this.lblBackAngleRight.Text = "degrees";
            this.lblBackAngleRight.Visible = false;
            // 
            // lblBackAngleLeft
            // 
            this.lblBackAngleLeft.AutoSize = true;
            this.lblBackAngleLeft.Location = new System.Drawing.Point(118, 61);
            this.lblBackAngleLeft.Name = "lblBackAngleLeft";
            this.lblBackAngleLeft.Size = new System.Drawing.Size(45, 13);
            this.lblBackAngleLeft.TabIndex = 6;
            this.lblBackAngleLeft.Text = "degrees";
            this.lblBackAngleLeft.Visible = false;
            // 
            // txtBackAngleRight
            // 
            this.txtBackAngleRight.Location = new System.Drawing.Point(82, 84);
            this.txtBackAngleRight.Name = "txtBackAngleRight";
            this.txtBackAngleRight.Size = new System.Drawing.Size(30, 20);
            this.txtBackAngleRight.TabIndex = 5;
            this.txtBackAngleRight.Text = "45";
            this.txtBackAngleRight.Visible = false;
            // 
            // txtBackAngleLeft
            // 
            this.txtBackAngleLeft.Location = new System.Drawing.Point(82, 58);
            this.txtBackAngleLeft.Name = "txtBackAngleLeft";
            this.txtBackAngleLeft.Size = new System.Drawing.Size(30, 20);
            this.txtBackAngleLeft.TabIndex = 4;
            this.txtBackAngleLeft.Text = "45";
            this.txtBackAngleLeft.Visible = false;
            // 
            // pboxBackAngle
            // 
            this.pboxBackAngle.Image = MimeRia.Modules.Design.Properties.Resources.No_Angle_Front;
            this.pboxBackAngle.Location = new System.Drawing.Point(172, 29);
            this.pboxBackAngle.Name = "pboxBackAngle";
            this.pboxBackAngle.Size = new System.Drawing.Size(172, 123);
            this.pboxBackAngle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pboxBackAngle.TabIndex = 3;
            this.pboxBackAngle.TabStop = false;
            // 
            // rdBackAngleCuts
            // 
            this.rdBackAngleCuts.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.rdBackAngleCuts.CheckedIndex = 0;
            valueListItem10.DataValue = "Default Item";
            valueListItem10.DisplayText = " No Angle";
            valueListItem11.DataValue = " Left";
            valueListItem12.DataValue = " Right";
            this.rdBackAngleCuts.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem10,
            valueListItem11,
            valueListItem12});
            this.rdBackAngleCuts.ItemSpacingHorizontal = 2;
            this.rdBackAngleCuts.ItemSpacingVertical = 12;
            this.rdBackAngleCuts.Location = new System.Drawing.Point(7, 29);
            this.rdBackAngleCuts.Name = "rdBackAngleCuts";
            this.rdBackAngleCuts.Size = new System.Drawing.Size(69, 102);
            this.rdBackAngleCuts.TabIndex = 1;
            this.rdBackAngleCuts.Text = " No Angle";
            this.rdBackAngleCuts.ValueChanged += new System.EventHandler(this.rdBackAngleCuts_ValueChanged);
            // 
            // BtnAddAngleCuts
            // 
            this.BtnAddAngleCuts.Location = new System.Drawing.Point(322, 199);
            this.BtnAddAngleCuts.Margin = new System.Windows.Forms.Padding(10);
            this.BtnAddAngleCuts.Name = "BtnAddAngleCuts";
            this.BtnAddAngleCuts.Size = new System.Drawing.Size(136, 23);
            this.BtnAddAngleCuts.TabIndex = 3;
            this.BtnAddAngleCuts.Text = "Add Angle Cuts";
            this.BtnAddAngleCuts.Click += new System.EventHandler(this.BtnAddAngleCuts_Click);
            // 
            // toolStrip1
            // 
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tBtnAddML,
            this.tBtnDelete,
            this.tBtnEditProduct,
            this.tBtnEditPlotLabel,
            this.tBtnEditQuantity,
            this.tBtnEditLength,
            this.tBtnSplitItem});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(857, 25);
            this.toolStrip1.TabIndex = 0;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // tBtnAddML
            // 
            this.tBtnAddML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tBtnAddML.Image = ((System.Drawing.Image)(resources.GetObject("tBtnAddML.Image")));
            this.tBtnAddML.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnAddML.Name = "tBtnAddML";
            this.tBtnAddML.Size = new System.Drawing.Size(23, 22);
            this.tBtnAddML.Text = "Add...";
            this.tBtnAddML.Click += new System.EventHandler(this.tBtnAddML_Click);
            // 
            // tBtnDelete
            // 
            this.tBtnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.tBtnDelete.Image = ((System.Drawing.Image)(resources.GetObject("tBtnDelete.Image")));
            this.tBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnDelete.Name = "tBtnDelete";
            this.tBtnDelete.Size = new System.Drawing.Size(23, 22);
            this.tBtnDelete.Text = "Delete";
            this.tBtnDelete.Click += new System.EventHandler(this.tBtnDelete_Click);
            // 
            // tBtnEditProduct
            // 
            this.tBtnEditProduct.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnEditProduct.Name = "tBtnEditProduct";
            this.tBtnEditProduct.Size = new System.Drawing.Size(60, 22);
            this.tBtnEditProduct.Text = "Product...";
            this.tBtnEditProduct.Click += new System.EventHandler(this.tBtnEditProduct_Click);
            // 
            // tBtnEditPlotLabel
            // 
            this.tBtnEditPlotLabel.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnEditPlotLabel.Name = "tBtnEditPlotLabel";
            this.tBtnEditPlotLabel.Size = new System.Drawing.Size(69, 22);
            this.tBtnEditPlotLabel.Text = "Plot Label...";
            this.tBtnEditPlotLabel.Click += new System.EventHandler(this.tBtnEditPlotLabel_Click);
            // 
            // tBtnEditQuantity
            // 
            this.tBtnEditQuantity.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnEditQuantity.Name = "tBtnEditQuantity";
            this.tBtnEditQuantity.Size = new System.Drawing.Size(65, 22);
            this.tBtnEditQuantity.Text = "Quantity...";
            this.tBtnEditQuantity.Click += new System.EventHandler(this.tBtnEditQuantity_Click);
            // 
            // tBtnEditLength
            // 
            this.tBtnEditLength.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnEditLength.Name = "tBtnEditLength";
            this.tBtnEditLength.Size = new System.Drawing.Size(56, 22);
            this.tBtnEditLength.Text = "Length...";
            this.tBtnEditLength.Click += new System.EventHandler(this.tBtnEditLength_Click);
            // 
            // tBtnSplitItem
            // 
            this.tBtnSplitItem.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tBtnSplitItem.Name = "tBtnSplitItem";
            this.tBtnSplitItem.Size = new System.Drawing.Size(43, 22);
            this.tBtnSplitItem.Text = "Split...";
            this.tBtnSplitItem.Click += new System.EventHandler(this.tBtnSplitItem_Click);
            // 
            // MainPanel
            // 
            this.MainPanel.Controls.Add(this.BasePanel2);
            this.MainPanel.Controls.Add(this.panel7);
            this.MainPanel.Controls.Add(this.splitter2);
            this.MainPanel.Controls.Add(this.BasePanel1);
            this.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.MainPanel.Location = new System.Drawing.Point(0, 25);
            this.MainPanel.Name = "MainPanel";
            this.MainPanel.Size = new System.Drawing.Size(857, 579);
            this.MainPanel.TabIndex = 1;
            // 
            // BasePanel2
            // 
            this.BasePanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.BasePanel2.Controls.Add(this.TabOperations);
            this.BasePanel2.Controls.Add(this.lblOperations);
            this.BasePanel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.BasePanel2.Location = new System.Drawing.Point(0, 238);
            this.BasePanel2.Name = "BasePanel2";
            this.BasePanel2.Size = new System.Drawing.Size(857, 294);
            this.BasePanel2.TabIndex = 6;
            // 
            // TabOperations
            // 
            this.TabOperations.Controls.Add(this.ultraTabSharedControlsPage1);
            this.TabOperations.Controls.Add(this.ultraTabPageControl1);
            this.TabOperations.Controls.Add(this.ultraTabPageControl3);
            this.TabOperations.Controls.Add(this.ultraTabPageControl4);
            this.TabOperations.Controls.Add(this.ultraTabPageControl5);
            this.TabOperations.Controls.Add(this.ultraTabPageControl6);
            this.TabOperations.Controls.Add(this.ultraTabPageControl7);
            this.TabOperations.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabOperations.Location = new System.Drawing.Point(0, 18);
            this.TabOperations.Name = "TabOperations";
            this.TabOperations.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.TabOperations.Size = new System.Drawing.Size(855, 274);
            this.TabOperations.TabIndex = 1;
            ultraTab1.Key = "JobTrim";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Job Trim";
            ultraTab2.Key = "Labels";
            ultraTab2.TabPage = this.ultraTabPageControl3;
            ultraTab2.Text = "Labels";
            ultraTab3.Key = "IntersectionMarks";
            ultraTab3.TabPage = this.ultraTabPageControl4;
            ultraTab3.Text = "Intersection Marks";
            ultraTab4.Key = "Holes";
            ultraTab4.TabPage = this.ultraTabPageControl5;
            ultraTab4.Text = "Holes";
            ultraTab5.Key = "BevelCuts";
            ultraTab5.TabPage = this.ultraTabPageControl6;
            ultraTab5.Text = "Bevel Cuts";
            ultraTab6.Key = "AngleCuts";
            ultraTab6.TabPage = this.ultraTabPageControl7;
            ultraTab6.Text = "Angle Cuts";
            this.TabOperations.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2,
            ultraTab3,
            ultraTab4,
            ultraTab5,
            ultraTab6});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(851, 248);
            // 
            // lblOperations
            // 
            appearance25.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance25.FontData.BoldAsString = "True";
            this.lblOperations.Appearance = appearance25;
            this.lblOperations.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblOperations.Location = new System.Drawing.Point(0, 0);
            this.lblOperations.Name = "lblOperations";
            this.lblOperations.Size = new System.Drawing.Size(855, 18);
            this.lblOperations.TabIndex = 0;
            this.lblOperations.Text = " Operations";
            // 
            // panel7
            // 
            this.panel7.Controls.Add(this.panel8);
            this.panel7.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel7.Location = new System.Drawing.Point(0, 532);
            this.panel7.Name = "panel7";
            this.panel7.Padding = new System.Windows.Forms.Padding(0, 12, 10, 12);
            this.panel7.Size = new System.Drawing.Size(857, 47);
            this.panel7.TabIndex = 5;
            // 
            // panel8
            // 
            this.panel8.Controls.Add(this.BtnCancel);
            this.panel8.Controls.Add(this.BtnOK);
            this.panel8.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel8.Location = new System.Drawing.Point(647, 12);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(200, 23);
            this.panel8.TabIndex = 1;
            // 
            // BtnCancel
            // 
            this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BtnCancel.Location = new System.Drawing.Point(125, 0);
            this.BtnCancel.Name = "BtnCancel";
            this.BtnCancel.Size = new System.Drawing.Size(75, 23);
            this.BtnCancel.TabIndex = 0;
            this.BtnCancel.Text = "Cancel";
            // 
            // BtnOK
            // 
            this.BtnOK.Location = new System.Drawing.Point(44, 0);
            this.BtnOK.Name = "BtnOK";
            this.BtnOK.Size = new System.Drawing.Size(75, 23);
            this.BtnOK.TabIndex = 0;
            this.BtnOK.Text = "OK";
            this.BtnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // splitter2
            // 
            this.splitter2.BackColor = System.Drawing.SystemColors.Control;
            this.splitter2.Dock = System.Windows.Forms.DockStyle.Top;
            this.splitter2.Location = new System.Drawing.Point(0, 234);
            this.splitter2.Name = "splitter2";
            this.splitter2.Size = new System.Drawing.Size(857, 4);
            this.splitter2.TabIndex = 3;
            this.splitter2.TabStop = false;
            // 
            // BasePanel1
            // 
            this.BasePanel1.Controls.Add(this.PanelSelectedItem);
            this.BasePanel1.Controls.Add(this.splitter1);
            this.BasePanel1.Controls.Add(this.PanelItems);
            this.BasePanel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.BasePanel1.Location = new System.Drawing.Point(0, 0);
            this.BasePanel1.Name = "BasePanel1";
            this.BasePanel1.Size = new System.Drawing.Size(857, 234);
            this.BasePanel1.TabIndex = 2;
            // 
            // PanelSelectedItem
            // 
            this.PanelSelectedItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.PanelSelectedItem.Controls.Add(this.panel2);
            this.PanelSelectedItem.Controls.Add(this.panel3);
            this.PanelSelectedItem.Controls.Add(this.ultraLabel1);
            this.PanelSelectedItem.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelSelectedItem.Location = new System.Drawing.Point(320, 0);
            this.PanelSelectedItem.Name = "PanelSelectedItem";
            this.PanelSelectedItem.Size = new System.Drawing.Size(537, 234);
            this.PanelSelectedItem.TabIndex = 4;
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.grdOperations);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel2.Location = new System.Drawing.Point(0, 17);
            this.panel2.Name = "panel2";
            this.panel2.Padding = new System.Windows.Forms.Padding(1, 5, 1, 0);
            this.panel2.Size = new System.Drawing.Size(535, 175);
            this.panel2.TabIndex = 3;
            // 
            // grdOperations
            // 
            appearance26.BackColor = System.Drawing.SystemColors.Window;
            appearance26.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.grdOperations.DisplayLayout.Appearance = appearance26;
            this.grdOperations.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            ultraGridColumn1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn1.AutoEdit = false;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn1.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(109, 16);
            ultraGridColumn1.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(109, 24);
            ultraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(102, 16);
            ultraGridColumn1.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(101, 24);
            ultraGridColumn1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn2.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn2.AutoEdit = false;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(107, 16);
            ultraGridColumn2.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(106, 24);
            ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 0);
            ultraGridColumn2.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(99, 24);
            ultraGridColumn2.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn2.Width = 80;
            ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn3.AutoEdit = false;
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(123, 16);
            ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(122, 24);
            ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(114, 0);
            ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(114, 24);
            ultraGridColumn3.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn3.Width = 149;
            ultraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn4.AutoEdit = false;
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(195, 16);
            ultraGridColumn4.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(194, 24);
            ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(180, 16);
            ultraGridColumn4.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(179, 24);
            ultraGridColumn4.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn4.Width = 49;
            ultraGridColumn5.AutoEdit = false;
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn5.Header.Caption = "";
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn5.Hidden = true;
            ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(21, 16);
            ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(20, 24);
            ultraGridColumn5.Width = 21;
            ultraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn6.Header.VisiblePosition = 5;
            ultraGridColumn6.Hidden = true;
            ultraGridColumn6.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn6.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(86, 16);
            ultraGridColumn6.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(85, 24);
            ultraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn7.Header.VisiblePosition = 6;
            ultraGridColumn7.Hidden = true;
            ultraGridColumn7.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn7.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(101, 16);
            ultraGridColumn7.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(100, 24);
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7});
            ultraGridBand1.UseRowLayout = true;
            this.grdOperations.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.grdOperations.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.grdOperations.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance27.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance27.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance27.BorderColor = System.Drawing.SystemColors.Window;
            this.grdOperations.DisplayLayout.GroupByBox.Appearance = appearance27;
            appearance28.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdOperations.DisplayLayout.GroupByBox.BandLabelAppearance = appearance28;
            this.grdOperations.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance29.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance29.BackColor2 = System.Drawing.SystemColors.Control;
            appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance29.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdOperations.DisplayLayout.GroupByBox.PromptAppearance = appearance29;
            this.grdOperations.DisplayLayout.MaxColScrollRegions = 1;
            this.grdOperations.DisplayLayout.MaxRowScrollRegions = 1;
            appearance30.BackColor = System.Drawing.SystemColors.Window;
            appearance30.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdOperations.DisplayLayout.Override.ActiveCellAppearance = appearance30;
            appearance31.BackColor = System.Drawing.SystemColors.Window;
            this.grdOperations.DisplayLayout.Override.CardAreaAppearance = appearance31;
            appearance32.BorderColor = System.Drawing.Color.Silver;
            appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdOperations.DisplayLayout.Override.CellAppearance = appearance32;
            this.grdOperations.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdOperations.DisplayLayout.Override.CellPadding = 0;
            appearance33.BackColor = System.Drawing.SystemColors.Control;
            appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance33.BorderColor = System.Drawing.SystemColors.Window;
            this.grdOperations.DisplayLayout.Override.GroupByRowAppearance = appearance33;
            appearance34.TextHAlignAsString = "Left";
            this.grdOperations.DisplayLayout.Override.HeaderAppearance = appearance34;
            this.grdOperations.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdOperations.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance35.BackColor = System.Drawing.SystemColors.Window;
            appearance35.BorderColor = System.Drawing.Color.Silver;
            this.grdOperations.DisplayLayout.Override.RowAppearance = appearance35;
            this.grdOperations.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement;
            this.grdOperations.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance36.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance36.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdOperations.DisplayLayout.Override.SelectedRowAppearance = appearance36;
            appearance37.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdOperations.DisplayLayout.Override.TemplateAddRowAppearance = appearance37;
            this.grdOperations.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdOperations.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdOperations.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.grdOperations.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdOperations.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grdOperations.Location = new System.Drawing.Point(1, 5);
            this.grdOperations.Name = "grdOperations";
            this.grdOperations.Size = new System.Drawing.Size(533, 170);
            this.grdOperations.TabIndex = 0;
            this.grdOperations.Text = "ultraGrid2";
            this.grdOperations.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.grdOperations_AfterSelectChange);
            this.grdOperations.KeyDown += new System.Windows.Forms.KeyEventHandler(this.grdOperations_KeyDown);
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.panel4);
            this.panel3.Controls.Add(this.RdOperations);
            this.panel3.Controls.Add(this.lblShow);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel3.Location = new System.Drawing.Point(0, 192);
            this.panel3.Name = "panel3";
            this.panel3.Padding = new System.Windows.Forms.Padding(12, 9, 12, 9);
            this.panel3.Size = new System.Drawing.Size(535, 40);
            this.panel3.TabIndex = 2;
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.BtnDeleteOperation);
            this.panel4.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel4.Location = new System.Drawing.Point(385, 9);
            this.panel4.Name = "panel4";
            this.panel4.Padding = new System.Windows.Forms.Padding(5, 0, 0, 0);
            this.panel4.Size = new System.Drawing.Size(138, 22);
            this.panel4.TabIndex = 2;
            // 
            // BtnDeleteOperation
            // 
            this.BtnDeleteOperation.Dock = System.Windows.Forms.DockStyle.Right;
            this.BtnDeleteOperation.Enabled = false;
            this.BtnDeleteOperation.Location = new System.Drawing.Point(8, 0);
            this.BtnDeleteOperation.Name = "BtnDeleteOperation";
            this.BtnDeleteOperation.Size = new System.Drawing.Size(130, 22);
            this.BtnDeleteOperation.TabIndex = 1;
            this.BtnDeleteOperation.Text = "Delete Operation";
            this.BtnDeleteOperation.Click += new System.EventHandler(this.BtnDeleteOperation_Click);
            // 
            // RdOperations
            // 
            this.RdOperations.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.RdOperations.CheckedIndex = 1;
            valueListItem13.DataValue = true;
            valueListItem13.DisplayText = "Common Operations";
            valueListItem14.DataValue = false;
            valueListItem14.DisplayText = "All Operations";
            this.RdOperations.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem13,
            valueListItem14});
            this.RdOperations.Location = new System.Drawing.Point(52, 14);
            this.RdOperations.Name = "RdOperations";
            this.RdOperations.Size = new System.Drawing.Size(307, 22);
            this.RdOperations.TabIndex = 1;
            this.RdOperations.Text = "All Operations";
            this.RdOperations.UseFlatMode = Infragistics.Win.DefaultableBoolean.False;
            this.RdOperations.ValueChanged += new System.EventHandler(this.RdOperations_ValueChanged);
            // 
            // lblShow
            // 
            this.lblShow.Location = new System.Drawing.Point(12, 14);
            this.lblShow.Name = "lblShow";
            this.lblShow.Size = new System.Drawing.Size(40, 22);
            this.lblShow.TabIndex = 0;
            this.lblShow.Text = "Show:";
            // 
            // ultraLabel1
            // 
            appearance38.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance38.FontData.BoldAsString = "True";
            this.ultraLabel1.Appearance = appearance38;
            this.ultraLabel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraLabel1.Location = new System.Drawing.Point(0, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(535, 17);
            this.ultraLabel1.TabIndex = 0;
            this.ultraLabel1.Text = " Operations for Selected Items ";
            // 
            // splitter1
            // 
            this.splitter1.BackColor = System.Drawing.SystemColors.Control;
            this.splitter1.Location = new System.Drawing.Point(316, 0);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(4, 234);
            this.splitter1.TabIndex = 1;
            this.splitter1.TabStop = false;
            // 
            // PanelItems
            // 
            this.PanelItems.BackColor = System.Drawing.SystemColors.Control;
            this.PanelItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.PanelItems.Controls.Add(this.panel1);
            this.PanelItems.Controls.Add(this.lblItems);
            this.PanelItems.Dock = System.Windows.Forms.DockStyle.Left;
            this.PanelItems.Location = new System.Drawing.Point(0, 0);
            this.PanelItems.Name = "PanelItems";
            this.PanelItems.Size = new System.Drawing.Size(316, 234);
            this.PanelItems.TabIndex = 3;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.panel6);
            this.panel1.Controls.Add(this.panel5);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 17);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(5, 5, 2, 0);
            this.panel1.Size = new System.Drawing.Size(314, 215);
            this.panel1.TabIndex = 1;
            // 
            // panel6
            // 
            this.panel6.Controls.Add(this.grdProducts);
            this.panel6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel6.Location = new System.Drawing.Point(5, 28);
            this.panel6.Name = "panel6";
            this.panel6.Padding = new System.Windows.Forms.Padding(1, 5, 1, 0);
            this.panel6.Size = new System.Drawing.Size(307, 187);
            this.panel6.TabIndex = 1;
            // 
            // grdProducts
            // 
            appearance39.BackColor = System.Drawing.SystemColors.Window;
            this.grdProducts.DisplayLayout.Appearance = appearance39;
            ultraGridColumn8.AutoEdit = false;
            ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn8.Header.Caption = "Plot Label";
            ultraGridColumn8.Header.VisiblePosition = 1;
            ultraGridColumn8.Width = 147;
            ultraGridColumn9.AutoEdit = false;
            ultraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn9.Header.Caption = "Quantity";
            ultraGridColumn9.Header.VisiblePosition = 2;
            ultraGridColumn9.Width = 70;
            ultraGridColumn10.AutoEdit = false;
            ultraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn10.Header.Caption = "Length";
            ultraGridColumn10.Header.VisiblePosition = 3;
            ultraGridColumn10.Width = 86;
            ultraGridColumn11.DataType = typeof(bool);
            ultraGridColumn11.Header.Caption = "";
            ultraGridColumn11.Header.VisiblePosition = 0;
            ultraGridColumn11.Hidden = true;
            ultraGridBand2.Columns.AddRange(new object[] {
            ultraGridColumn8,
            ultraGridColumn9,
            ultraGridColumn10,
            ultraGridColumn11});
            ultraGridBand2.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            ultraGridBand2.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.grdProducts.DisplayLayout.BandsSerializer.Add(ultraGridBand2);
            this.grdProducts.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance40.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            this.grdProducts.DisplayLayout.GroupByBox.Appearance = appearance40;
            appearance41.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdProducts.DisplayLayout.GroupByBox.BandLabelAppearance = appearance41;
            this.grdProducts.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance42.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance42.BackColor2 = System.Drawing.SystemColors.Control;
            appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance42.ForeColor = System.Drawing.SystemColors.GrayText;
            this.grdProducts.DisplayLayout.GroupByBox.PromptAppearance = appearance42;
            this.grdProducts.DisplayLayout.MaxColScrollRegions = 1;
            this.grdProducts.DisplayLayout.MaxRowScrollRegions = 1;
            appearance43.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance43.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdProducts.DisplayLayout.Override.ActiveCellAppearance = appearance43;
            appearance44.BackColor = System.Drawing.SystemColors.Window;
            this.grdProducts.DisplayLayout.Override.CardAreaAppearance = appearance44;
            appearance45.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.grdProducts.DisplayLayout.Override.CellAppearance = appearance45;
            this.grdProducts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.grdProducts.DisplayLayout.Override.CellPadding = 0;
            appearance46.BackColor = System.Drawing.SystemColors.Control;
            appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance46.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            this.grdProducts.DisplayLayout.Override.GroupByRowAppearance = appearance46;
            appearance47.TextHAlignAsString = "Left";
            this.grdProducts.DisplayLayout.Override.HeaderAppearance = appearance47;
            this.grdProducts.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.grdProducts.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance48.BackColor = System.Drawing.SystemColors.Window;
            appearance48.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdProducts.DisplayLayout.Override.HotTrackRowAppearance = appearance48;
            appearance49.BorderColor = System.Drawing.Color.Silver;
            this.grdProducts.DisplayLayout.Override.RowAppearance = appearance49;
            this.grdProducts.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement;
            this.grdProducts.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.grdProducts.DisplayLayout.Override.RowSelectorStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance50.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance50.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grdProducts.DisplayLayout.Override.SelectedCellAppearance = appearance50;
            appearance51.BackColor = System.Drawing.SystemColors.ControlLight;
            this.grdProducts.DisplayLayout.Override.TemplateAddRowAppearance = appearance51;
            this.grdProducts.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.grdProducts.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.grdProducts.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.grdProducts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdProducts.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.grdProducts.Location = new System.Drawing.Point(1, 5);
            this.grdProducts.Margin = new System.Windows.Forms.Padding(5);
            this.grdProducts.Name = "grdProducts";
            this.grdProducts.Size = new System.Drawing.Size(305, 182);
            this.grdProducts.TabIndex = 2;
            this.grdProducts.Text = "ultraGrid1";
            this.grdProducts.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.grdProducts_AfterSelectChange);
            this.grdProducts.DoubleClickCell += new Infragistics.Win.UltraWinGrid.DoubleClickCellEventHandler(this.grdProducts_DoubleClickCell);
            this.grdProducts.KeyDown += new System.Windows.Forms.KeyEventHandler(this.grdProducts_KeyDown);
            // 
            // panel5
            // 
            this.panel5.Controls.Add(this.CboProducts);
            this.panel5.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel5.Location = new System.Drawing.Point(5, 5);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(307, 23);
            this.panel5.TabIndex = 0;
            // 
            // CboProducts
            // 
            this.CboProducts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.CboProducts.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.CboProducts.Location = new System.Drawing.Point(0, 0);
            this.CboProducts.Margin = new System.Windows.Forms.Padding(5);
            this.CboProducts.Name = "CboProducts";
            this.CboProducts.Size = new System.Drawing.Size(307, 21);
            this.CboProducts.TabIndex = 1;
            this.CboProducts.SelectionChanged += new System.EventHandler(this.CboProducts_SelectionChanged);
            // 
            // lblItems
            // 
            appearance52.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance52.BorderColor = System.Drawing.SystemColors.Desktop;
            appearance52.FontData.BoldAsString = "True";
            this.lblItems.Appearance = appearance52;
            this.lblItems.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblItems.Location = new System.Drawing.Point(0, 0);
            this.lblItems.Name = "lblItems";
            this.lblItems.Size = new System.Drawing.Size(314, 17);
            this.lblItems.TabIndex = 0;
            this.lblItems.Text = " Items";
            // 
            // EditMaterialListView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BtnCancel;
            this.ClientSize = new System.Drawing.Size(857, 604);
            this.Controls.Add(this.MainPanel);
            this.Controls.Add(this.toolStrip1);
            this.Name = "EditMaterialListView";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Material List";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EditMaterialListView_FormClosing);
            this.ultraTabPageControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.JobTrim)).EndInit();
            this.JobTrim.ResumeLayout(false);
            this.ultraTabPageControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Labels)).EndInit();
            this.Labels.ResumeLayout(false);
            this.Labels.PerformLayout();
            this.ultraTabPageControl4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            this.ultraTabPageControl5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Holes)).EndInit();
            this.Holes.ResumeLayout(false);
            this.Holes.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxHoles)).EndInit();
            this.ultraTabPageControl6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.BevelCuts)).EndInit();
            this.BevelCuts.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.FrontBevelCuts)).EndInit();
            this.FrontBevelCuts.ResumeLayout(false);
            this.FrontBevelCuts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBevelFront)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdFrontBevelCuts)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BackBevelCuts)).EndInit();
            this.BackBevelCuts.ResumeLayout(false);
            this.BackBevelCuts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBevelBack)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdBackBevelCuts)).EndInit();
            this.ultraTabPageControl7.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.AngleCuts)).EndInit();
            this.AngleCuts.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.frontAngleCuts)).EndInit();
            this.frontAngleCuts.ResumeLayout(false);
            this.frontAngleCuts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxFrontAngle)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdFrontAngleCuts)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BackAngleCuts)).EndInit();
            this.BackAngleCuts.ResumeLayout(false);
            this.BackAngleCuts.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pboxBackAngle)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdBackAngleCuts)).EndInit();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.MainPanel.ResumeLayout(false);
            this.BasePanel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.TabOperations)).EndInit();
            this.TabOperations.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.BasePanel1.ResumeLayout(false);
            this.PanelSelectedItem.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdOperations)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.RdOperations)).EndInit();
            this.PanelItems.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdProducts)).EndInit();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CboProducts)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton tBtnAddML;
        private System.Windows.Forms.ToolStripButton tBtnSplitItem;
        private System.Windows.Forms.ToolStripButton tBtnDelete;
        private System.Windows.Forms.ToolStripButton tBtnEditPlotLabel;
        private System.Windows.Forms.ToolStripButton tBtnEditQuantity;
        private System.Windows.Forms.ToolStripButton tBtnEditLength;
        private System.Windows.Forms.ToolStripButton tBtnEditProduct;
        private System.Windows.Forms.Panel MainPanel;
        private System.Windows.Forms.Panel PanelItems;
        private Infragistics.Win.Misc.UltraLabel lblItems;
        private System.Windows.Forms.Panel BasePanel1;
        private System.Windows.Forms.Panel PanelSelectedItem;
        private System.Windows.Forms.Splitter splitter1;
        private System.Windows.Forms.Splitter splitter2;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private System.Windows.Forms.Panel panel1;
        private Infragistics.Win.UltraWinGrid.UltraGrid grdProducts;
        private System.Windows.Forms.Panel panel2;
        private Infragistics.Win.UltraWinGrid.UltraGrid grdOperations;
        private System.Windows.Forms.Panel panel3;
        private Infragistics.Win.Misc.UltraLabel lblShow;
        private System.Windows.Forms.Panel panel4;
        private Infragistics.Win.Misc.UltraButton BtnDeleteOperation;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet RdOperations;
        private System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Panel BasePanel2;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl TabOperations;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.Misc.UltraGroupBox JobTrim;
        private Infragistics.Win.Misc.UltraButton BtnAddJobTrim;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ChbxIncludePetMarkX;
        private Infragistics.Win.Misc.UltraLabel lblJobTrim;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl3;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl4;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl5;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl6;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl7;
        private Infragistics.Win.Misc.UltraLabel lblOperations;
        private System.Windows.Forms.Panel panel7;
        private Infragistics.Win.Misc.UltraButton BtnCancel;
        private Infragistics.Win.Misc.UltraButton BtnOK;
        private System.Windows.Forms.Panel panel8;
        private Infragistics.Win.Misc.UltraGroupBox Labels;
        private Infragistics.Win.Misc.UltraButton BtnAddLabel;
        private Infragistics.Win.Misc.UltraLabel lblLabel;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth JobTrimLength;
        private System.Windows.Forms.TextBox tbLabelsLabel;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth LabelsLocationLength;
        private Infragistics.Win.Misc.UltraLabel lblLocation;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private System.Windows.Forms.TextBox tbIntersectionMarksLabel;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth DeltaLength;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth IntersectionLength;
        private Infragistics.Win.Misc.UltraLabel lblDelta;
        private Infragistics.Win.Misc.UltraButton btnAddIntersectionMarks;
        private Infragistics.Win.Misc.UltraLabel lblIntersection;
        private Infragistics.Win.Misc.UltraLabel lblIntersectionMarkslabel;
        private Infragistics.Win.Misc.UltraGroupBox Holes;
        private System.Windows.Forms.TextBox tbHoleLabel;
        private Infragistics.Win.Misc.UltraButton BtnAddHole;
        private Infragistics.Win.Misc.UltraLabel lblHolesLabel;
        private Infragistics.Win.Misc.UltraLabel lblHoleShape;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chBxIncludeHolelabel;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chbxIncludeMark;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor chBxHoleOffsetFromCenter;
        private Infragistics.Win.Misc.UltraGroupBox BevelCuts;
        private Infragistics.Win.Misc.UltraButton BtnAddBevelCuts;
        private Infragistics.Win.Misc.UltraGroupBox FrontBevelCuts;
        private Infragistics.Win.Misc.UltraGroupBox BackBevelCuts;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdBackBevelCuts;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdFrontBevelCuts;
        private Infragistics.Win.Misc.UltraGroupBox AngleCuts;
        private Infragistics.Win.Misc.UltraGroupBox frontAngleCuts;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdFrontAngleCuts;
        private Infragistics.Win.Misc.UltraGroupBox BackAngleCuts;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdBackAngleCuts;
        private Infragistics.Win.Misc.UltraButton BtnAddAngleCuts;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor CboProducts;
        private System.Windows.Forms.PictureBox pboxBevelFront;
        private System.Windows.Forms.PictureBox pboxBevelBack;
        private System.Windows.Forms.PictureBox pboxFrontAngle;
        private System.Windows.Forms.PictureBox pboxBackAngle;
        private System.Windows.Forms.Label lblBackBevelRight;
        private System.Windows.Forms.Label lblBackBevelLeft;
        private System.Windows.Forms.TextBox txtBackBevelRight;
        private System.Windows.Forms.TextBox txtBackBevelLeft;
        private System.Windows.Forms.Label lblFrontAngleRight;
        private System.Windows.Forms.Label lblFrontAngleLeft;
        private System.Windows.Forms.TextBox txtFrontAngleRight;
        private System.Windows.Forms.TextBox txtFrontAngleLeft;
        private System.Windows.Forms.Label lblBackAngleRight;
        private System.Windows.Forms.Label lblBackAngleLeft;
        private System.Windows.Forms.TextBox txtBackAngleRight;
        private System.Windows.Forms.TextBox txtBackAngleLeft;
        private System.Windows.Forms.Label lblFrontBevelRight;
        private System.Windows.Forms.Label lblFrontBevelLeft;
        private System.Windows.Forms.TextBox txtFrontBevelRight;
        private System.Windows.Forms.TextBox txtFrontBevelLeft;
        private System.Windows.Forms.PictureBox pboxHoles;
        private System.Windows.Forms.ComboBox cboHoleShape;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth cntrlHoleHeight;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth cntrlHoleDistance;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth cntrlHoleOffsetFromEdge;
        private MimeRia.Modules.Design.Views.DesignUserControls.LenInFeetInchesSixteenth cntrlHoleWidth;
        private Infragistics.Win.Misc.UltraButton btnIntersectProduct;
    }
}
