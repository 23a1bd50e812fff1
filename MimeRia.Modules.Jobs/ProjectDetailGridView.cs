/*
 * A user control shows projects in a read-only grid and lets the user choose its visible columns
 * through a column chooser that opens on a right-click over a column header. The designer code
 * builds one band of five columns, hides the Project column and keeps it and the icon column out
 * of the chooser. The Presenter setter wires the injected presenter back to this view, and
 * ProjectGrid hands out the grid control itself. The chooser starts hidden, and only the
 * mouse-down handler shows it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Jobs
{
    [SmartPart]
    public class ProjectDetailGridView : MimeRia.Infrastructure.Library.UI.bribeLioUserControlBase, IProjectDetailGridView
    {
        /// <summary>
        /// Set only through the Presenter setter; it stays null if nothing injects one, which
        /// Dispose checks for.
        /// </summary>
        private ProjectDetailGridViewPresenter _presenter;

        public ProjectDetailGridView()
        {
            InitializeComponent();

            createDummyTable();
        }

        /// <summary>
        /// ObjectBuilder creates a new presenter for each view, and the setter links it back to
        /// this view.
        /// </summary>
        [CreateNew]
        public ProjectDetailGridViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
        }

        private void createDummyTable()
        {
        }

        /// <summary>
        /// Returns the live grid rather than a copy, so callers that change its data or layout
        /// change what this view shows.
        /// </summary>
        public UltraGrid ProjectGrid()
        {
            return GrdProjectDetails;
        }
        private void GrdProjectDetails_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Keeps the chooser hidden whenever the grid lays out again.
            ultraGridColumnChooser1.Visible = false;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The view owns its presenter, so it disposes it too.
                if (_presenter != null)
                    _presenter.Dispose();

                if (components != null)
                    components.Dispose();
            }

            base.Dispose(disposing);
        }


        #region Component Designer generated code

        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGrid GrdProjectDetails;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ultraGridColumnChooser1;

        /// <summary>
        /// The chooser is added to Controls before the grid, so it sits above the docked grid in
        /// z-order, and its SourceGrid links it to the grid's columns.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance95 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand11 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn29 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ProjectName");
            Infragistics.Win.Appearance appearance99 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn30 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("SiteCount");
            Infragistics.Win.Appearance appearance101 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn31 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.Appearance appearance102 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn32 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Project", 0);
            Infragistics.Win.Appearance appearance103 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn33 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon", 1);
            Infragistics.Win.Appearance appearance104 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance105 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance70 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance71 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance72 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance73 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance106 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion1 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion2 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion3 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion4 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion5 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion6 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(196);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion7 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion8 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion9 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion10 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(156);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion11 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(138);
            this.GrdProjectDetails = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ultraGridColumnChooser1 = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
            ((System.ComponentModel.ISupportInitialize)(this.GrdProjectDetails)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            this.SuspendLayout();
            // 
            // GrdProjectDetails
            // 
            appearance95.BackColor = System.Drawing.SystemColors.Window;
            appearance95.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance95.TextHAlignAsString = "Left";
            appearance95.TextVAlignAsString = "Middle";
            this.GrdProjectDetails.DisplayLayout.Appearance = appearance95;
            this.GrdProjectDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn29.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn29.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance99.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn29.Header.Appearance = appearance99;
            ultraGridColumn29.Header.Caption = "Project";
            ultraGridColumn29.Header.VisiblePosition = 0;
            ultraGridColumn29.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(164, 18);
            ultraGridColumn29.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(163, 24);
            ultraGridColumn29.RowLayoutColumnInfo.LabelSpan = 2;
            ultraGridColumn29.RowLayoutColumnInfo.OriginX = 1;
            ultraGridColumn29.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(163, 18);
            ultraGridColumn29.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(163, 0);
            ultraGridColumn29.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn29.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn30.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance101.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn30.Header.Appearance = appearance101;
            ultraGridColumn30.Header.Caption = "Number of Sites";
            ultraGridColumn30.Header.VisiblePosition = 2;
            ultraGridColumn30.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(203, 18);
            ultraGridColumn30.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(202, 24);
            ultraGridColumn30.RowLayoutColumnInfo.OriginX = 3;
            ultraGridColumn30.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(202, 18);
            ultraGridColumn30.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(172, 0);
            ultraGridColumn30.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn30.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn31.AutoEdit = false;
            ultraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            appearance102.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn31.Header.Appearance = appearance102;
            ultraGridColumn31.Header.VisiblePosition = 3;
            ultraGridColumn31.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(160, 18);
            ultraGridColumn31.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(159, 24);
            ultraGridColumn31.RowLayoutColumnInfo.OriginX = 5;
            ultraGridColumn31.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(122, 18);
            ultraGridColumn31.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(23, 24);
            ultraGridColumn31.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn31.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn31.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown;
            ultraGridColumn32.AutoEdit = false;
            ultraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn32.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance103.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn32.Header.Appearance = appearance103;
            ultraGridColumn32.Header.VisiblePosition = 4;
            ultraGridColumn32.Hidden = true;
            ultraGridColumn32.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn32.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn32.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
            ultraGridColumn32.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn32.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn32.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(257, 16);
            ultraGridColumn32.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(83, 24);
            ultraGridColumn32.RowLayoutColumnInfo.SpanX = 6;
            ultraGridColumn32.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn33.AutoEdit = false;
            ultraGridColumn33.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance104.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance104.ImageVAlign = Infragistics.Win.VAlign.Middle;
            ultraGridColumn33.CellAppearance = appearance104;
            ultraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            ultraGridColumn33.ColumnChooserCaption = "Project Icons";
            ultraGridColumn33.DataType = typeof(System.Drawing.Bitmap);
            ultraGridColumn33.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance105.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn33.Header.Appearance = appearance105;
            ultraGridColumn33.Header.Caption = "";
            ultraGridColumn33.Header.VisiblePosition = 1;
            ultraGridColumn33.MaxWidth = 40;
            ultraGridColumn33.MinWidth = 40;
            ultraGridColumn33.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(40, 18);
            ultraGridColumn33.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(40, 24);
            ultraGridColumn33.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn33.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn33.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(35, 18);
            ultraGridColumn33.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(31, 24);
            ultraGridColumn33.RowLayoutColumnInfo.SpanX = 1;
            ultraGridColumn33.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn33.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending;
            ultraGridColumn33.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image;
            ultraGridBand11.Columns.AddRange(new object[] {
            ultraGridColumn29,
            ultraGridColumn30,
            ultraGridColumn31,
            ultraGridColumn32,
            ultraGridColumn33});
            ultraGridBand11.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            ultraGridBand11.UseRowLayout = true;
            this.GrdProjectDetails.DisplayLayout.BandsSerializer.Add(ultraGridBand11);
            this.GrdProjectDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.GrdProjectDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance62.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance62.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance62.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdProjectDetails.DisplayLayout.GroupByBox.Appearance = appearance62;
            appearance63.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdProjectDetails.DisplayLayout.GroupByBox.BandLabelAppearance = appearance63;
            this.GrdProjectDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance64.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance64.BackColor2 = System.Drawing.SystemColors.Control;
            appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance64.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdProjectDetails.DisplayLayout.GroupByBox.PromptAppearance = appearance64;
            this.GrdProjectDetails.DisplayLayout.MaxColScrollRegions = 1;
            this.GrdProjectDetails.DisplayLayout.MaxRowScrollRegions = 1;
            appearance65.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance65.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdProjectDetails.DisplayLayout.Override.ActiveCellAppearance = appearance65;
            appearance66.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance66.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdProjectDetails.DisplayLayout.Override.ActiveRowAppearance = appearance66;
            this.GrdProjectDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinBand;
            this.GrdProjectDetails.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
            this.GrdProjectDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.GrdProjectDetails.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.GrdProjectDetails.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None;
            this.GrdProjectDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.GrdProjectDetails.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            appearance106.BackColor = System.Drawing.SystemColors.Window;
            this.GrdProjectDetails.DisplayLayout.Override.CardAreaAppearance = appearance106;
            appearance67.BorderColor = System.Drawing.Color.Silver;
            appearance67.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.GrdProjectDetails.DisplayLayout.Override.CellAppearance = appearance67;
            this.GrdProjectDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect;
            this.GrdProjectDetails.DisplayLayout.Override.CellPadding = 0;
            this.GrdProjectDetails.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn;
            appearance68.BackColor = System.Drawing.SystemColors.Control;
            appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance68.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance68.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdProjectDetails.DisplayLayout.Override.GroupByRowAppearance = appearance68;
            appearance69.TextHAlignAsString = "Left";
            this.GrdProjectDetails.DisplayLayout.Override.HeaderAppearance = appearance69;
            this.GrdProjectDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.GrdProjectDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.GrdProjectDetails.DisplayLayout.Override.MergedCellContentArea = Infragistics.Win.UltraWinGrid.MergedCellContentArea.VisibleRect;
            appearance70.BackColor = System.Drawing.SystemColors.Window;
            appearance70.BorderColor = System.Drawing.Color.Silver;
            this.GrdProjectDetails.DisplayLayout.Override.RowAppearance = appearance70;
            this.GrdProjectDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance71.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance71.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdProjectDetails.DisplayLayout.Override.SelectedRowAppearance = appearance71;
            this.GrdProjectDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.GrdProjectDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance72.BackColor = System.Drawing.SystemColors.ControlLight;
            this.GrdProjectDetails.DisplayLayout.Override.TemplateAddRowAppearance = appearance72;
            this.GrdProjectDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.GrdProjectDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.GrdProjectDetails.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GrdProjectDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GrdProjectDetails.Location = new System.Drawing.Point(0, 0);
            this.GrdProjectDetails.Name = "GrdProjectDetails";
            this.GrdProjectDetails.Size = new System.Drawing.Size(566, 283);
            this.GrdProjectDetails.TabIndex = 0;
            this.GrdProjectDetails.Text = "Project";
            this.GrdProjectDetails.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.GrdProjectDetails_InitializeLayout);
            this.GrdProjectDetails.MouseDown += new System.Windows.Forms.MouseEventHandler(this.GrdProjectDetails_MouseDown);
            // 
            // ultraGridColumnChooser1
            // 
            this.ultraGridColumnChooser1.BackColor = System.Drawing.SystemColors.Control;
            this.ultraGridColumnChooser1.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.DisplayOrder;
            appearance73.BackColor = System.Drawing.Color.White;
            appearance73.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance73.TextHAlignAsString = "Left";
            appearance73.TextVAlignAsString = "Middle";
            this.ultraGridColumnChooser1.DisplayLayout.Appearance = appearance73;
            this.ultraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.ultraGridColumnChooser1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion1);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion2);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion3);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion4);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion5);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion6);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion7);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion8);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion9);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion10);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion11);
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
            this.ultraGridColumnChooser1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Automatic;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGridColumnChooser1.Location = new System.Drawing.Point(260, 83);
            this.ultraGridColumnChooser1.Name = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.SerializedCurrentBandKey = "Band 0";
            this.ultraGridColumnChooser1.Size = new System.Drawing.Size(196, 59);
            this.ultraGridColumnChooser1.SourceGrid = this.GrdProjectDetails;
            this.ultraGridColumnChooser1.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsWithCategory;
            this.ultraGridColumnChooser1.StyleSetName = " ";
            this.ultraGridColumnChooser1.SyncLookWithSourceGrid = false;
            this.ultraGridColumnChooser1.TabIndex = 1;
            this.ultraGridColumnChooser1.Text = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.Visible = false;
            // 
            // ProjectDetailGridView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGridColumnChooser1);
            this.Controls.Add(this.GrdProjectDetails);
            this.Name = "ProjectDetailGridView";
            this.Size = new System.Drawing.Size(566, 283);
            ((System.ComponentModel.ISupportInitialize)(this.GrdProjectDetails)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            this.ResumeLayout(false);
        }

        private void GrdProjectDetails_MouseDown(object sender, MouseEventArgs e)
        {
            // Any click while the chooser is open only closes it; the return stops that same click
            // from reopening it, so the user must right-click again.
            if (ultraGridColumnChooser1.Visible)
            {
                ultraGridColumnChooser1.Visible = false;
                return;
            }

            if (e.Button == MouseButtons.Right)
            {
                Point elementPos = new Point(e.X, e.Y);
                Infragistics.Win.UIElement element;
                // The handler is attached to the grid, so e.X and e.Y are already in the grid's
                // coordinates, as ElementFromPoint needs.
                element = ((UltraGrid)sender).DisplayLayout.UIElement.ElementFromPoint(elementPos);

                Infragistics.Win.UltraWinGrid.UltraGridCell cell = (Infragistics.Win.UltraWinGrid.UltraGridCell)element.GetContext(typeof(Infragistics.Win.UltraWinGrid.UltraGridCell));
                // Walking up the element tree lets a hit on a child element inside a header, such
                // as its caption text, still find the header.
                Infragistics.Win.UltraWinGrid.HeaderUIElement headerEl = (Infragistics.Win.UltraWinGrid.HeaderUIElement)element.GetAncestor(typeof(Infragistics.Win.UltraWinGrid.HeaderUIElement));
                // Only right-clicks on a column header open the chooser; clicks on cells or empty
                // space do nothing.
                if (headerEl == null)
                {
                    return;
                }

                if (headerEl != null)
                {
                    // Open to the left of the pointer when the chooser would run past the grid's
                    // right edge. With grid width 566, chooser width 196 and X 450, 116 is less
                    // than 196, so Left becomes 254.
                    if ((GrdProjectDetails.Width - e.X) < ultraGridColumnChooser1.Width)
                    {
                        ultraGridColumnChooser1.Left = (e.X - ultraGridColumnChooser1.Width);
                        // Only the horizontal side changes between the branches; in both, the
                        // chooser's top edge sits at the pointer's height.
                        ultraGridColumnChooser1.Top = GrdProjectDetails.Top + e.Y;
                    }
                    else
                    {
                        // The grid is docked to fill at (0, 0), so adding its Left and Top shifts
                        // nothing while that layout holds.
                        ultraGridColumnChooser1.Left = GrdProjectDetails.Left + e.X;
                        ultraGridColumnChooser1.Top = GrdProjectDetails.Top + e.Y;
                    }
                }

                ultraGridColumnChooser1.Visible = true;

            }
        }
    }
    #endregion 

}
