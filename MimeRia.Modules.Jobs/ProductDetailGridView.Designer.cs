using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MimeRia.Modules.Jobs
{
    partial class ProductDetailGridView
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.UltraWinGrid.UltraGrid GrdMaterialsListDetails;
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ultraGridColumnChooser1;
       

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn PlotLabel = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabel");
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ProductQuantity = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductQuantity");
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn LengthDescription = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthDescription");
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn BundleNumber = new Infragistics.Win.UltraWinGrid.UltraGridColumn("BundleNumber");
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn BlockingColumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsBlocking");
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn PlotLabelIconsCoumn = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabelIcons", 0);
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
            Infragistics.Win.ValueList valueList3 = new Infragistics.Win.ValueList(86521802);
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_0 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_1 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_2 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_3 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_4 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_5 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_6 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_7 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_8 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_9 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_10 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_11 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_12 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_13 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_14 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_15 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_16 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(156);
            Infragistics.Win.UltraWinGrid.ColScrollRegion ultraGridColumnChooser1_Save_17 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(138);
            this.GrdMaterialsListDetails = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraGridColumnChooser1 = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
            ((System.ComponentModel.ISupportInitialize)(this.GrdMaterialsListDetails)).BeginInit();
            this.SuspendLayout();
            // 
            // GrdMaterialsListDetails
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            this.GrdMaterialsListDetails.DisplayLayout.Appearance = appearance1;
            this.GrdMaterialsListDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            PlotLabel.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            PlotLabel.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            PlotLabel.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            PlotLabel.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.Yes;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            PlotLabel.Header.Appearance = appearance2;
            PlotLabel.Header.VisiblePosition = 0;
            PlotLabel.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(168, 16);
            PlotLabel.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(168, 24);
            PlotLabel.RowLayoutColumnInfo.OriginX = 0;
            PlotLabel.RowLayoutColumnInfo.OriginY = 0;
            PlotLabel.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(168, 16);
            PlotLabel.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(133, 24);
            PlotLabel.RowLayoutColumnInfo.SpanX = 2;
            PlotLabel.RowLayoutColumnInfo.SpanY = 2;
            ProductQuantity.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ProductQuantity.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ProductQuantity.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ProductQuantity.Header.Appearance = appearance3;
            ProductQuantity.Header.Caption = "Qty";
            ProductQuantity.Header.VisiblePosition = 1;
            ProductQuantity.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(91, 16);
            ProductQuantity.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(90, 24);
            ProductQuantity.RowLayoutColumnInfo.OriginX = 2;
            ProductQuantity.RowLayoutColumnInfo.OriginY = 0;
            ProductQuantity.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(90, 16);
            ProductQuantity.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(68, 24);
            ProductQuantity.RowLayoutColumnInfo.SpanX = 2;
            ProductQuantity.RowLayoutColumnInfo.SpanY = 2;
            LengthDescription.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            LengthDescription.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            LengthDescription.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            LengthDescription.Header.Appearance = appearance4;
            LengthDescription.Header.Caption = "Length";
            LengthDescription.Header.VisiblePosition = 2;
            LengthDescription.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(87, 16);
            LengthDescription.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(86, 24);
            LengthDescription.RowLayoutColumnInfo.OriginX = 4;
            LengthDescription.RowLayoutColumnInfo.OriginY = 0;
            LengthDescription.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(86, 16);
            LengthDescription.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(67, 24);
            LengthDescription.RowLayoutColumnInfo.SpanX = 2;
            LengthDescription.RowLayoutColumnInfo.SpanY = 2;
            BundleNumber.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            BundleNumber.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            BundleNumber.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            BundleNumber.Header.Appearance = appearance5;
            BundleNumber.Header.Caption = "Bundle #";
            BundleNumber.Header.VisiblePosition = 3;
            BundleNumber.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(126, 16);
            BundleNumber.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(125, 24);
            BundleNumber.RowLayoutColumnInfo.OriginX = 6;
            BundleNumber.RowLayoutColumnInfo.OriginY = 0;
            BundleNumber.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(84, 16);
            BundleNumber.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(78, 24);
            BundleNumber.RowLayoutColumnInfo.SpanX = 2;
            BundleNumber.RowLayoutColumnInfo.SpanY = 2;
            BlockingColumn.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            BlockingColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            BlockingColumn.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            BlockingColumn.Header.Appearance = appearance6;
            BlockingColumn.Header.Caption = "Blocking?";
            BlockingColumn.Header.VisiblePosition = 4;
            BlockingColumn.Hidden = true;
            BlockingColumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            BlockingColumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            BlockingColumn.RowLayoutColumnInfo.OriginX = 8;
            BlockingColumn.RowLayoutColumnInfo.OriginY = 0;
            BlockingColumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(85, 16);
            BlockingColumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(59, 24);
            BlockingColumn.RowLayoutColumnInfo.SpanX = 2;
            BlockingColumn.RowLayoutColumnInfo.SpanY = 2;
            BlockingColumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
            PlotLabelIconsCoumn.AutoEdit = false;
            PlotLabelIconsCoumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance7.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle;
            PlotLabelIconsCoumn.CellAppearance = appearance7;
            PlotLabelIconsCoumn.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            PlotLabelIconsCoumn.DataType = typeof(System.Drawing.Bitmap);
            PlotLabelIconsCoumn.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.Yes;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            PlotLabelIconsCoumn.Header.Appearance = appearance8;
            PlotLabelIconsCoumn.Header.Caption = "PlotLabelIcon";
            PlotLabelIconsCoumn.Header.VisiblePosition = 5;
            PlotLabelIconsCoumn.Hidden = true;
            PlotLabelIconsCoumn.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            PlotLabelIconsCoumn.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            PlotLabelIconsCoumn.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.Left;
            PlotLabelIconsCoumn.RowLayoutColumnInfo.OriginX = 0;
            PlotLabelIconsCoumn.RowLayoutColumnInfo.OriginY = 2;
            PlotLabelIconsCoumn.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(83, 18);
            PlotLabelIconsCoumn.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(23, 24);
            PlotLabelIconsCoumn.RowLayoutColumnInfo.SpanX = 2;
            PlotLabelIconsCoumn.RowLayoutColumnInfo.SpanY = 2;
            PlotLabelIconsCoumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image;
            ultraGridBand1.Columns.AddRange(new object[] {
            PlotLabel,
            ProductQuantity,
            LengthDescription,
            BundleNumber,
            BlockingColumn,
            PlotLabelIconsCoumn});
            ultraGridBand1.UseRowLayout = true;
            this.GrdMaterialsListDetails.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.GrdMaterialsListDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.GrdMaterialsListDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance9.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.Appearance = appearance9;
            appearance10.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.BandLabelAppearance = appearance10;
            this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance11.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance11.BackColor2 = System.Drawing.SystemColors.Control;
            appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance11.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.PromptAppearance = appearance11;
            this.GrdMaterialsListDetails.DisplayLayout.MaxColScrollRegions = 1;
            this.GrdMaterialsListDetails.DisplayLayout.MaxRowScrollRegions = 1;
            appearance12.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance12.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdMaterialsListDetails.DisplayLayout.Override.ActiveCellAppearance = appearance12;
            appearance13.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance13.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdMaterialsListDetails.DisplayLayout.Override.ActiveRowAppearance = appearance13;
            this.GrdMaterialsListDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.GrdMaterialsListDetails.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Synchronized;
            this.GrdMaterialsListDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.GrdMaterialsListDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            appearance14.BackColor = System.Drawing.SystemColors.Window;
            this.GrdMaterialsListDetails.DisplayLayout.Override.CardAreaAppearance = appearance14;
            appearance15.BorderColor = System.Drawing.Color.Silver;
            appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.GrdMaterialsListDetails.DisplayLayout.Override.CellAppearance = appearance15;
            this.GrdMaterialsListDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.GrdMaterialsListDetails.DisplayLayout.Override.CellPadding = 0;
            this.GrdMaterialsListDetails.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn;
            appearance16.BackColor = System.Drawing.SystemColors.Control;
            appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance16.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdMaterialsListDetails.DisplayLayout.Override.GroupByRowAppearance = appearance16;
            appearance17.TextHAlignAsString = "Left";
            this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderAppearance = appearance17;
            this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.GrdMaterialsListDetails.DisplayLayout.Override.MergedCellContentArea = Infragistics.Win.UltraWinGrid.MergedCellContentArea.VirtualRect;
            appearance18.BackColor = System.Drawing.SystemColors.Window;
            appearance18.BorderColor = System.Drawing.Color.Silver;
            this.GrdMaterialsListDetails.DisplayLayout.Override.RowAppearance = appearance18;
            this.GrdMaterialsListDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance19.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance19.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdMaterialsListDetails.DisplayLayout.Override.SelectedRowAppearance = appearance19;
            appearance20.BackColor = System.Drawing.SystemColors.ControlLight;
            this.GrdMaterialsListDetails.DisplayLayout.Override.TemplateAddRowAppearance = appearance20;
            this.GrdMaterialsListDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.GrdMaterialsListDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            valueList3.Key = "Status";
            valueListItem1.DataValue = "ValueListItem0";
            valueListItem1.DisplayText = "Open";
            valueListItem2.DataValue = "ValueListItem1";
            valueListItem2.DisplayText = "Closed";
            valueListItem3.DataValue = "ValueListItem2";
            valueListItem3.DisplayText = "Retired";
            valueList3.ValueListItems.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
            this.GrdMaterialsListDetails.DisplayLayout.ValueLists.AddRange(new Infragistics.Win.ValueList[] {
            valueList3});
            this.GrdMaterialsListDetails.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GrdMaterialsListDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GrdMaterialsListDetails.Location = new System.Drawing.Point(0, 0);
            this.GrdMaterialsListDetails.Name = "GrdMaterialsListDetails";
            this.GrdMaterialsListDetails.Size = new System.Drawing.Size(471, 292);
            this.GrdMaterialsListDetails.TabIndex = 4;
            this.GrdMaterialsListDetails.MouseDown += new MouseEventHandler(GrdSiteDetails_MouseDown);
            this.GrdMaterialsListDetails.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(GrdMaterialsListDetails_InitializeLayout);
            // 
            // ultraGridColumnChooser1
            // 
            this.ultraGridColumnChooser1.BackColor = System.Drawing.SystemColors.Control;
            this.ultraGridColumnChooser1.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.SameAsGrid;
            appearance1 = new Infragistics.Win.Appearance();
            appearance1.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.ultraGridColumnChooser1.DisplayLayout.Appearance = appearance1;
            this.ultraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            this.ultraGridColumnChooser1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_0);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_1);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_2);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_3);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_4);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_5);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_6);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_7);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_8);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_9);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_10);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_11);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_12);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_13);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_14);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_15);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_16);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(ultraGridColumnChooser1_Save_17);
            this.ultraGridColumnChooser1.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGridColumnChooser1.DisplayLayout.MaxRowScrollRegions = 1;
            this.ultraGridColumnChooser1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGridColumnChooser1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.ultraGridColumnChooser1.DisplayLayout.Override.CellPadding = 2;
            this.ultraGridColumnChooser1.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
            this.ultraGridColumnChooser1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGridColumnChooser1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.ultraGridColumnChooser1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGridColumnChooser1.Location = new System.Drawing.Point(189, 99);
            this.ultraGridColumnChooser1.Name = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.SerializedCurrentBandKey = "Band 0";
            this.ultraGridColumnChooser1.Size = new System.Drawing.Size(204, 78);
            this.ultraGridColumnChooser1.SourceGrid = this.GrdMaterialsListDetails;
            this.ultraGridColumnChooser1.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsWithCheckBoxes;
            this.ultraGridColumnChooser1.StyleSetName = " ";
            this.ultraGridColumnChooser1.SyncLookWithSourceGrid = false;
            this.ultraGridColumnChooser1.TabIndex = 5;
            this.ultraGridColumnChooser1.Text = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.Visible = false;
            // 
            // ProductDetailGridView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGridColumnChooser1);
            this.Controls.Add(this.GrdMaterialsListDetails);
            this.Name = "ProductDetailGridView";
            this.Size = new System.Drawing.Size(471, 292);
            ((System.ComponentModel.ISupportInitialize)(this.GrdMaterialsListDetails)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private void GrdSiteDetails_MouseDown(object sender, MouseEventArgs e)
        {
            if (ultraGridColumnChooser1.Visible)
            {
                ultraGridColumnChooser1.Visible = false;
                return;
            }

            if (e.Button == MouseButtons.Right)
            {
                Point point = new Point(e.X, e.Y);
                Infragistics.Win.UIElement elementUnderMouse = ((Infragistics.Win.UltraWinGrid.UltraGrid)sender).DisplayLayout.UIElement.ElementFromPoint(point);

                Infragistics.Win.UltraWinGrid.UltraGridCell cellUnderMouse =
                (Infragistics.Win.UltraWinGrid.UltraGridCell)elementUnderMouse.GetContext(
                typeof(Infragistics.Win.UltraWinGrid.UltraGridCell));

                Infragistics.Win.UltraWinGrid.HeaderUIElement hElement =
                (Infragistics.Win.UltraWinGrid.HeaderUIElement)elementUnderMouse.GetAncestor(
                typeof(Infragistics.Win.UltraWinGrid.HeaderUIElement));

                if (hElement == null)
                    return;

                if (hElement != null)
                {
                    if (GrdMaterialsListDetails.Width - e.X < ultraGridColumnChooser1.Width)
                    {
                        ultraGridColumnChooser1.Left = e.X - ultraGridColumnChooser1.Width;
                        ultraGridColumnChooser1.Top = GrdMaterialsListDetails.Top + e.Y;
                    }
                    else
                    {
                        ultraGridColumnChooser1.Left = GrdMaterialsListDetails.Left + e.X;
                        ultraGridColumnChooser1.Top = GrdMaterialsListDetails.Top + e.Y;
                    }

                }

                ultraGridColumnChooser1.Visible = true;
            }
        }
    }
}
