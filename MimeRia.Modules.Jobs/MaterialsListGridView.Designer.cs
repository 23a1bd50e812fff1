#pragma warning disable 1591

namespace MimeRia.Modules.Jobs
{
    partial class MaterialsListGridView
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null)
                {
                    _presenter.Dispose();
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
      Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductName");
      Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("PlotLabel");
      Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProductQuantity");
      Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn6 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("LengthDescription");
      Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn7 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsCuttable");
      Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("IsBlocking");
      Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon", 0);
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
      Infragistics.Win.ValueList valueList1 = new Infragistics.Win.ValueList(86521802);
      Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
      Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
      Infragistics.Win.ValueListItem valueListItem3 = new Infragistics.Win.ValueListItem();
      Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion9 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion10 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion11 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion12 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion13 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion14 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion15 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion16 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion17 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion18 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion19 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion20 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion21 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion22 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion23 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion24 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion25 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion26 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion27 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion28 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(156);
      Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion29 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(138);
      this.GrdMaterialsListDetails = new Infragistics.Win.UltraWinGrid.UltraGrid();
      this.ultraGridColumnChooser1 = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
      ((System.ComponentModel.ISupportInitialize)(this.GrdMaterialsListDetails)).BeginInit();
      this.SuspendLayout();
      // 
      // GrdMaterialsListDetails
      // 
      appearance4.BackColor = System.Drawing.SystemColors.Window;
      appearance4.BorderColor = System.Drawing.SystemColors.AppWorkspace;
      this.GrdMaterialsListDetails.DisplayLayout.Appearance = appearance4;
      this.GrdMaterialsListDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
      ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn3.Header.Appearance = appearance5;
      ultraGridColumn3.Header.Caption = "Product";
      ultraGridColumn3.Header.VisiblePosition = 1;
      ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(201, 18);
      ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(200, 24);
      ultraGridColumn3.RowLayoutColumnInfo.OriginX = 8;
      ultraGridColumn3.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(200, 16);
      ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(167, 24);
      ultraGridColumn3.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn3.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn4.Header.Appearance = appearance6;
      ultraGridColumn4.Header.Caption = "Plot Label";
      ultraGridColumn4.Header.VisiblePosition = 2;
      ultraGridColumn4.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(202, 18);
      ultraGridColumn4.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(201, 24);
      ultraGridColumn4.RowLayoutColumnInfo.OriginX = 10;
      ultraGridColumn4.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(201, 16);
      ultraGridColumn4.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(167, 24);
      ultraGridColumn4.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn4.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn5.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn5.Header.Appearance = appearance7;
      ultraGridColumn5.Header.Caption = "Qty";
      ultraGridColumn5.Header.VisiblePosition = 3;
      ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(104, 18);
      ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(103, 24);
      ultraGridColumn5.RowLayoutColumnInfo.OriginX = 14;
      ultraGridColumn5.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(103, 16);
      ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(68, 24);
      ultraGridColumn5.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn5.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn6.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn6.Header.Appearance = appearance8;
      ultraGridColumn6.Header.Caption = "Length";
      ultraGridColumn6.Header.VisiblePosition = 4;
      ultraGridColumn6.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(155, 18);
      ultraGridColumn6.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(154, 24);
      ultraGridColumn6.RowLayoutColumnInfo.OriginX = 16;
      ultraGridColumn6.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(100, 16);
      ultraGridColumn6.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(67, 24);
      ultraGridColumn6.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn6.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn7.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      ultraGridColumn7.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
      appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn7.Header.Appearance = appearance9;
      ultraGridColumn7.Header.Caption = "Cuttable?";
      ultraGridColumn7.Header.VisiblePosition = 5;
      ultraGridColumn7.Hidden = true;
      ultraGridColumn7.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
      ultraGridColumn7.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
      ultraGridColumn7.RowLayoutColumnInfo.OriginX = 20;
      ultraGridColumn7.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(70, 16);
      ultraGridColumn7.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(47, 24);
      ultraGridColumn7.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn7.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn7.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
      ultraGridColumn8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
      ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      ultraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      ultraGridColumn8.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
      appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn8.Header.Appearance = appearance10;
      ultraGridColumn8.Header.Caption = "Blocking?";
      ultraGridColumn8.Header.VisiblePosition = 6;
      ultraGridColumn8.Hidden = true;
      ultraGridColumn8.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
      ultraGridColumn8.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
      ultraGridColumn8.RowLayoutColumnInfo.OriginX = 22;
      ultraGridColumn8.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(90, 16);
      ultraGridColumn8.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(59, 24);
      ultraGridColumn8.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn8.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn8.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox;
      ultraGridColumn9.AutoEdit = false;
      ultraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
      appearance11.ImageHAlign = Infragistics.Win.HAlign.Center;
      appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle;
      ultraGridColumn9.CellAppearance = appearance11;
      ultraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      ultraGridColumn9.ColumnChooserCaption = "Product Icons";
      ultraGridColumn9.DataType = typeof(System.Drawing.Bitmap);
      ultraGridColumn9.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.False;
      appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      ultraGridColumn9.Header.Appearance = appearance12;
      ultraGridColumn9.Header.Caption = "";
      ultraGridColumn9.Header.Fixed = true;
      ultraGridColumn9.Header.VisiblePosition = 0;
      ultraGridColumn9.MaxWidth = 40;
      ultraGridColumn9.MinWidth = 40;
      ultraGridColumn9.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(40, 18);
      ultraGridColumn9.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(40, 24);
      ultraGridColumn9.RowLayoutColumnInfo.OriginX = 0;
      ultraGridColumn9.RowLayoutColumnInfo.OriginY = 2;
      ultraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(34, 18);
      ultraGridColumn9.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(23, 24);
      ultraGridColumn9.RowLayoutColumnInfo.SpanX = 2;
      ultraGridColumn9.RowLayoutColumnInfo.SpanY = 2;
      ultraGridColumn9.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
      ultraGridColumn9.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image;
      ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn6,
            ultraGridColumn7,
            ultraGridColumn8,
            ultraGridColumn9});
      ultraGridBand1.UseRowLayout = true;
      this.GrdMaterialsListDetails.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
      this.GrdMaterialsListDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
      this.GrdMaterialsListDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder;
      appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
      appearance13.BorderColor = System.Drawing.SystemColors.Window;
      this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.Appearance = appearance13;
      appearance14.ForeColor = System.Drawing.SystemColors.GrayText;
      this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.BandLabelAppearance = appearance14;
      this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
      appearance15.BackColor = System.Drawing.SystemColors.ControlLightLight;
      appearance15.BackColor2 = System.Drawing.SystemColors.Control;
      appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
      appearance15.ForeColor = System.Drawing.SystemColors.GrayText;
      this.GrdMaterialsListDetails.DisplayLayout.GroupByBox.PromptAppearance = appearance15;
      this.GrdMaterialsListDetails.DisplayLayout.MaxColScrollRegions = 1;
      this.GrdMaterialsListDetails.DisplayLayout.MaxRowScrollRegions = 1;
      appearance16.BackColor = System.Drawing.SystemColors.ButtonFace;
      appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
      this.GrdMaterialsListDetails.DisplayLayout.Override.ActiveCellAppearance = appearance16;
      appearance17.BackColor = System.Drawing.SystemColors.ButtonFace;
      appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
      this.GrdMaterialsListDetails.DisplayLayout.Override.ActiveRowAppearance = appearance17;
      this.GrdMaterialsListDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
      this.GrdMaterialsListDetails.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
      this.GrdMaterialsListDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
      appearance18.BackColor = System.Drawing.SystemColors.Window;
      this.GrdMaterialsListDetails.DisplayLayout.Override.CardAreaAppearance = appearance18;
      appearance19.BorderColor = System.Drawing.Color.Silver;
      appearance19.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
      this.GrdMaterialsListDetails.DisplayLayout.Override.CellAppearance = appearance19;
      this.GrdMaterialsListDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
      this.GrdMaterialsListDetails.DisplayLayout.Override.CellPadding = 0;
      this.GrdMaterialsListDetails.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.HeadersOnly;
      appearance20.BackColor = System.Drawing.SystemColors.Control;
      appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark;
      appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
      appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
      appearance20.BorderColor = System.Drawing.SystemColors.Window;
      this.GrdMaterialsListDetails.DisplayLayout.Override.GroupByRowAppearance = appearance20;
      appearance21.TextHAlignAsString = "Left";
      this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderAppearance = appearance21;
      this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
      this.GrdMaterialsListDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.GrdMaterialsListDetails.DisplayLayout.Override.MergedCellContentArea = Infragistics.Win.UltraWinGrid.MergedCellContentArea.VisibleRect;
      appearance22.BackColor = System.Drawing.SystemColors.Window;
      appearance22.BorderColor = System.Drawing.Color.Silver;
      this.GrdMaterialsListDetails.DisplayLayout.Override.RowAppearance = appearance22;
      this.GrdMaterialsListDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      appearance23.BackColor = System.Drawing.SystemColors.ButtonFace;
      appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
      this.GrdMaterialsListDetails.DisplayLayout.Override.SelectedCellAppearance = appearance23;
      appearance24.BackColor = System.Drawing.SystemColors.ButtonFace;
      appearance24.ForeColor = System.Drawing.SystemColors.ControlText;
      this.GrdMaterialsListDetails.DisplayLayout.Override.SelectedRowAppearance = appearance24;
      appearance25.BackColor = System.Drawing.SystemColors.ControlLight;
      this.GrdMaterialsListDetails.DisplayLayout.Override.TemplateAddRowAppearance = appearance25;
      this.GrdMaterialsListDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
      this.GrdMaterialsListDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.GrdMaterialsListDetails.DisplayLayout.UseFixedHeaders = true;
      valueListItem1.DataValue = "ValueListItem0";
      valueListItem1.DisplayText = "Open";
      valueListItem2.DataValue = "ValueListItem1";
      valueListItem2.DisplayText = "Closed";
      valueListItem3.DataValue = "ValueListItem2";
      valueListItem3.DisplayText = "Retired";
      valueList1.ValueListItems.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2,
            valueListItem3});
      valueList1.Key = "Status";
      this.GrdMaterialsListDetails.DisplayLayout.ValueLists.AddRange(new Infragistics.Win.ValueList[] {
            valueList1});
      this.GrdMaterialsListDetails.Dock = System.Windows.Forms.DockStyle.Fill;
      this.GrdMaterialsListDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.GrdMaterialsListDetails.Location = new System.Drawing.Point(0, 0);
      this.GrdMaterialsListDetails.Name = "GrdMaterialsListDetails";
      this.GrdMaterialsListDetails.Size = new System.Drawing.Size(600, 299);
      this.GrdMaterialsListDetails.TabIndex = 3;
      this.GrdMaterialsListDetails.MouseDown += new System.Windows.Forms.MouseEventHandler(this.GrdMaterialListDetails_MouseDown);
      this.GrdMaterialsListDetails.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.GrdMaterialsListDetails_InitializeLayout);
      // 
      // ultraGridColumnChooser1
      // 
      this.ultraGridColumnChooser1.BackColor = System.Drawing.SystemColors.Control;
      this.ultraGridColumnChooser1.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.SameAsGrid;
      appearance1.BackColor = System.Drawing.SystemColors.ButtonFace;
      appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace;
      appearance1.TextHAlignAsString = "Left";
      appearance1.TextVAlignAsString = "Middle";
      this.ultraGridColumnChooser1.DisplayLayout.Appearance = appearance1;
      this.ultraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
      this.ultraGridColumnChooser1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
      this.ultraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion9);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion10);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion11);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion12);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion13);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion14);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion15);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion16);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion17);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion18);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion19);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion20);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion21);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion22);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion23);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion24);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion25);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion26);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion27);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion28);
      this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion29);
      this.ultraGridColumnChooser1.DisplayLayout.ColumnChooserEnabled = Infragistics.Win.DefaultableBoolean.False;
      this.ultraGridColumnChooser1.DisplayLayout.MaxColScrollRegions = 1;
      this.ultraGridColumnChooser1.DisplayLayout.MaxRowScrollRegions = 1;
      this.ultraGridColumnChooser1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinBand;
      this.ultraGridColumnChooser1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Synchronized;
      this.ultraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.ultraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
      this.ultraGridColumnChooser1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
      this.ultraGridColumnChooser1.DisplayLayout.Override.CellPadding = 2;
      this.ultraGridColumnChooser1.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never;
      this.ultraGridColumnChooser1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
      this.ultraGridColumnChooser1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
      this.ultraGridColumnChooser1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
      this.ultraGridColumnChooser1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
      this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
      this.ultraGridColumnChooser1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
      this.ultraGridColumnChooser1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None;
      this.ultraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
      this.ultraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
      this.ultraGridColumnChooser1.Location = new System.Drawing.Point(267, 76);
      this.ultraGridColumnChooser1.Name = "ultraGridColumnChooser1";
      this.ultraGridColumnChooser1.SerializedCurrentBandKey = "Band 0";
      this.ultraGridColumnChooser1.Size = new System.Drawing.Size(204, 117);
      this.ultraGridColumnChooser1.SourceGrid = this.GrdMaterialsListDetails;
      this.ultraGridColumnChooser1.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.Tree;
      this.ultraGridColumnChooser1.StyleSetName = " ";
      this.ultraGridColumnChooser1.SyncLookWithSourceGrid = false;
      this.ultraGridColumnChooser1.TabIndex = 6;
      this.ultraGridColumnChooser1.Text = "ultraGridColumnChooser1";
      this.ultraGridColumnChooser1.Visible = false;
      // 
      // MaterialsListGridView
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.Controls.Add(this.ultraGridColumnChooser1);
      this.Controls.Add(this.GrdMaterialsListDetails);
      this.Name = "MaterialsListGridView";
      this.Size = new System.Drawing.Size(600, 299);
      ((System.ComponentModel.ISupportInitialize)(this.GrdMaterialsListDetails)).EndInit();
      this.ResumeLayout(false);

        }

        /// <summary>
        /// Handles the MouseDown event of the GrdMaterialListDetails control.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">The <see cref="System.Windows.Forms.MouseEventArgs"/> instance containing the event data.</param>
        private void GrdMaterialListDetails_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (ultraGridColumnChooser1.Visible)
            {
                ultraGridColumnChooser1.Visible = false;
            }
            else if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                System.Drawing.Point mousePoint = new System.Drawing.Point(e.X, e.Y);
                Infragistics.Win.UIElement element = ((Infragistics.Win.UltraWinGrid.UltraGrid)sender).DisplayLayout.UIElement.ElementFromPoint(mousePoint);
                Infragistics.Win.UltraWinGrid.UltraGridCell cell = (Infragistics.Win.UltraWinGrid.UltraGridCell)element.GetContext(typeof(Infragistics.Win.UltraWinGrid.UltraGridCell));
                Infragistics.Win.UltraWinGrid.HeaderUIElement header = (Infragistics.Win.UltraWinGrid.HeaderUIElement)element.GetAncestor(typeof(Infragistics.Win.UltraWinGrid.HeaderUIElement));
                if (header == null)
                {
                    return;
                }
                else if (header != null)
                {
                    if ((GrdMaterialsListDetails.Width-e.X) < ultraGridColumnChooser1.Width)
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

        #endregion

        private Infragistics.Win.UltraWinGrid.UltraGrid GrdMaterialsListDetails;
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ultraGridColumnChooser1;


    }
}

#pragma warning restore 1591
