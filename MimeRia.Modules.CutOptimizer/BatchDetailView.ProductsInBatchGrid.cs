/*
 * Builds the view's controls, sets up the products grid's columns and summaries, then runs four
 * more setup parts.
 */
using System.Drawing;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.CutOptimizer
{
    public partial class BatchDetailView : bribeLioUserControlBase, IBatchDetailView
    {
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance layoutAppearance = new Infragistics.Win.Appearance();
            UltraGridBand productBand = new UltraGridBand("Product", -1);
            UltraGridColumn calculatedBundleCountColumn = new UltraGridColumn("CalculatedBundleCount");
            Infragistics.Win.Appearance calculatedBundleCountCellAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn panelNumberColumn = new UltraGridColumn("PanelNumber");
            UltraGridColumn unitSizeColumn = new UltraGridColumn("UnitSize");
            Infragistics.Win.Appearance unitSizeCellAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn jobStatusColumn = new UltraGridColumn("JobStatus");
            UltraGridColumn productNameColumn = new UltraGridColumn("ProductName");
            Infragistics.Win.Appearance productNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productNameHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn jobIdColumn = new UltraGridColumn("JobID");
            Infragistics.Win.Appearance jobIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance jobIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn levelColumn = new UltraGridColumn("Level");
            Infragistics.Win.Appearance levelCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance levelHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn jobNameColumn = new UltraGridColumn("JobName");
            Infragistics.Win.Appearance jobNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance jobNameHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn outfeedOptimizationColumn = new UltraGridColumn("OutfeedOptimization");
            Infragistics.Win.Appearance outfeedOptimizationCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance outfeedOptimizationHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn productIdColumn = new UltraGridColumn("ProductID");
            Infragistics.Win.Appearance productIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn productQuantityColumn = new UltraGridColumn("ProductQuantity");
            Infragistics.Win.Appearance productQuantityCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productQuantityHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn lengthDescriptionColumn = new UltraGridColumn("LengthDescription");
            Infragistics.Win.Appearance lengthDescriptionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance lengthDescriptionHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn isBlockingColumn = new UltraGridColumn("IsBlocking");
            Infragistics.Win.Appearance isBlockingCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isBlockingHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn isCuttableColumn = new UltraGridColumn("IsCuttable");
            Infragistics.Win.Appearance isCuttableCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isCuttableHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn markOperationsColumn = new UltraGridColumn("MarkOperations");
            UltraGridColumn cutOperationsColumn = new UltraGridColumn("CutOperations");
            UltraGridColumn uomColumn = new UltraGridColumn("UOM");
            UltraGridColumn productDepthColumn = new UltraGridColumn("ProductDepth");
            UltraGridColumn cadIdColumn = new UltraGridColumn("CADID");
            UltraGridColumn stateColumn = new UltraGridColumn("State");
            UltraGridColumn pieceFunctionColumn = new UltraGridColumn("PieceFunction");
            UltraGridColumn bundleNumberColumn = new UltraGridColumn("BundleNumber", -1, null, 0, SortIndicator.Ascending, false);
            Infragistics.Win.Appearance bundleNumberCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance bundleNumberHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn decimalLengthColumn = new UltraGridColumn("DecimalLength");
            Infragistics.Win.Appearance decimalLengthCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance decimalLengthHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn plotLabelColumn = new UltraGridColumn("PlotLabel");
            Infragistics.Win.Appearance plotLabelCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance plotLabelHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn productCollectionColumn = new UltraGridColumn("ProductCollection");
            UltraGridColumn cutOrderColumn = new UltraGridColumn("CutOrder");
            Infragistics.Win.Appearance cutOrderCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cutOrderHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn materialListDetailIdColumn = new UltraGridColumn("MaterialListDetailID");
            Infragistics.Win.Appearance materialListDetailIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance materialListDetailIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn materialListDetailRootIdColumn = new UltraGridColumn("MaterailListDetailRootID");
            Infragistics.Win.Appearance materialListDetailRootIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance materialListDetailRootIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn linearFootageColumn = new UltraGridColumn("LinearFootage");
            Infragistics.Win.Appearance linearFootageCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance linearFootageHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn siteNameColumn = new UltraGridColumn("SiteName");
            Infragistics.Win.Appearance siteNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance siteNameHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn isBatchedColumn = new UltraGridColumn("IsBatched");
            Infragistics.Win.Appearance isBatchedCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isBatchedHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn projectGroupColumn = new UltraGridColumn("ProjectGroup");
            Infragistics.Win.Appearance projectGroupCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance projectGroupHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn uidColumn = new UltraGridColumn("UID");
            Infragistics.Win.Appearance uidCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance uidHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn fullPathNameColumn = new UltraGridColumn("FullPathName");
            UltraGridColumn nodeTypeColumn = new UltraGridColumn("NodeType");
            Infragistics.Win.Appearance nodeTypeCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance nodeTypeHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn imageIconColumn = new UltraGridColumn("ImageIcon");
            Infragistics.Win.Appearance imageIconCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance imageIconHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn isNewColumn = new UltraGridColumn("IsNew");
            Infragistics.Win.Appearance isNewCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isNewHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn statusColumn = new UltraGridColumn("Status");
            Infragistics.Win.Appearance statusCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance statusHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn parentIdColumn = new UltraGridColumn("ParentID");
            Infragistics.Win.Appearance parentIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance parentIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn childIdColumn = new UltraGridColumn("ChildID");
            Infragistics.Win.Appearance childIdCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance childIdHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn versionColumn = new UltraGridColumn("Version");
            Infragistics.Win.Appearance versionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance versionHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn parentVersionColumn = new UltraGridColumn("ParentVersion");
            Infragistics.Win.Appearance parentVersionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance parentVersionHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn descriptionColumn = new UltraGridColumn("Description");
            Infragistics.Win.Appearance descriptionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance descriptionHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn hasChildrenColumn = new UltraGridColumn("HasChildren");
            Infragistics.Win.Appearance hasChildrenCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance hasChildrenHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn entityActionColumn = new UltraGridColumn("EntityAction");
            UltraGridColumn lengthInFeetColumn = new UltraGridColumn("LengthInFeet", 0);
            Infragistics.Win.Appearance lengthInFeetCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance lengthInFeetHeaderAppearance = new Infragistics.Win.Appearance();
            UltraGridColumn calculatedBundleCountDisplayColumn = new UltraGridColumn("CalculatedBundleCountDisplay", 1);
            Infragistics.Win.Appearance calculatedBundleCountDisplayCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productBandSummaryValueAppearance = new Infragistics.Win.Appearance();
            SummarySettings productCountSummary = new SummarySettings("", SummaryType.Count, null, "ProductName", 4, true, "Product", 0, SummaryPosition.UseSummaryPositionColumn, "ProductName", 4, true);
            Infragistics.Win.Appearance productCountSummaryAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productCountGroupBySummaryAppearance = new Infragistics.Win.Appearance();
            SummarySettings productQuantitySummary = new SummarySettings("", SummaryType.Sum, null, "ProductQuantity", 10, true, "Product", 0, SummaryPosition.UseSummaryPositionColumn, "ProductQuantity", 10, true);
            Infragistics.Win.Appearance productQuantitySummaryAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productQuantityGroupBySummaryAppearance = new Infragistics.Win.Appearance();
            SummarySettings bundleCountSummary = new SummarySettings("", SummaryType.Sum, null, "CalculatedBundleCount", 0, true, "Product", 0, SummaryPosition.UseSummaryPositionColumn, "CalculatedBundleCountDisplay", 1, false);
            Infragistics.Win.Appearance bundleCountSummaryAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance bundleCountGroupBySummaryAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxBandLabelAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxPromptAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cardAreaAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupBySummaryValueAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance headerAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance rowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance summaryFooterAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance summaryFooterCaptionAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance templateAddRowAppearance = new Infragistics.Win.Appearance();
            ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            panel8 = new System.Windows.Forms.Panel();
            splitter5 = new System.Windows.Forms.Splitter();
            panel4 = new System.Windows.Forms.Panel();
            productsInBatchUltraGrid = new UltraGrid();
            productsInBatchBindingSource = new System.Windows.Forms.BindingSource(components);
            ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            panel3 = new System.Windows.Forms.Panel();
            jobsInBatchUltraGrid = new UltraGrid();
            batchBindingSource = new System.Windows.Forms.BindingSource(components);
            ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            splitter1 = new System.Windows.Forms.Splitter();
            splitter2 = new System.Windows.Forms.Splitter();
            panel5 = new System.Windows.Forms.Panel();
            splitter4 = new System.Windows.Forms.Splitter();
            panel7 = new System.Windows.Forms.Panel();
            availableProductsUltraGrid = new UltraGrid();
            availableProductsBindingSource = new System.Windows.Forms.BindingSource(components);
            panel6 = new System.Windows.Forms.Panel();
            availableJobsUltraGrid = new UltraGrid();
            availableJobsBindingSource = new System.Windows.Forms.BindingSource(components);
            splitter3 = new System.Windows.Forms.Splitter();
            lblAvailableToBatch = new Infragistics.Win.Misc.UltraLabel();
            Header = new Infragistics.Win.Misc.UltraLabel();
            panel1 = new System.Windows.Forms.Panel();
            groupBox1 = new System.Windows.Forms.GroupBox();
            CalenderSchedRunDate = new Infragistics.Win.UltraWinSchedule.UltraCalendarCombo();
            ultraCalendarInfo1 = new Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(components);
            ultraCalendarLook1 = new Infragistics.Win.UltraWinSchedule.UltraCalendarLook(components);
            lblScheduleRunDate = new Infragistics.Win.Misc.UltraLabel();
            txtBatchName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            txtCreationDate = new Infragistics.Win.Misc.UltraLabel();
            lblCreationDate = new Infragistics.Win.Misc.UltraLabel();
            lblBatchName = new Infragistics.Win.Misc.UltraLabel();
            panel2 = new System.Windows.Forms.Panel();
            tbCntrlBatch = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            ultraTabPageControl1.SuspendLayout();
            panel8.SuspendLayout();
            panel4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(productsInBatchUltraGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(productsInBatchBindingSource)).BeginInit();
            panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(jobsInBatchUltraGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(batchBindingSource)).BeginInit();
            panel5.SuspendLayout();
            panel7.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(availableProductsUltraGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(availableProductsBindingSource)).BeginInit();
            panel6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(availableJobsUltraGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(availableJobsBindingSource)).BeginInit();
            panel1.SuspendLayout();
            groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(CalenderSchedRunDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(txtBatchName)).BeginInit();
            panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(tbCntrlBatch)).BeginInit();
            tbCntrlBatch.SuspendLayout();
            SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            ultraTabPageControl1.Controls.Add(panel8);
            ultraTabPageControl1.Controls.Add(splitter1);
            ultraTabPageControl1.Controls.Add(splitter2);
            ultraTabPageControl1.Controls.Add(panel5);
            ultraTabPageControl1.Controls.Add(lblAvailableToBatch);
            ultraTabPageControl1.Location = new Point(1, 23);
            ultraTabPageControl1.Name = "ultraTabPageControl1";
            ultraTabPageControl1.Size = new Size(743, 702);
            // 
            // panel8
            // 
            panel8.Controls.Add(splitter5);
            panel8.Controls.Add(panel4);
            panel8.Controls.Add(panel3);
            panel8.Dock = System.Windows.Forms.DockStyle.Fill;
            panel8.Location = new Point(1, 394);
            panel8.Name = "panel8";
            panel8.Size = new Size(742, 308);
            panel8.TabIndex = 11;
            // 
            // splitter5
            // 
            splitter5.BackColor = SystemColors.ButtonFace;
            splitter5.Location = new Point(378, 0);
            splitter5.Name = "splitter5";
            splitter5.Size = new Size(3, 308);
            splitter5.TabIndex = 8;
            splitter5.TabStop = false;
            // 
            // panel4
            // 
            panel4.Controls.Add(productsInBatchUltraGrid);
            panel4.Controls.Add(ultraLabel3);
            panel4.Dock = System.Windows.Forms.DockStyle.Fill;
            panel4.Location = new Point(378, 0);
            panel4.Name = "panel4";
            panel4.Size = new Size(364, 308);
            panel4.TabIndex = 9;
            // 
            // productsInBatchUltraGrid
            // 
            productsInBatchUltraGrid.DataSource = productsInBatchBindingSource;
            layoutAppearance.BackColor = SystemColors.Window;
            layoutAppearance.BorderColor = Color.FromArgb(224, 224, 224);
            productsInBatchUltraGrid.DisplayLayout.Appearance = layoutAppearance;
            productsInBatchUltraGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns;
            calculatedBundleCountColumn.CellActivation = Activation.Disabled;
            calculatedBundleCountCellAppearance.TextHAlignAsString = "Right";
            calculatedBundleCountCellAppearance.TextVAlignAsString = "Middle";
            calculatedBundleCountColumn.CellAppearance = calculatedBundleCountCellAppearance;
            calculatedBundleCountColumn.Header.VisiblePosition = 19;
            calculatedBundleCountColumn.Hidden = true;
            calculatedBundleCountColumn.Width = 75;
            panelNumberColumn.Header.VisiblePosition = 43;
            panelNumberColumn.Hidden = true;
            unitSizeCellAppearance.TextVAlignAsString = "Middle";
            unitSizeColumn.CellAppearance = unitSizeCellAppearance;
            unitSizeColumn.Header.VisiblePosition = 8;
            unitSizeColumn.Hidden = true;
            jobStatusColumn.Header.VisiblePosition = 0;
            jobStatusColumn.Hidden = true;
            productNameColumn.CellActivation = Activation.Disabled;
            productNameCellAppearance.TextVAlignAsString = "Middle";
            productNameColumn.CellAppearance = productNameCellAppearance;
            productNameHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            productNameColumn.Header.Appearance = productNameHeaderAppearance;
            productNameColumn.Header.Caption = "Product";
            productNameColumn.Header.VisiblePosition = 15;
            productNameColumn.RowLayoutColumnInfo.ActualCellSize = new Size(181, 20);
            productNameColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(181, 24);
            productNameColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(0, 20);
            productNameColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(150, 24);
            productNameColumn.Width = 207;
            jobIdColumn.CellActivation = Activation.Disabled;
            jobIdCellAppearance.TextVAlignAsString = "Middle";
            jobIdColumn.CellAppearance = jobIdCellAppearance;
            jobIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            jobIdColumn.Header.Appearance = jobIdHeaderAppearance;
            jobIdColumn.Header.VisiblePosition = 14;
            jobIdColumn.Hidden = true;
            levelColumn.CellActivation = Activation.Disabled;
            levelCellAppearance.TextVAlignAsString = "Middle";
            levelColumn.CellAppearance = levelCellAppearance;
            levelHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            levelColumn.Header.Appearance = levelHeaderAppearance;
            levelColumn.Header.VisiblePosition = 6;
            levelColumn.Hidden = true;
            jobNameColumn.CellActivation = Activation.Disabled;
            jobNameCellAppearance.TextVAlignAsString = "Middle";
            jobNameColumn.CellAppearance = jobNameCellAppearance;
            jobNameHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            jobNameColumn.Header.Appearance = jobNameHeaderAppearance;
            jobNameColumn.Header.VisiblePosition = 38;
            jobNameColumn.Hidden = true;
            outfeedOptimizationColumn.CellActivation = Activation.Disabled;
            outfeedOptimizationCellAppearance.TextVAlignAsString = "Middle";
            outfeedOptimizationColumn.CellAppearance = outfeedOptimizationCellAppearance;
            outfeedOptimizationHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            outfeedOptimizationColumn.Header.Appearance = outfeedOptimizationHeaderAppearance;
            outfeedOptimizationColumn.Header.VisiblePosition = 44;
            outfeedOptimizationColumn.Hidden = true;
            productIdColumn.CellActivation = Activation.Disabled;
            productIdCellAppearance.TextVAlignAsString = "Middle";
            productIdColumn.CellAppearance = productIdCellAppearance;
            productIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            productIdColumn.Header.Appearance = productIdHeaderAppearance;
            productIdColumn.Header.VisiblePosition = 36;
            productIdColumn.Hidden = true;
            productQuantityColumn.CellActivation = Activation.Disabled;
            productQuantityCellAppearance.TextHAlignAsString = "Right";
            productQuantityCellAppearance.TextVAlignAsString = "Middle";
            productQuantityColumn.CellAppearance = productQuantityCellAppearance;
            productQuantityHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            productQuantityColumn.Header.Appearance = productQuantityHeaderAppearance;
            productQuantityColumn.Header.Caption = "Qty.";
            productQuantityColumn.Header.VisiblePosition = 17;
            productQuantityColumn.RowLayoutColumnInfo.ActualCellSize = new Size(43, 20);
            productQuantityColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(42, 24);
            productQuantityColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(0, 20);
            productQuantityColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(47, 24);
            productQuantityColumn.Width = 46;
            lengthDescriptionColumn.CellActivation = Activation.Disabled;
            lengthDescriptionCellAppearance.TextVAlignAsString = "Middle";
            lengthDescriptionColumn.CellAppearance = lengthDescriptionCellAppearance;
            lengthDescriptionHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            lengthDescriptionColumn.Header.Appearance = lengthDescriptionHeaderAppearance;
            lengthDescriptionColumn.Header.VisiblePosition = 5;
            lengthDescriptionColumn.Hidden = true;
            isBlockingColumn.CellActivation = Activation.Disabled;
            isBlockingCellAppearance.TextVAlignAsString = "Middle";
            isBlockingColumn.CellAppearance = isBlockingCellAppearance;
            isBlockingHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            isBlockingColumn.Header.Appearance = isBlockingHeaderAppearance;
            isBlockingColumn.Header.VisiblePosition = 28;
            isBlockingColumn.Hidden = true;
            isCuttableColumn.CellActivation = Activation.Disabled;
            isCuttableCellAppearance.TextVAlignAsString = "Middle";
            isCuttableColumn.CellAppearance = isCuttableCellAppearance;
            isCuttableHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            isCuttableColumn.Header.Appearance = isCuttableHeaderAppearance;
            isCuttableColumn.Header.VisiblePosition = 2;
            isCuttableColumn.Hidden = true;
            markOperationsColumn.Header.VisiblePosition = 30;
            cutOperationsColumn.Header.VisiblePosition = 32;
            uomColumn.Header.VisiblePosition = 13;
            uomColumn.Hidden = true;
            uomColumn.RowLayoutColumnInfo.ActualCellSize = new Size(0, 0);
            uomColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(0, 0);
            uomColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(43, 20);
            uomColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(42, 24);
            productDepthColumn.Header.VisiblePosition = 33;
            productDepthColumn.Hidden = true;
            cadIdColumn.Header.VisiblePosition = 7;
            cadIdColumn.Hidden = true;
            cadIdColumn.RowLayoutColumnInfo.ActualCellSize = new Size(0, 0);
            cadIdColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(0, 0);
            cadIdColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(37, 20);
            cadIdColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(36, 24);
            stateColumn.Header.VisiblePosition = 11;
            stateColumn.Hidden = true;
            stateColumn.RowLayoutColumnInfo.ActualCellSize = new Size(0, 0);
            stateColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(0, 0);
            stateColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(44, 20);
            stateColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(43, 24);
            pieceFunctionColumn.Header.VisiblePosition = 23;
            pieceFunctionColumn.Hidden = true;
            pieceFunctionColumn.RowLayoutColumnInfo.ActualCellSize = new Size(0, 0);
            pieceFunctionColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(0, 0);
            pieceFunctionColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(45, 20);
            pieceFunctionColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(44, 24);
            bundleNumberColumn.CellActivation = Activation.Disabled;
            bundleNumberCellAppearance.TextHAlignAsString = "Right";
            bundleNumberCellAppearance.TextVAlignAsString = "Middle";
            bundleNumberColumn.CellAppearance = bundleNumberCellAppearance;
            bundleNumberHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            bundleNumberColumn.Header.Appearance = bundleNumberHeaderAppearance;
            bundleNumberColumn.Header.VisiblePosition = 20;
            bundleNumberColumn.Hidden = true;
            bundleNumberColumn.RowLayoutColumnInfo.ActualCellSize = new Size(0, 0);
            bundleNumberColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(0, 0);
            bundleNumberColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(0, 20);
            bundleNumberColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(80, 24);
            bundleNumberColumn.Width = 57;
            decimalLengthColumn.CellActivation = Activation.Disabled;
            decimalLengthCellAppearance.TextVAlignAsString = "Middle";
            decimalLengthColumn.CellAppearance = decimalLengthCellAppearance;
            decimalLengthHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            decimalLengthColumn.Header.Appearance = decimalLengthHeaderAppearance;
            decimalLengthColumn.Header.VisiblePosition = 22;
            decimalLengthColumn.Hidden = true;
            plotLabelColumn.CellActivation = Activation.Disabled;
            plotLabelCellAppearance.TextVAlignAsString = "Middle";
            plotLabelColumn.CellAppearance = plotLabelCellAppearance;
            plotLabelHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            plotLabelColumn.Header.Appearance = plotLabelHeaderAppearance;
            plotLabelColumn.Header.VisiblePosition = 35;
            plotLabelColumn.Hidden = true;
            productCollectionColumn.Header.VisiblePosition = 9;
            cutOrderColumn.CellActivation = Activation.Disabled;
            cutOrderCellAppearance.TextVAlignAsString = "Middle";
            cutOrderColumn.CellAppearance = cutOrderCellAppearance;
            cutOrderHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            cutOrderColumn.Header.Appearance = cutOrderHeaderAppearance;
            cutOrderColumn.Header.VisiblePosition = 40;
            cutOrderColumn.Hidden = true;
            materialListDetailIdColumn.CellActivation = Activation.Disabled;
            materialListDetailIdCellAppearance.TextVAlignAsString = "Middle";
            materialListDetailIdColumn.CellAppearance = materialListDetailIdCellAppearance;
            materialListDetailIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            materialListDetailIdColumn.Header.Appearance = materialListDetailIdHeaderAppearance;
            materialListDetailIdColumn.Header.VisiblePosition = 21;
            materialListDetailIdColumn.Hidden = true;
            materialListDetailRootIdColumn.CellActivation = Activation.Disabled;
            materialListDetailRootIdCellAppearance.TextVAlignAsString = "Middle";
            materialListDetailRootIdColumn.CellAppearance = materialListDetailRootIdCellAppearance;
            materialListDetailRootIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            materialListDetailRootIdColumn.Header.Appearance = materialListDetailRootIdHeaderAppearance;
            materialListDetailRootIdColumn.Header.VisiblePosition = 29;
            materialListDetailRootIdColumn.Hidden = true;
            linearFootageColumn.CellActivation = Activation.Disabled;
            linearFootageCellAppearance.TextVAlignAsString = "Middle";
            linearFootageColumn.CellAppearance = linearFootageCellAppearance;
            linearFootageHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            linearFootageColumn.Header.Appearance = linearFootageHeaderAppearance;
            linearFootageColumn.Header.VisiblePosition = 26;
            linearFootageColumn.Hidden = true;
            siteNameColumn.CellActivation = Activation.Disabled;
            siteNameCellAppearance.TextVAlignAsString = "Middle";
            siteNameColumn.CellAppearance = siteNameCellAppearance;
            siteNameHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            siteNameColumn.Header.Appearance = siteNameHeaderAppearance;
            siteNameColumn.Header.VisiblePosition = 39;
            siteNameColumn.Hidden = true;
            isBatchedColumn.CellActivation = Activation.Disabled;
            isBatchedCellAppearance.TextVAlignAsString = "Middle";
            isBatchedColumn.CellAppearance = isBatchedCellAppearance;
            isBatchedHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            isBatchedColumn.Header.Appearance = isBatchedHeaderAppearance;
            isBatchedColumn.Header.VisiblePosition = 31;
            isBatchedColumn.Hidden = true;
            projectGroupCellAppearance.TextVAlignAsString = "Middle";
            projectGroupColumn.CellAppearance = projectGroupCellAppearance;
            projectGroupHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            projectGroupColumn.Header.Appearance = projectGroupHeaderAppearance;
            projectGroupColumn.Header.VisiblePosition = 12;
            projectGroupColumn.Hidden = true;
            uidColumn.CellActivation = Activation.Disabled;
            uidCellAppearance.TextVAlignAsString = "Middle";
            uidColumn.CellAppearance = uidCellAppearance;
            uidHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            uidColumn.Header.Appearance = uidHeaderAppearance;
            uidColumn.Header.VisiblePosition = 4;
            uidColumn.Hidden = true;
            fullPathNameColumn.Header.VisiblePosition = 37;
            fullPathNameColumn.Hidden = true;
            nodeTypeColumn.CellActivation = Activation.Disabled;
            nodeTypeCellAppearance.TextVAlignAsString = "Middle";
            nodeTypeColumn.CellAppearance = nodeTypeCellAppearance;
            nodeTypeHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            nodeTypeColumn.Header.Appearance = nodeTypeHeaderAppearance;
            nodeTypeColumn.Header.VisiblePosition = 1;
            nodeTypeColumn.Hidden = true;
            imageIconColumn.CellActivation = Activation.Disabled;
            imageIconCellAppearance.TextVAlignAsString = "Middle";
            imageIconColumn.CellAppearance = imageIconCellAppearance;
            imageIconHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            imageIconColumn.Header.Appearance = imageIconHeaderAppearance;
            imageIconColumn.Header.VisiblePosition = 3;
            imageIconColumn.Hidden = true;
            isNewColumn.CellActivation = Activation.Disabled;
            isNewCellAppearance.TextVAlignAsString = "Middle";
            isNewColumn.CellAppearance = isNewCellAppearance;
            isNewHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            isNewColumn.Header.Appearance = isNewHeaderAppearance;
            isNewColumn.Header.VisiblePosition = 10;
            isNewColumn.Hidden = true;
            statusColumn.CellActivation = Activation.Disabled;
            statusCellAppearance.TextVAlignAsString = "Middle";
            statusColumn.CellAppearance = statusCellAppearance;
            statusHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            statusColumn.Header.Appearance = statusHeaderAppearance;
            statusColumn.Header.VisiblePosition = 16;
            statusColumn.Hidden = true;
            parentIdColumn.CellActivation = Activation.Disabled;
            parentIdCellAppearance.TextVAlignAsString = "Middle";
            parentIdColumn.CellAppearance = parentIdCellAppearance;
            parentIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            parentIdColumn.Header.Appearance = parentIdHeaderAppearance;
            parentIdColumn.Header.VisiblePosition = 27;
            parentIdColumn.Hidden = true;
            childIdColumn.CellActivation = Activation.Disabled;
            childIdCellAppearance.TextVAlignAsString = "Middle";
            childIdColumn.CellAppearance = childIdCellAppearance;
            childIdHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            childIdColumn.Header.Appearance = childIdHeaderAppearance;
            childIdColumn.Header.VisiblePosition = 34;
            childIdColumn.Hidden = true;
            versionColumn.CellActivation = Activation.Disabled;
            versionCellAppearance.TextVAlignAsString = "Middle";
            versionColumn.CellAppearance = versionCellAppearance;
            versionHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            versionColumn.Header.Appearance = versionHeaderAppearance;
            versionColumn.Header.VisiblePosition = 42;
            versionColumn.Hidden = true;
            parentVersionColumn.CellActivation = Activation.Disabled;
            parentVersionCellAppearance.TextVAlignAsString = "Middle";
            parentVersionColumn.CellAppearance = parentVersionCellAppearance;
            parentVersionHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            parentVersionColumn.Header.Appearance = parentVersionHeaderAppearance;
            parentVersionColumn.Header.VisiblePosition = 45;
            parentVersionColumn.Hidden = true;
            descriptionColumn.CellActivation = Activation.Disabled;
            descriptionCellAppearance.TextVAlignAsString = "Middle";
            descriptionColumn.CellAppearance = descriptionCellAppearance;
            descriptionHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            descriptionColumn.Header.Appearance = descriptionHeaderAppearance;
            descriptionColumn.Header.VisiblePosition = 41;
            descriptionColumn.Hidden = true;
            hasChildrenColumn.CellActivation = Activation.Disabled;
            hasChildrenCellAppearance.TextVAlignAsString = "Middle";
            hasChildrenColumn.CellAppearance = hasChildrenCellAppearance;
            hasChildrenHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            hasChildrenColumn.Header.Appearance = hasChildrenHeaderAppearance;
            hasChildrenColumn.Header.VisiblePosition = 24;
            hasChildrenColumn.Hidden = true;
            entityActionColumn.Header.VisiblePosition = 25;
            entityActionColumn.Hidden = true;
            lengthInFeetColumn.CellActivation = Activation.Disabled;
            lengthInFeetCellAppearance.TextHAlignAsString = "Right";
            lengthInFeetCellAppearance.TextVAlignAsString = "Middle";
            lengthInFeetColumn.CellAppearance = lengthInFeetCellAppearance;
            lengthInFeetHeaderAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            lengthInFeetColumn.Header.Appearance = lengthInFeetHeaderAppearance;
            lengthInFeetColumn.Header.Caption = "Lin. Ftg.";
            lengthInFeetColumn.Header.VisiblePosition = 18;
            lengthInFeetColumn.RowLayoutColumnInfo.ActualCellSize = new Size(60, 20);
            lengthInFeetColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(59, 24);
            lengthInFeetColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(0, 20);
            lengthInFeetColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(66, 24);
            lengthInFeetColumn.Width = 50;
            calculatedBundleCountDisplayColumn.CellActivation = Activation.Disabled;
            calculatedBundleCountDisplayCellAppearance.TextHAlignAsString = "Right";
            calculatedBundleCountDisplayCellAppearance.TextVAlignAsString = "Middle";
            calculatedBundleCountDisplayColumn.CellAppearance = calculatedBundleCountDisplayCellAppearance;
            calculatedBundleCountDisplayColumn.Header.Caption = "Est Bdl Ct";
            calculatedBundleCountDisplayColumn.Header.VisiblePosition = 46;
            calculatedBundleCountDisplayColumn.RowLayoutColumnInfo.ActualCellSize = new Size(64, 20);
            calculatedBundleCountDisplayColumn.RowLayoutColumnInfo.ActualLabelSize = new Size(63, 24);
            calculatedBundleCountDisplayColumn.RowLayoutColumnInfo.PreferredCellSize = new Size(71, 20);
            calculatedBundleCountDisplayColumn.RowLayoutColumnInfo.PreferredLabelSize = new Size(70, 24);
            calculatedBundleCountDisplayColumn.Width = 74;
            productBand.Columns.AddRange(new object[] {
                calculatedBundleCountColumn,
                panelNumberColumn,
                unitSizeColumn,
                jobStatusColumn,
                productNameColumn,
                jobIdColumn,
                levelColumn,
                jobNameColumn,
                outfeedOptimizationColumn,
                productIdColumn,
                productQuantityColumn,
                lengthDescriptionColumn,
                isBlockingColumn,
                isCuttableColumn,
                markOperationsColumn,
                cutOperationsColumn,
                uomColumn,
                productDepthColumn,
                cadIdColumn,
                stateColumn,
                pieceFunctionColumn,
                bundleNumberColumn,
                decimalLengthColumn,
                plotLabelColumn,
                productCollectionColumn,
                cutOrderColumn,
                materialListDetailIdColumn,
                materialListDetailRootIdColumn,
                linearFootageColumn,
                siteNameColumn,
                isBatchedColumn,
                projectGroupColumn,
                uidColumn,
                fullPathNameColumn,
                nodeTypeColumn,
                imageIconColumn,
                isNewColumn,
                statusColumn,
                parentIdColumn,
                childIdColumn,
                versionColumn,
                parentVersionColumn,
                descriptionColumn,
                hasChildrenColumn,
                entityActionColumn,
                lengthInFeetColumn,
                calculatedBundleCountDisplayColumn});
            productBand.Override.BorderStyleCell = UIElementBorderStyle.Solid;
            productBand.Override.BorderStyleRow = UIElementBorderStyle.Solid;
            productBandSummaryValueAppearance.TextHAlignAsString = "Right";
            productBand.Override.SummaryValueAppearance = productBandSummaryValueAppearance;
            productCountSummaryAppearance.BorderColor = SystemColors.ControlDark;
            productCountSummary.Appearance = productCountSummaryAppearance;
            productCountSummary.DisplayFormat = "{0} Products";
            productCountSummary.GroupBySummaryValueAppearance = productCountGroupBySummaryAppearance;
            productQuantitySummaryAppearance.BorderColor = SystemColors.ControlDark;
            productQuantitySummaryAppearance.TextHAlignAsString = "Right";
            productQuantitySummary.Appearance = productQuantitySummaryAppearance;
            productQuantitySummary.DisplayFormat = "{0}";
            productQuantitySummary.GroupBySummaryValueAppearance = productQuantityGroupBySummaryAppearance;
            bundleCountSummaryAppearance.BorderColor = SystemColors.ControlDark;
            bundleCountSummaryAppearance.TextHAlignAsString = "Right";
            bundleCountSummary.Appearance = bundleCountSummaryAppearance;
            bundleCountSummary.DisplayFormat = "{0}";
            bundleCountSummary.GroupBySummaryValueAppearance = bundleCountGroupBySummaryAppearance;
            productBand.Summaries.AddRange(new SummarySettings[] {
                productCountSummary,
                productQuantitySummary,
                bundleCountSummary});
            productBand.UseRowLayout = true;
            productsInBatchUltraGrid.DisplayLayout.BandsSerializer.Add(productBand);
            productsInBatchUltraGrid.DisplayLayout.BorderStyle = UIElementBorderStyle.Solid;
            productsInBatchUltraGrid.DisplayLayout.CaptionVisible = DefaultableBoolean.False;
            groupByBoxAppearance.BackColor = SystemColors.ActiveBorder;
            groupByBoxAppearance.BackColor2 = SystemColors.ControlDark;
            groupByBoxAppearance.BackGradientStyle = GradientStyle.Vertical;
            groupByBoxAppearance.BorderColor = SystemColors.Window;
            productsInBatchUltraGrid.DisplayLayout.GroupByBox.Appearance = groupByBoxAppearance;
            groupByBoxBandLabelAppearance.ForeColor = SystemColors.GrayText;
            productsInBatchUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = groupByBoxBandLabelAppearance;
            productsInBatchUltraGrid.DisplayLayout.GroupByBox.BorderStyle = UIElementBorderStyle.Solid;
            productsInBatchUltraGrid.DisplayLayout.GroupByBox.Hidden = true;
            groupByBoxPromptAppearance.BackColor = SystemColors.ControlLightLight;
            groupByBoxPromptAppearance.BackColor2 = SystemColors.Control;
            groupByBoxPromptAppearance.BackGradientStyle = GradientStyle.Horizontal;
            groupByBoxPromptAppearance.ForeColor = SystemColors.GrayText;
            productsInBatchUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = groupByBoxPromptAppearance;
            productsInBatchUltraGrid.DisplayLayout.MaxBandDepth = 1;
            productsInBatchUltraGrid.DisplayLayout.MaxColScrollRegions = 1;
            productsInBatchUltraGrid.DisplayLayout.MaxRowScrollRegions = 1;
            productsInBatchUltraGrid.DisplayLayout.Override.AllowDelete = DefaultableBoolean.False;
            productsInBatchUltraGrid.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.True;
            productsInBatchUltraGrid.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.Dotted;
            productsInBatchUltraGrid.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.Dotted;
            cardAreaAppearance.BackColor = SystemColors.Window;
            productsInBatchUltraGrid.DisplayLayout.Override.CardAreaAppearance = cardAreaAppearance;
            cellAppearance.BorderColor = Color.Silver;
            cellAppearance.TextTrimming = TextTrimming.EllipsisCharacter;
            productsInBatchUltraGrid.DisplayLayout.Override.CellAppearance = cellAppearance;
            productsInBatchUltraGrid.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText;
            productsInBatchUltraGrid.DisplayLayout.Override.CellPadding = 2;
            productsInBatchUltraGrid.DisplayLayout.Override.ColumnSizingArea = ColumnSizingArea.EntireColumn;
            groupByRowAppearance.BackColor = SystemColors.ButtonHighlight;
            groupByRowAppearance.BackColor2 = SystemColors.ButtonHighlight;
            groupByRowAppearance.BackGradientAlignment = GradientAlignment.Element;
            groupByRowAppearance.BackGradientStyle = GradientStyle.Horizontal;
            groupByRowAppearance.BorderColor = SystemColors.Window;
            productsInBatchUltraGrid.DisplayLayout.Override.GroupByRowAppearance = groupByRowAppearance;
            productsInBatchUltraGrid.DisplayLayout.Override.GroupByRowExpansionStyle = GroupByRowExpansionStyle.ExpansionIndicatorAndDoubleClick;
            productsInBatchUltraGrid.DisplayLayout.Override.GroupBySummaryDisplayStyle = GroupBySummaryDisplayStyle.SummaryCells;
            groupBySummaryValueAppearance.TextHAlignAsString = "Right";
            productsInBatchUltraGrid.DisplayLayout.Override.GroupBySummaryValueAppearance = groupBySummaryValueAppearance;
            headerAppearance.TextHAlignAsString = "Left";
            productsInBatchUltraGrid.DisplayLayout.Override.HeaderAppearance = headerAppearance;
            productsInBatchUltraGrid.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti;
            productsInBatchUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            rowAppearance.BackColor = SystemColors.Window;
            rowAppearance.BorderColor = Color.Silver;
            productsInBatchUltraGrid.DisplayLayout.Override.RowAppearance = rowAppearance;
            productsInBatchUltraGrid.DisplayLayout.Override.RowSelectors = DefaultableBoolean.False;
            productsInBatchUltraGrid.DisplayLayout.Override.SelectTypeCell = SelectType.None;
            productsInBatchUltraGrid.DisplayLayout.Override.SelectTypeRow = SelectType.Single;
            productsInBatchUltraGrid.DisplayLayout.Override.SummaryDisplayArea = SummaryDisplayAreas.InGroupByRows;
            summaryFooterAppearance.BackHatchStyle = BackHatchStyle.None;
            summaryFooterAppearance.BorderColor = Color.Gray;
            summaryFooterAppearance.BorderColor2 = Color.Gray;
            summaryFooterAppearance.BorderColor3DBase = Color.Gray;
            summaryFooterAppearance.TextHAlignAsString = "Right";
            productsInBatchUltraGrid.DisplayLayout.Override.SummaryFooterAppearance = summaryFooterAppearance;
            summaryFooterCaptionAppearance.TextHAlignAsString = "Right";
            productsInBatchUltraGrid.DisplayLayout.Override.SummaryFooterCaptionAppearance = summaryFooterCaptionAppearance;
            productsInBatchUltraGrid.DisplayLayout.Override.SummaryFooterCaptionVisible = DefaultableBoolean.False;
            templateAddRowAppearance.BackColor = SystemColors.ControlLight;
            productsInBatchUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = templateAddRowAppearance;
            productsInBatchUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            productsInBatchUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            productsInBatchUltraGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            productsInBatchUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            productsInBatchUltraGrid.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            productsInBatchUltraGrid.Location = new Point(0, 23);
            productsInBatchUltraGrid.Name = "productsInBatchUltraGrid";
            productsInBatchUltraGrid.Size = new Size(364, 285);
            productsInBatchUltraGrid.TabIndex = 3;
            productsInBatchUltraGrid.Text = "ultraGrid1";
            InitializeComponentPart2();
            InitializeComponentPart3();
            InitializeComponentPart4();
            InitializeComponentPart5();
        }
    }
}
