#pragma warning disable 1591

namespace MimeRia.Modules.CutOptimizer {
    
    
    public partial class BatchDetailView : MimeRia.Infrastructure.Library.UI.bribeLioUserControlBase, IBatchDetailView {
        
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponentPart2() {
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Job", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobID");
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("SiteId");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobName");
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobGroup");
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WorkflowJobType");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobProcessCollection");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("State");
            Infragistics.Win.Appearance appearance75 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance76 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobSubType");
            Infragistics.Win.Appearance appearance77 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance78 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobNumber");
            Infragistics.Win.Appearance appearance79 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance80 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn10 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OutfeedOptimization");
            Infragistics.Win.Appearance appearance83 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance84 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn11 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobLocation");
            Infragistics.Win.Appearance appearance85 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance86 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn12 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes");
            Infragistics.Win.Appearance appearance87 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance88 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn13 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CreationDate", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.Appearance appearance89 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance90 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn14 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ShipDate");
            Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance96 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn15 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductCollection");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn16 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Status");
            Infragistics.Win.Appearance appearance97 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance98 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn17 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Size");
            Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance100 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn18 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlanLevel");
            Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn19 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlanName");
            Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn20 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Project");
            Infragistics.Win.Appearance appearance107 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance108 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn21 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Site");
            Infragistics.Win.Appearance appearance109 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance110 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn22 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("UID");
            Infragistics.Win.Appearance appearance111 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance112 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn23 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("FullPathName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn24 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("NodeType");
            Infragistics.Win.Appearance appearance113 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance114 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn25 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon");
            Infragistics.Win.Appearance appearance115 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance116 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn26 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsNew");
            Infragistics.Win.Appearance appearance117 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance118 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn27 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ParentID");
            Infragistics.Win.Appearance appearance119 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance120 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn28 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ChildID");
            Infragistics.Win.Appearance appearance123 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance124 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn29 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Version");
            Infragistics.Win.Appearance appearance125 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance126 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn30 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ParentVersion");
            Infragistics.Win.Appearance appearance127 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance128 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn31 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Description");
            Infragistics.Win.Appearance appearance129 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance130 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn32 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("HasChildren");
            Infragistics.Win.Appearance appearance131 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance132 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn33 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EntityAction");
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings1 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Formula, null, "Site", 20, true, "Job", 0, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "Site", 20, true);
            Infragistics.Win.Appearance appearance133 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance134 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings2 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Count, null, "JobName", 2, true, "Job", 0, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "JobName", 2, true);
            Infragistics.Win.Appearance appearance135 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance136 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.SummarySettings summarySettings3 = new Infragistics.Win.UltraWinGrid.SummarySettings("", Infragistics.Win.UltraWinGrid.SummaryType.Formula, null, "OutfeedOptimization", 9, true, "Job", 0, Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn, "OutfeedOptimization", 9, true);
            Infragistics.Win.Appearance appearance137 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance138 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance139 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance140 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance141 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance142 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance143 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance144 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance145 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance146 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance147 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance148 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance149 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance150 = new Infragistics.Win.Appearance();
            this.productsInBatchUltraGrid.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.productsInBatchUltraGrid_InitializeRow);
            // 
            // productsInBatchBindingSource
            // 
            this.productsInBatchBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Product);
            // 
            // ultraLabel3
            // 
            appearance27.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance27.TextHAlignAsString = "Left";
            appearance27.TextVAlignAsString = "Middle";
            this.ultraLabel3.Appearance = appearance27;
            this.ultraLabel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraLabel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.ultraLabel3.Location = new System.Drawing.Point(0, 0);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(364, 23);
            this.ultraLabel3.TabIndex = 2;
            this.ultraLabel3.Text = "  Products in Batch";
            // 
            // panel3
            // 
            this.panel3.AutoScroll = true;
            this.panel3.Controls.Add(this.jobsInBatchUltraGrid);
            this.panel3.Controls.Add(this.ultraLabel1);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(378, 308);
            this.panel3.TabIndex = 7;
            // 
            // jobsInBatchUltraGrid
            // 
            this.jobsInBatchUltraGrid.DataMember = "JobsInBatch";
            this.jobsInBatchUltraGrid.DataSource = this.batchBindingSource;
            appearance30.BackColor = System.Drawing.SystemColors.Window;
            appearance30.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.jobsInBatchUltraGrid.DisplayLayout.Appearance = appearance30;
            this.jobsInBatchUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            ultraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance41.TextVAlignAsString = "Middle";
            ultraGridColumn1.CellAppearance = appearance41;
            appearance42.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn1.Header.Appearance = appearance42;
            ultraGridColumn1.Header.VisiblePosition = 1;
            ultraGridColumn1.Hidden = true;
            ultraGridColumn2.Header.VisiblePosition = 16;
            ultraGridColumn2.Hidden = true;
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance61.TextVAlignAsString = "Middle";
            ultraGridColumn3.CellAppearance = appearance61;
            appearance62.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn3.Header.Appearance = appearance62;
            ultraGridColumn3.Header.Caption = "Job";
            ultraGridColumn3.Header.VisiblePosition = 15;
            ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(140, 20);
            ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(139, 24);
            ultraGridColumn3.RowLayoutColumnInfo.OriginX = 2;
            ultraGridColumn3.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 20);
            ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
            ultraGridColumn3.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn3.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn3.Width = 107;
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance69.TextVAlignAsString = "Middle";
            ultraGridColumn4.CellAppearance = appearance69;
            appearance70.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn4.Header.Appearance = appearance70;
            ultraGridColumn4.Header.VisiblePosition = 20;
            ultraGridColumn4.Hidden = true;
            ultraGridColumn5.Header.VisiblePosition = 12;
            ultraGridColumn6.Header.VisiblePosition = 9;
            ultraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance75.TextVAlignAsString = "Middle";
            ultraGridColumn7.CellAppearance = appearance75;
            appearance76.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn7.Header.Appearance = appearance76;
            ultraGridColumn7.Header.VisiblePosition = 14;
            ultraGridColumn7.Hidden = true;
            ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance77.TextVAlignAsString = "Middle";
            ultraGridColumn8.CellAppearance = appearance77;
            appearance78.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn8.Header.Appearance = appearance78;
            ultraGridColumn8.Header.VisiblePosition = 19;
            ultraGridColumn8.Hidden = true;
            ultraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance79.TextVAlignAsString = "Middle";
            ultraGridColumn9.CellAppearance = appearance79;
            appearance80.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn9.Header.Appearance = appearance80;
            ultraGridColumn9.Header.VisiblePosition = 13;
            ultraGridColumn9.Hidden = true;
            ultraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance83.TextVAlignAsString = "Middle";
            ultraGridColumn10.CellAppearance = appearance83;
            appearance84.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn10.Header.Appearance = appearance84;
            ultraGridColumn10.Header.Caption = "Outfeed Opt.";
            ultraGridColumn10.Header.VisiblePosition = 31;
            ultraGridColumn10.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(114, 20);
            ultraGridColumn10.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(113, 24);
            ultraGridColumn10.RowLayoutColumnInfo.OriginX = 6;
            ultraGridColumn10.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(102, 20);
            ultraGridColumn10.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(101, 24);
            ultraGridColumn10.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn10.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn10.Width = 91;
            ultraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance85.TextVAlignAsString = "Middle";
            ultraGridColumn11.CellAppearance = appearance85;
            appearance86.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn11.Header.Appearance = appearance86;
            ultraGridColumn11.Header.VisiblePosition = 8;
            ultraGridColumn11.Hidden = true;
            ultraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance87.TextVAlignAsString = "Middle";
            ultraGridColumn12.CellAppearance = appearance87;
            appearance88.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn12.Header.Appearance = appearance88;
            ultraGridColumn12.Header.VisiblePosition = 21;
            ultraGridColumn12.Hidden = true;
            ultraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance89.TextVAlignAsString = "Middle";
            ultraGridColumn13.CellAppearance = appearance89;
            appearance90.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn13.Header.Appearance = appearance90;
            ultraGridColumn13.Header.VisiblePosition = 2;
            ultraGridColumn13.Hidden = true;
            ultraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance95.TextVAlignAsString = "Middle";
            ultraGridColumn14.CellAppearance = appearance95;
            appearance96.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn14.Header.Appearance = appearance96;
            ultraGridColumn14.Header.VisiblePosition = 27;
            ultraGridColumn14.Hidden = true;
            ultraGridColumn15.Header.VisiblePosition = 10;
            ultraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance97.TextVAlignAsString = "Middle";
            ultraGridColumn16.CellAppearance = appearance97;
            appearance98.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn16.Header.Appearance = appearance98;
            ultraGridColumn16.Header.VisiblePosition = 17;
            ultraGridColumn16.Hidden = true;
            ultraGridColumn17.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance99.TextVAlignAsString = "Middle";
            ultraGridColumn17.CellAppearance = appearance99;
            appearance100.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn17.Header.Appearance = appearance100;
            ultraGridColumn17.Header.VisiblePosition = 3;
            ultraGridColumn17.Hidden = true;
            ultraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance101.TextVAlignAsString = "Middle";
            ultraGridColumn18.CellAppearance = appearance101;
            appearance102.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn18.Header.Appearance = appearance102;
            ultraGridColumn18.Header.VisiblePosition = 26;
            ultraGridColumn18.Hidden = true;
            ultraGridColumn19.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance105.TextVAlignAsString = "Middle";
            ultraGridColumn19.CellAppearance = appearance105;
            appearance106.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn19.Header.Appearance = appearance106;
            ultraGridColumn19.Header.VisiblePosition = 6;
            ultraGridColumn19.Hidden = true;
            ultraGridColumn20.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance107.TextVAlignAsString = "Middle";
            ultraGridColumn20.CellAppearance = appearance107;
            appearance108.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn20.Header.Appearance = appearance108;
            ultraGridColumn20.Header.VisiblePosition = 11;
            ultraGridColumn20.Hidden = true;
            ultraGridColumn21.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance109.TextVAlignAsString = "Middle";
            ultraGridColumn21.CellAppearance = appearance109;
            appearance110.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn21.Header.Appearance = appearance110;
            ultraGridColumn21.Header.VisiblePosition = 7;
            ultraGridColumn21.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(107, 20);
            ultraGridColumn21.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(107, 24);
            ultraGridColumn21.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn21.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn21.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(98, 20);
            ultraGridColumn21.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
            ultraGridColumn21.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn21.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn21.Width = 78;
            ultraGridColumn22.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance111.TextVAlignAsString = "Middle";
            ultraGridColumn22.CellAppearance = appearance111;
            appearance112.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn22.Header.Appearance = appearance112;
            ultraGridColumn22.Header.VisiblePosition = 32;
            ultraGridColumn22.Hidden = true;
            ultraGridColumn23.Header.VisiblePosition = 28;
            ultraGridColumn23.Hidden = true;
            ultraGridColumn24.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance113.TextVAlignAsString = "Middle";
            ultraGridColumn24.CellAppearance = appearance113;
            appearance114.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn24.Header.Appearance = appearance114;
            ultraGridColumn24.Header.VisiblePosition = 0;
            ultraGridColumn24.Hidden = true;
            ultraGridColumn25.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance115.TextVAlignAsString = "Middle";
            ultraGridColumn25.CellAppearance = appearance115;
            appearance116.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn25.Header.Appearance = appearance116;
            ultraGridColumn25.Header.VisiblePosition = 4;
            ultraGridColumn25.Hidden = true;
            ultraGridColumn26.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance117.TextVAlignAsString = "Middle";
            ultraGridColumn26.CellAppearance = appearance117;
            appearance118.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn26.Header.Appearance = appearance118;
            ultraGridColumn26.Header.VisiblePosition = 18;
            ultraGridColumn26.Hidden = true;
            ultraGridColumn27.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance119.TextVAlignAsString = "Middle";
            ultraGridColumn27.CellAppearance = appearance119;
            appearance120.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn27.Header.Appearance = appearance120;
            ultraGridColumn27.Header.VisiblePosition = 5;
            ultraGridColumn27.Hidden = true;
            ultraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance123.TextVAlignAsString = "Middle";
            ultraGridColumn28.CellAppearance = appearance123;
            appearance124.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn28.Header.Appearance = appearance124;
            ultraGridColumn28.Header.VisiblePosition = 25;
            ultraGridColumn28.Hidden = true;
            ultraGridColumn29.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance125.TextVAlignAsString = "Middle";
            ultraGridColumn29.CellAppearance = appearance125;
            appearance126.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn29.Header.Appearance = appearance126;
            ultraGridColumn29.Header.VisiblePosition = 30;
            ultraGridColumn29.Hidden = true;
            ultraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance127.TextVAlignAsString = "Middle";
            ultraGridColumn30.CellAppearance = appearance127;
            appearance128.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn30.Header.Appearance = appearance128;
            ultraGridColumn30.Header.VisiblePosition = 24;
            ultraGridColumn30.Hidden = true;
            ultraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance129.TextVAlignAsString = "Middle";
            ultraGridColumn31.CellAppearance = appearance129;
            appearance130.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn31.Header.Appearance = appearance130;
            ultraGridColumn31.Header.VisiblePosition = 29;
            ultraGridColumn31.Hidden = true;
            ultraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance131.TextVAlignAsString = "Middle";
            ultraGridColumn32.CellAppearance = appearance131;
            appearance132.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn32.Header.Appearance = appearance132;
            ultraGridColumn32.Header.VisiblePosition = 22;
            ultraGridColumn32.Hidden = true;
            ultraGridColumn33.Header.VisiblePosition = 23;
            ultraGridColumn33.Hidden = true;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9,
            ultraGridColumn10,
            ultraGridColumn11,
            ultraGridColumn12,
            ultraGridColumn13,
            ultraGridColumn14,
            ultraGridColumn15,
            ultraGridColumn16,
            ultraGridColumn17,
            ultraGridColumn18,
            ultraGridColumn19,
            ultraGridColumn20,
            ultraGridColumn21,
            ultraGridColumn22,
            ultraGridColumn23,
            ultraGridColumn24,
            ultraGridColumn25,
            ultraGridColumn26,
            ultraGridColumn27,
            ultraGridColumn28,
            ultraGridColumn29,
            ultraGridColumn30,
            ultraGridColumn31,
            ultraGridColumn32,
            ultraGridColumn33});
            ultraGridBand1.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid;
            ultraGridBand1.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance133.BorderColor = System.Drawing.SystemColors.ControlDark;
            summarySettings1.Appearance = appearance133;
            summarySettings1.DisplayFormat = " ";
            summarySettings1.GroupBySummaryValueAppearance = appearance134;
            appearance135.BorderColor = System.Drawing.SystemColors.ControlDark;
            summarySettings2.Appearance = appearance135;
            summarySettings2.DisplayFormat = "{0} Jobs";
            summarySettings2.GroupBySummaryValueAppearance = appearance136;
            appearance137.BorderColor = System.Drawing.SystemColors.ControlDark;
            summarySettings3.Appearance = appearance137;
            summarySettings3.DisplayFormat = " ";
            summarySettings3.GroupBySummaryValueAppearance = appearance138;
            ultraGridBand1.Summaries.AddRange(new Infragistics.Win.UltraWinGrid.SummarySettings[] {
            summarySettings1,
            summarySettings2,
            summarySettings3});
            ultraGridBand1.UseRowLayout = true;
            this.jobsInBatchUltraGrid.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.jobsInBatchUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.jobsInBatchUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance139.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance139.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance139.BorderColor = System.Drawing.SystemColors.Window;
            this.jobsInBatchUltraGrid.DisplayLayout.GroupByBox.Appearance = appearance139;
            appearance140.ForeColor = System.Drawing.SystemColors.GrayText;
            this.jobsInBatchUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance140;
            this.jobsInBatchUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance141.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance141.BackColor2 = System.Drawing.SystemColors.Control;
            appearance141.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal;
            appearance141.ForeColor = System.Drawing.SystemColors.GrayText;
            this.jobsInBatchUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance141;
            this.jobsInBatchUltraGrid.DisplayLayout.MaxBandDepth = 1;
            this.jobsInBatchUltraGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.jobsInBatchUltraGrid.DisplayLayout.MaxRowScrollRegions = 1;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance142.BackColor = System.Drawing.SystemColors.Window;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.CardAreaAppearance = appearance142;
            appearance143.BorderColor = System.Drawing.Color.Silver;
            appearance143.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.CellAppearance = appearance143;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.CellPadding = 2;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn;
            appearance144.BackColor = System.Drawing.SystemColors.Control;
            appearance144.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance144.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance144.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal;
            appearance144.BorderColor = System.Drawing.SystemColors.Window;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.GroupByRowAppearance = appearance144;
            appearance145.TextHAlignAsString = "Left";
            this.jobsInBatchUltraGrid.DisplayLayout.Override.HeaderAppearance = appearance145;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance146.BackColor = System.Drawing.SystemColors.Window;
            appearance146.BorderColor = System.Drawing.Color.Silver;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.RowAppearance = appearance146;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed;
            appearance147.BackHatchStyle = Infragistics.Win.BackHatchStyle.None;
            appearance147.BorderColor = System.Drawing.Color.Gray;
            appearance147.BorderColor2 = System.Drawing.Color.Silver;
            appearance147.BorderColor3DBase = System.Drawing.Color.Silver;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.SummaryFooterAppearance = appearance147;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance148.BackColor = System.Drawing.SystemColors.ControlLight;
            this.jobsInBatchUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance148;
            this.jobsInBatchUltraGrid.DisplayLayout.PriorityScrolling = true;
            this.jobsInBatchUltraGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.jobsInBatchUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.jobsInBatchUltraGrid.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.jobsInBatchUltraGrid.Location = new System.Drawing.Point(0, 23);
            this.jobsInBatchUltraGrid.Name = "jobsInBatchUltraGrid";
            this.jobsInBatchUltraGrid.Size = new System.Drawing.Size(378, 285);
            this.jobsInBatchUltraGrid.TabIndex = 2;
            this.jobsInBatchUltraGrid.Text = "ultraGrid1";
            // 
            // batchBindingSource
            // 
            this.batchBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Batch);
            // 
            // ultraLabel1
            // 
            appearance149.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance149.TextHAlignAsString = "Left";
            appearance149.TextVAlignAsString = "Middle";
            this.ultraLabel1.Appearance = appearance149;
            this.ultraLabel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraLabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.ultraLabel1.Location = new System.Drawing.Point(0, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(378, 23);
            this.ultraLabel1.TabIndex = 1;
            this.ultraLabel1.Text = " Jobs in Batch";
            // 
            // splitter1
            // 
            this.splitter1.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.splitter1.Dock = System.Windows.Forms.DockStyle.Top;
            this.splitter1.Location = new System.Drawing.Point(1, 393);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(742, 1);
            this.splitter1.TabIndex = 10;
            this.splitter1.TabStop = false;
            // 
            // splitter2
            // 
            this.splitter2.Location = new System.Drawing.Point(0, 393);
            this.splitter2.Name = "splitter2";
            this.splitter2.Size = new System.Drawing.Size(1, 309);
            this.splitter2.TabIndex = 8;
            this.splitter2.TabStop = false;
            // 
            // panel5
            // 
            this.panel5.Controls.Add(this.splitter4);
            this.panel5.Controls.Add(this.panel7);
            this.panel5.Controls.Add(this.panel6);
            this.panel5.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel5.Location = new System.Drawing.Point(0, 23);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(743, 370);
            this.panel5.TabIndex = 1;
            // 
            // splitter4
            // 
            this.splitter4.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.splitter4.Dock = System.Windows.Forms.DockStyle.Top;
            this.splitter4.Location = new System.Drawing.Point(0, 148);
            this.splitter4.Name = "splitter4";
            this.splitter4.Size = new System.Drawing.Size(743, 3);
            this.splitter4.TabIndex = 4;
            this.splitter4.TabStop = false;
            // 
            // panel7
            // 
            this.panel7.Controls.Add(this.availableProductsUltraGrid);
            this.panel7.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel7.Location = new System.Drawing.Point(0, 148);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(743, 222);
            this.panel7.TabIndex = 3;
            // 
            // availableProductsUltraGrid
            // 
            this.availableProductsUltraGrid.DataSource = this.availableProductsBindingSource;
            appearance150.BackColor = System.Drawing.SystemColors.Window;
            appearance150.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.availableProductsUltraGrid.DisplayLayout.Appearance = appearance150;
            this.availableProductsUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
        }
    }
}

#pragma warning restore 1591
