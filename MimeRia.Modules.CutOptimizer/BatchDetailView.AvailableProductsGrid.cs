/*
 * Builds the available-products grid as a single "Product" band of mostly hidden columns, styles
 * and sizes the grid, and wires its events.
 */
#region Using

using System;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;

using Microsoft.Practices.CompositeUI.SmartParts;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Modules.CutOptimizer.Interface;

#endregion

namespace MimeRia.Modules.CutOptimizer
{
    public partial class BatchDetailView : bribeLioUserControlBase, IBatchDetailView
    {
        #region Methods

        /// <summary>
        /// Needs the grid, panel and binding-source fields created beforehand, since it sets their
        /// properties directly.
        /// </summary>
        private void InitializeComponentPart3()
        {
            Infragistics.Win.UltraWinGrid.UltraGridBand productBand = new Infragistics.Win.UltraWinGrid.UltraGridBand("Product", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn calculatedBundleCountColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CalculatedBundleCount");
            Infragistics.Win.UltraWinGrid.UltraGridColumn panelNumberColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PanelNumber");
            Infragistics.Win.UltraWinGrid.UltraGridColumn unitSizeColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("UnitSize");
            Infragistics.Win.Appearance unitSizeCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn jobStatusColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobStatus");
            Infragistics.Win.UltraWinGrid.UltraGridColumn productNameColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductName", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.Appearance productNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productNameCellButtonAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productNameHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn jobIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobID");
            Infragistics.Win.Appearance jobIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance jobIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn levelColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Level");
            Infragistics.Win.Appearance levelCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance levelHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn jobNameColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobName");
            Infragistics.Win.Appearance jobNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance jobNameHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn outfeedOptimizationColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OutfeedOptimization");
            Infragistics.Win.Appearance outfeedOptimizationCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance outfeedOptimizationHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn productIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductID");
            Infragistics.Win.Appearance productIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn productQuantityColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductQuantity");
            Infragistics.Win.Appearance productQuantityCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productQuantityHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn lengthDescriptionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthDescription");
            Infragistics.Win.Appearance lengthDescriptionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance lengthDescriptionHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn isBlockingColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsBlocking");
            Infragistics.Win.Appearance isBlockingCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isBlockingHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn isCuttableColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsCuttable");
            Infragistics.Win.Appearance isCuttableCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isCuttableHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn markOperationsColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("MarkOperations");
            Infragistics.Win.UltraWinGrid.UltraGridColumn cutOperationsColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutOperations");
            Infragistics.Win.UltraWinGrid.UltraGridColumn uomColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("UOM");
            Infragistics.Win.UltraWinGrid.UltraGridColumn productDepthColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductDepth");
            Infragistics.Win.UltraWinGrid.UltraGridColumn cadIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CADID");
            Infragistics.Win.UltraWinGrid.UltraGridColumn stateColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("State");
            Infragistics.Win.UltraWinGrid.UltraGridColumn pieceFunctionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PieceFunction");
            Infragistics.Win.UltraWinGrid.UltraGridColumn bundleNumberColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BundleNumber");
            Infragistics.Win.Appearance bundleNumberCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance bundleNumberHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn decimalLengthColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("DecimalLength");
            Infragistics.Win.Appearance decimalLengthCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance decimalLengthHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn plotLabelColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabel");
            Infragistics.Win.Appearance plotLabelCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance plotLabelHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn productCollectionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductCollection");
            Infragistics.Win.UltraWinGrid.UltraGridColumn cutOrderColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("CutOrder");
            Infragistics.Win.Appearance cutOrderCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cutOrderHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn materialListDetailIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("MaterialListDetailID");
            Infragistics.Win.Appearance materialListDetailIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance materialListDetailIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn materialListDetailRootIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("MaterailListDetailRootID");
            Infragistics.Win.Appearance materialListDetailRootIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance materialListDetailRootIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn linearFootageColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LinearFootage");
            Infragistics.Win.Appearance linearFootageCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance linearFootageHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn siteNameColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("SiteName");
            Infragistics.Win.Appearance siteNameCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance siteNameHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn isBatchedColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsBatched");
            Infragistics.Win.Appearance isBatchedCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isBatchedHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn projectGroupColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProjectGroup");
            Infragistics.Win.Appearance projectGroupCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance projectGroupHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn uidColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("UID");
            Infragistics.Win.Appearance uidCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance uidHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn fullPathNameColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("FullPathName");
            Infragistics.Win.UltraWinGrid.UltraGridColumn nodeTypeColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("NodeType");
            Infragistics.Win.Appearance nodeTypeCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance nodeTypeHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn imageIconColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon");
            Infragistics.Win.Appearance imageIconCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance imageIconHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn isNewColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsNew");
            Infragistics.Win.Appearance isNewCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isNewHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn statusColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Status");
            Infragistics.Win.Appearance statusCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance statusHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn parentIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ParentID");
            Infragistics.Win.Appearance parentIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance parentIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn childIDColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ChildID");
            Infragistics.Win.Appearance childIDCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance childIDHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn versionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Version");
            Infragistics.Win.Appearance versionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance versionHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn parentVersionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ParentVersion");
            Infragistics.Win.Appearance parentVersionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance parentVersionHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn descriptionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Description");
            Infragistics.Win.Appearance descriptionCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance descriptionHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn hasChildrenColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("HasChildren");
            Infragistics.Win.Appearance hasChildrenCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance hasChildrenHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn entityActionColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("EntityAction");
            Infragistics.Win.UltraWinGrid.UltraGridColumn isSelectedColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsSelected", 0);
            Infragistics.Win.Appearance isSelectedCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance isSelectedHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn lengthInFeetColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthInFeet", 1);
            Infragistics.Win.Appearance lengthInFeetCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance lengthInFeetHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance productBandHeaderAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxBandLabelAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByBoxPromptAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance activeCellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance activeRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cardAreaAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance cellAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance groupByRowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance headerAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance rowAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance summaryFooterAppearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance availableJobsLayoutAppearance = new Infragistics.Win.Appearance();
            productBand.AddButtonCaption = "Available Products";
            calculatedBundleCountColumn.Header.VisiblePosition = 11;
            calculatedBundleCountColumn.Hidden = true;
            panelNumberColumn.Header.VisiblePosition = 43;
            panelNumberColumn.Hidden = true;
            unitSizeCellAppearance.TextVAlignAsString = "Middle";
            unitSizeColumn.CellAppearance = unitSizeCellAppearance;
            unitSizeColumn.Header.VisiblePosition = 10;
            unitSizeColumn.Hidden = true;
            jobStatusColumn.Header.VisiblePosition = 1;
            jobStatusColumn.Hidden = true;
            productNameColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            productNameCellAppearance.TextVAlignAsString = "Middle";
            productNameColumn.CellAppearance = productNameCellAppearance;
            productNameCellButtonAppearance.TextHAlignAsString = "Left";
            productNameCellButtonAppearance.TextVAlignAsString = "Middle";
            productNameColumn.CellButtonAppearance = productNameCellButtonAppearance;
            productNameHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            productNameColumn.Header.Appearance = productNameHeaderAppearance;
            productNameColumn.Header.Caption = "Product";
            productNameColumn.Header.VisiblePosition = 2;
            productNameColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(198, 19);
            productNameColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(197, 23);
            productNameColumn.RowLayoutColumnInfo.OriginX = 2;
            productNameColumn.RowLayoutColumnInfo.OriginY = 0;
            productNameColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(197, 19);
            productNameColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(196, 23);
            productNameColumn.RowLayoutColumnInfo.SpanX = 2;
            productNameColumn.RowLayoutColumnInfo.SpanY = 2;
            productNameColumn.Width = 191;
            jobIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            jobIDCellAppearance.TextVAlignAsString = "Middle";
            jobIDColumn.CellAppearance = jobIDCellAppearance;
            jobIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            jobIDColumn.Header.Appearance = jobIDHeaderAppearance;
            jobIDColumn.Header.VisiblePosition = 27;
            jobIDColumn.Hidden = true;
            jobIDColumn.Width = 37;
            levelCellAppearance.TextVAlignAsString = "Middle";
            levelColumn.CellAppearance = levelCellAppearance;
            levelHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            levelColumn.Header.Appearance = levelHeaderAppearance;
            levelColumn.Header.VisiblePosition = 7;
            levelColumn.Hidden = true;
            jobNameColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            jobNameCellAppearance.TextVAlignAsString = "Middle";
            jobNameColumn.CellAppearance = jobNameCellAppearance;
            jobNameHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            jobNameColumn.Header.Appearance = jobNameHeaderAppearance;
            jobNameColumn.Header.Caption = "Job";
            jobNameColumn.Header.VisiblePosition = 17;
            jobNameColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(148, 19);
            jobNameColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(147, 23);
            jobNameColumn.RowLayoutColumnInfo.OriginX = 11;
            jobNameColumn.RowLayoutColumnInfo.OriginY = 0;
            jobNameColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(93, 19);
            jobNameColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(92, 23);
            jobNameColumn.RowLayoutColumnInfo.SpanX = 2;
            jobNameColumn.RowLayoutColumnInfo.SpanY = 2;
            jobNameColumn.Width = 92;
            outfeedOptimizationColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            outfeedOptimizationCellAppearance.TextVAlignAsString = "Middle";
            outfeedOptimizationColumn.CellAppearance = outfeedOptimizationCellAppearance;
            outfeedOptimizationHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            outfeedOptimizationColumn.Header.Appearance = outfeedOptimizationHeaderAppearance;
            outfeedOptimizationColumn.Header.Caption = "Outfeed Opt.";
            outfeedOptimizationColumn.Header.VisiblePosition = 15;
            outfeedOptimizationColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(149, 19);
            outfeedOptimizationColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(148, 23);
            outfeedOptimizationColumn.RowLayoutColumnInfo.OriginX = 7;
            outfeedOptimizationColumn.RowLayoutColumnInfo.OriginY = 0;
            outfeedOptimizationColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(147, 19);
            outfeedOptimizationColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(146, 23);
            outfeedOptimizationColumn.RowLayoutColumnInfo.SpanX = 2;
            outfeedOptimizationColumn.RowLayoutColumnInfo.SpanY = 2;
            outfeedOptimizationColumn.Width = 144;
            productIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            productIDCellAppearance.TextVAlignAsString = "Middle";
            productIDColumn.CellAppearance = productIDCellAppearance;
            productIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            productIDColumn.Header.Appearance = productIDHeaderAppearance;
            productIDColumn.Header.VisiblePosition = 40;
            productIDColumn.Hidden = true;
            productIDColumn.Width = 56;
            productQuantityColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            productQuantityCellAppearance.TextHAlignAsString = "Right";
            productQuantityCellAppearance.TextVAlignAsString = "Middle";
            productQuantityColumn.CellAppearance = productQuantityCellAppearance;
            productQuantityHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            productQuantityColumn.Header.Appearance = productQuantityHeaderAppearance;
            productQuantityColumn.Header.Caption = "Qty";
            productQuantityColumn.Header.VisiblePosition = 3;
            productQuantityColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(59, 19);
            productQuantityColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(58, 23);
            productQuantityColumn.RowLayoutColumnInfo.OriginX = 4;
            productQuantityColumn.RowLayoutColumnInfo.OriginY = 0;
            productQuantityColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(58, 19);
            productQuantityColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(58, 23);
            productQuantityColumn.RowLayoutColumnInfo.SpanX = 1;
            productQuantityColumn.RowLayoutColumnInfo.SpanY = 2;
            productQuantityColumn.Width = 62;
            lengthDescriptionColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            lengthDescriptionCellAppearance.TextHAlignAsString = "Right";
            lengthDescriptionCellAppearance.TextVAlignAsString = "Middle";
            lengthDescriptionColumn.CellAppearance = lengthDescriptionCellAppearance;
            lengthDescriptionHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            lengthDescriptionColumn.Header.Appearance = lengthDescriptionHeaderAppearance;
            lengthDescriptionColumn.Header.VisiblePosition = 6;
            lengthDescriptionColumn.Hidden = true;
            lengthDescriptionColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            lengthDescriptionColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            lengthDescriptionColumn.RowLayoutColumnInfo.OriginX = 5;
            lengthDescriptionColumn.RowLayoutColumnInfo.OriginY = 0;
            lengthDescriptionColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(109, 0);
            lengthDescriptionColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(109, 23);
            lengthDescriptionColumn.RowLayoutColumnInfo.SpanX = 2;
            lengthDescriptionColumn.RowLayoutColumnInfo.SpanY = 2;
            lengthDescriptionColumn.Width = 60;
            isBlockingColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            isBlockingCellAppearance.TextVAlignAsString = "Middle";
            isBlockingColumn.CellAppearance = isBlockingCellAppearance;
            isBlockingHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            isBlockingColumn.Header.Appearance = isBlockingHeaderAppearance;
            isBlockingColumn.Header.VisiblePosition = 34;
            isBlockingColumn.Hidden = true;
            isBlockingColumn.Width = 42;
            isCuttableColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            isCuttableCellAppearance.TextVAlignAsString = "Middle";
            isCuttableColumn.CellAppearance = isCuttableCellAppearance;
            isCuttableHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            isCuttableColumn.Header.Appearance = isCuttableHeaderAppearance;
            isCuttableColumn.Header.VisiblePosition = 20;
            isCuttableColumn.Hidden = true;
            isCuttableColumn.Width = 23;
            markOperationsColumn.Header.VisiblePosition = 30;
            cutOperationsColumn.Header.VisiblePosition = 32;
            uomColumn.Header.VisiblePosition = 13;
            uomColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(148, 19);
            uomColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(147, 23);
            uomColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(104, 19);
            uomColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(103, 23);
            productDepthColumn.Header.VisiblePosition = 33;
            productDepthColumn.Hidden = true;
            cadIDColumn.Header.VisiblePosition = 8;
            cadIDColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(149, 19);
            cadIDColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(148, 23);
            cadIDColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(148, 19);
            cadIDColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(147, 23);
            stateColumn.Header.VisiblePosition = 12;
            stateColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(99, 19);
            stateColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(98, 23);
            stateColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(98, 19);
            stateColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(97, 23);
            pieceFunctionColumn.Header.VisiblePosition = 23;
            pieceFunctionColumn.Hidden = true;
            pieceFunctionColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            pieceFunctionColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            pieceFunctionColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(108, 19);
            pieceFunctionColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(107, 23);
            bundleNumberColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            bundleNumberCellAppearance.TextVAlignAsString = "Middle";
            bundleNumberColumn.CellAppearance = bundleNumberCellAppearance;
            bundleNumberHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            bundleNumberColumn.Header.Appearance = bundleNumberHeaderAppearance;
            bundleNumberColumn.Header.VisiblePosition = 41;
            bundleNumberColumn.Hidden = true;
            bundleNumberColumn.Width = 72;
            decimalLengthColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            decimalLengthCellAppearance.TextVAlignAsString = "Middle";
            decimalLengthColumn.CellAppearance = decimalLengthCellAppearance;
            decimalLengthHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            decimalLengthColumn.Header.Appearance = decimalLengthHeaderAppearance;
            decimalLengthColumn.Header.VisiblePosition = 29;
            decimalLengthColumn.Hidden = true;
            decimalLengthColumn.Width = 52;
            plotLabelColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            plotLabelCellAppearance.TextVAlignAsString = "Middle";
            plotLabelColumn.CellAppearance = plotLabelCellAppearance;
            plotLabelHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            plotLabelColumn.Header.Appearance = plotLabelHeaderAppearance;
            plotLabelColumn.Header.VisiblePosition = 39;
            plotLabelColumn.Hidden = true;
            plotLabelColumn.Width = 56;
            productCollectionColumn.Header.VisiblePosition = 9;
            cutOrderColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            cutOrderCellAppearance.TextVAlignAsString = "Middle";
            cutOrderColumn.CellAppearance = cutOrderCellAppearance;
            cutOrderHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            cutOrderColumn.Header.Appearance = cutOrderHeaderAppearance;
            cutOrderColumn.Header.VisiblePosition = 42;
            cutOrderColumn.Hidden = true;
            cutOrderColumn.Width = 58;
            materialListDetailIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            materialListDetailIDCellAppearance.TextVAlignAsString = "Middle";
            materialListDetailIDColumn.CellAppearance = materialListDetailIDCellAppearance;
            materialListDetailIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            materialListDetailIDColumn.Header.Appearance = materialListDetailIDHeaderAppearance;
            materialListDetailIDColumn.Header.VisiblePosition = 28;
            materialListDetailIDColumn.Hidden = true;
            materialListDetailIDColumn.Width = 57;
            materialListDetailRootIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            materialListDetailRootIDCellAppearance.TextVAlignAsString = "Middle";
            materialListDetailRootIDColumn.CellAppearance = materialListDetailRootIDCellAppearance;
            materialListDetailRootIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            materialListDetailRootIDColumn.Header.Appearance = materialListDetailRootIDHeaderAppearance;
            materialListDetailRootIDColumn.Header.VisiblePosition = 35;
            materialListDetailRootIDColumn.Hidden = true;
            materialListDetailRootIDColumn.Width = 75;
            linearFootageColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            linearFootageCellAppearance.TextVAlignAsString = "Middle";
            linearFootageColumn.CellAppearance = linearFootageCellAppearance;
            linearFootageHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            linearFootageColumn.Header.Appearance = linearFootageHeaderAppearance;
            linearFootageColumn.Header.VisiblePosition = 5;
            linearFootageColumn.Hidden = true;
            linearFootageColumn.Width = 117;
            siteNameColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            siteNameCellAppearance.TextVAlignAsString = "Middle";
            siteNameColumn.CellAppearance = siteNameCellAppearance;
            siteNameHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            siteNameColumn.Header.Appearance = siteNameHeaderAppearance;
            siteNameColumn.Header.Caption = "Site";
            siteNameColumn.Header.VisiblePosition = 16;
            siteNameColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(99, 19);
            siteNameColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(98, 23);
            siteNameColumn.RowLayoutColumnInfo.OriginX = 9;
            siteNameColumn.RowLayoutColumnInfo.OriginY = 0;
            siteNameColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(97, 19);
            siteNameColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(96, 23);
            siteNameColumn.RowLayoutColumnInfo.SpanX = 2;
            siteNameColumn.RowLayoutColumnInfo.SpanY = 2;
            siteNameColumn.Width = 95;
            isBatchedColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            isBatchedCellAppearance.TextVAlignAsString = "Middle";
            isBatchedColumn.CellAppearance = isBatchedCellAppearance;
            isBatchedHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            isBatchedColumn.Header.Appearance = isBatchedHeaderAppearance;
            isBatchedColumn.Header.VisiblePosition = 36;
            isBatchedColumn.Hidden = true;
            isBatchedColumn.Width = 47;
            projectGroupCellAppearance.TextVAlignAsString = "Middle";
            projectGroupColumn.CellAppearance = projectGroupCellAppearance;
            projectGroupHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            projectGroupColumn.Header.Appearance = projectGroupHeaderAppearance;
            projectGroupColumn.Header.VisiblePosition = 14;
            projectGroupColumn.Hidden = true;
            uidColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            uidCellAppearance.TextVAlignAsString = "Middle";
            uidColumn.CellAppearance = uidCellAppearance;
            uidHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            uidColumn.Header.Appearance = uidHeaderAppearance;
            uidColumn.Header.VisiblePosition = 22;
            uidColumn.Hidden = true;
            uidColumn.Width = 15;
            fullPathNameColumn.Header.VisiblePosition = 37;
            fullPathNameColumn.Hidden = true;
            nodeTypeColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            nodeTypeCellAppearance.TextVAlignAsString = "Middle";
            nodeTypeColumn.CellAppearance = nodeTypeCellAppearance;
            nodeTypeHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            nodeTypeColumn.Header.Appearance = nodeTypeHeaderAppearance;
            nodeTypeColumn.Header.VisiblePosition = 18;
            nodeTypeColumn.Hidden = true;
            nodeTypeColumn.Width = 14;
            imageIconColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            imageIconCellAppearance.TextVAlignAsString = "Middle";
            imageIconColumn.CellAppearance = imageIconCellAppearance;
            imageIconHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            imageIconColumn.Header.Appearance = imageIconHeaderAppearance;
            imageIconColumn.Header.VisiblePosition = 21;
            imageIconColumn.Hidden = true;
            imageIconColumn.Width = 14;
            isNewColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            isNewCellAppearance.TextVAlignAsString = "Middle";
            isNewColumn.CellAppearance = isNewCellAppearance;
            isNewHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            isNewColumn.Header.Appearance = isNewHeaderAppearance;
            isNewColumn.Header.VisiblePosition = 24;
            isNewColumn.Hidden = true;
            isNewColumn.Width = 44;
            statusCellAppearance.TextVAlignAsString = "Middle";
            statusColumn.CellAppearance = statusCellAppearance;
            statusHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            statusColumn.Header.Appearance = statusHeaderAppearance;
            statusColumn.Header.VisiblePosition = 19;
            statusColumn.Hidden = true;
            parentIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            parentIDCellAppearance.TextVAlignAsString = "Middle";
            parentIDColumn.CellAppearance = parentIDCellAppearance;
            parentIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            parentIDColumn.Header.Appearance = parentIDHeaderAppearance;
            parentIDColumn.Header.VisiblePosition = 31;
            parentIDColumn.Hidden = true;
            parentIDColumn.Width = 43;
            childIDColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            childIDCellAppearance.TextVAlignAsString = "Middle";
            childIDColumn.CellAppearance = childIDCellAppearance;
            childIDHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            childIDColumn.Header.Appearance = childIDHeaderAppearance;
            childIDColumn.Header.VisiblePosition = 38;
            childIDColumn.Hidden = true;
            childIDColumn.Width = 41;
            versionColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            versionCellAppearance.TextVAlignAsString = "Middle";
            versionColumn.CellAppearance = versionCellAppearance;
            versionHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            versionColumn.Header.Appearance = versionHeaderAppearance;
            versionColumn.Header.VisiblePosition = 45;
            versionColumn.Hidden = true;
            versionColumn.Width = 60;
            parentVersionColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            parentVersionCellAppearance.TextVAlignAsString = "Middle";
            parentVersionColumn.CellAppearance = parentVersionCellAppearance;
            parentVersionHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            parentVersionColumn.Header.Appearance = parentVersionHeaderAppearance;
            parentVersionColumn.Header.VisiblePosition = 46;
            parentVersionColumn.Hidden = true;
            parentVersionColumn.Width = 85;
            descriptionColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            descriptionCellAppearance.TextVAlignAsString = "Middle";
            descriptionColumn.CellAppearance = descriptionCellAppearance;
            descriptionHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            descriptionColumn.Header.Appearance = descriptionHeaderAppearance;
            descriptionColumn.Header.VisiblePosition = 44;
            descriptionColumn.Hidden = true;
            descriptionColumn.Width = 66;
            hasChildrenCellAppearance.TextVAlignAsString = "Middle";
            hasChildrenColumn.CellAppearance = hasChildrenCellAppearance;
            hasChildrenHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            hasChildrenColumn.Header.Appearance = hasChildrenHeaderAppearance;
            hasChildrenColumn.Header.VisiblePosition = 26;
            hasChildrenColumn.Hidden = true;
            hasChildrenColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            hasChildrenColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            hasChildrenColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(86, 15);
            hasChildrenColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(85, 23);
            hasChildrenColumn.Width = 85;
            entityActionColumn.Header.VisiblePosition = 25;
            entityActionColumn.Hidden = true;
            isSelectedCellAppearance.TextVAlignAsString = "Middle";
            isSelectedColumn.CellAppearance = isSelectedCellAppearance;
            isSelectedColumn.DataType = typeof(bool);
            isSelectedHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            isSelectedColumn.Header.Appearance = isSelectedHeaderAppearance;
            isSelectedColumn.Header.Caption = "";
            isSelectedColumn.Header.Fixed = true;
            isSelectedColumn.Header.VisiblePosition = 0;
            isSelectedColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(23, 19);
            isSelectedColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(23, 23);
            isSelectedColumn.RowLayoutColumnInfo.OriginX = 0;
            isSelectedColumn.RowLayoutColumnInfo.OriginY = 0;
            isSelectedColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(23, 19);
            isSelectedColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(23, 23);
            isSelectedColumn.RowLayoutColumnInfo.SpanX = 2;
            isSelectedColumn.RowLayoutColumnInfo.SpanY = 2;
            isSelectedColumn.Width = 26;
            lengthInFeetCellAppearance.TextHAlignAsString = "Right";
            lengthInFeetCellAppearance.TextVAlignAsString = "Middle";
            lengthInFeetColumn.CellAppearance = lengthInFeetCellAppearance;
            lengthInFeetHeaderAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            lengthInFeetColumn.Header.Appearance = lengthInFeetHeaderAppearance;
            lengthInFeetColumn.Header.Caption = "Lin. Ftg.";
            lengthInFeetColumn.Header.VisiblePosition = 4;
            lengthInFeetColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(71, 19);
            lengthInFeetColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(70, 23);
            lengthInFeetColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(70, 19);
            lengthInFeetColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(69, 23);
            lengthInFeetColumn.Width = 69;
            productBand.Columns.AddRange(new object[]
            {
                calculatedBundleCountColumn,
                panelNumberColumn,
                unitSizeColumn,
                jobStatusColumn,
                productNameColumn,
                jobIDColumn,
                levelColumn,
                jobNameColumn,
                outfeedOptimizationColumn,
                productIDColumn,
                productQuantityColumn,
                lengthDescriptionColumn,
                isBlockingColumn,
                isCuttableColumn,
                markOperationsColumn,
                cutOperationsColumn,
                uomColumn,
                productDepthColumn,
                cadIDColumn,
                stateColumn,
                pieceFunctionColumn,
                bundleNumberColumn,
                decimalLengthColumn,
                plotLabelColumn,
                productCollectionColumn,
                cutOrderColumn,
                materialListDetailIDColumn,
                materialListDetailRootIDColumn,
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
                parentIDColumn,
                childIDColumn,
                versionColumn,
                parentVersionColumn,
                descriptionColumn,
                hasChildrenColumn,
                entityActionColumn,
                isSelectedColumn,
                lengthInFeetColumn
            });
            productBandHeaderAppearance.FontData.BoldAsString = "True";
            productBand.Header.Appearance = productBandHeaderAppearance;
            productBand.Header.Caption = "Available Products";
            productBand.HeaderVisible = true;
            productBand.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            productBand.UseRowLayout = true;
            this.availableProductsUltraGrid.DisplayLayout.BandsSerializer.Add(productBand);
            this.availableProductsUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.availableProductsUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            groupByBoxAppearance.BackColor = System.Drawing.SystemColors.ActiveBorder;
            groupByBoxAppearance.BackColor2 = System.Drawing.SystemColors.ControlDark;
            groupByBoxAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            groupByBoxAppearance.BorderColor = System.Drawing.SystemColors.Window;
            this.availableProductsUltraGrid.DisplayLayout.GroupByBox.Appearance = groupByBoxAppearance;
            groupByBoxBandLabelAppearance.ForeColor = System.Drawing.SystemColors.GrayText;
            this.availableProductsUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = groupByBoxBandLabelAppearance;
            this.availableProductsUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            groupByBoxPromptAppearance.BackColor = System.Drawing.SystemColors.ControlLightLight;
            groupByBoxPromptAppearance.BackColor2 = System.Drawing.SystemColors.Control;
            groupByBoxPromptAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            groupByBoxPromptAppearance.ForeColor = System.Drawing.SystemColors.GrayText;
            this.availableProductsUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = groupByBoxPromptAppearance;
            this.availableProductsUltraGrid.DisplayLayout.MaxBandDepth = 1;
            this.availableProductsUltraGrid.DisplayLayout.MaxColScrollRegions = 1;
            this.availableProductsUltraGrid.DisplayLayout.MaxRowScrollRegions = 1;
            activeCellAppearance.BackColor = System.Drawing.SystemColors.Window;
            activeCellAppearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.availableProductsUltraGrid.DisplayLayout.Override.ActiveCellAppearance = activeCellAppearance;
            activeRowAppearance.BackColor = System.Drawing.Color.White;
            activeRowAppearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.availableProductsUltraGrid.DisplayLayout.Override.ActiveRowAppearance = activeRowAppearance;
            this.availableProductsUltraGrid.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.availableProductsUltraGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.availableProductsUltraGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            cardAreaAppearance.BackColor = System.Drawing.SystemColors.Window;
            this.availableProductsUltraGrid.DisplayLayout.Override.CardAreaAppearance = cardAreaAppearance;
            cellAppearance.BorderColor = System.Drawing.Color.Silver;
            cellAppearance.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.availableProductsUltraGrid.DisplayLayout.Override.CellAppearance = cellAppearance;
            this.availableProductsUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.availableProductsUltraGrid.DisplayLayout.Override.CellPadding = 2;
            this.availableProductsUltraGrid.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn;
            this.availableProductsUltraGrid.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button;
            groupByRowAppearance.BackColor = System.Drawing.SystemColors.Control;
            groupByRowAppearance.BackColor2 = System.Drawing.SystemColors.ControlDark;
            groupByRowAppearance.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            groupByRowAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            groupByRowAppearance.BorderColor = System.Drawing.SystemColors.Window;
            this.availableProductsUltraGrid.DisplayLayout.Override.GroupByRowAppearance = groupByRowAppearance;
            headerAppearance.TextHAlignAsString = "Left";
            this.availableProductsUltraGrid.DisplayLayout.Override.HeaderAppearance = headerAppearance;
            this.availableProductsUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.availableProductsUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed;
            rowAppearance.BackColor = System.Drawing.Color.White;
            rowAppearance.BorderColor = System.Drawing.Color.Silver;
            rowAppearance.ForeColor = System.Drawing.SystemColors.ControlText;
            this.availableProductsUltraGrid.DisplayLayout.Override.RowAppearance = rowAppearance;
            this.availableProductsUltraGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.availableProductsUltraGrid.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
            this.availableProductsUltraGrid.DisplayLayout.Override.RowSizingArea = Infragistics.Win.UltraWinGrid.RowSizingArea.EntireRow;
            summaryFooterAppearance.BackHatchStyle = Infragistics.Win.BackHatchStyle.None;
            summaryFooterAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            summaryFooterAppearance.BorderColor = System.Drawing.Color.Black;
            summaryFooterAppearance.BorderColor2 = System.Drawing.Color.Black;
            summaryFooterAppearance.BorderColor3DBase = System.Drawing.Color.Gray;
            this.availableProductsUltraGrid.DisplayLayout.Override.SummaryFooterAppearance = summaryFooterAppearance;
            this.availableProductsUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.availableProductsUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.availableProductsUltraGrid.DisplayLayout.UseFixedHeaders = true;
            this.availableProductsUltraGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.availableProductsUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.availableProductsUltraGrid.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.availableProductsUltraGrid.Location = new System.Drawing.Point(0, 0);
            this.availableProductsUltraGrid.Name = "availableProductsUltraGrid";
            this.availableProductsUltraGrid.Size = new System.Drawing.Size(743, 222);
            this.availableProductsUltraGrid.TabIndex = 4;
            this.availableProductsUltraGrid.Text = "Available Jobs";
            this.availableProductsUltraGrid.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI;
            this.availableProductsUltraGrid.AfterRowFilterChanged += new Infragistics.Win.UltraWinGrid.AfterRowFilterChangedEventHandler(this.availableProductsUltraGrid_AfterRowFilterChanged);
            this.availableProductsUltraGrid.InitializeRow += new Infragistics.Win.UltraWinGrid.InitializeRowEventHandler(this.availableProductsUltraGrid_InitializeRow);
            this.availableProductsUltraGrid.CellChange += new Infragistics.Win.UltraWinGrid.CellEventHandler(this.availableProductsUltraGrid_CellChange);
            // 
            // availableProductsBindingSource
            // 
            this.availableProductsBindingSource.DataSource = typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Product);
            this.panel6.Controls.Add(this.availableJobsUltraGrid);
            this.panel6.Controls.Add(this.splitter3);
            this.panel6.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel6.Location = new System.Drawing.Point(0, 0);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(743, 148);
            this.panel6.TabIndex = 2;
            this.availableJobsUltraGrid.DataSource = this.availableJobsBindingSource;
            availableJobsLayoutAppearance.BackColor = System.Drawing.SystemColors.Window;
            availableJobsLayoutAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.availableJobsUltraGrid.DisplayLayout.Appearance = availableJobsLayoutAppearance;
            this.availableJobsUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
        }

        #endregion
    }
}
