/*
 * Shows sites in a grid whose columns are built in InitializeComponent: a fixed 40-pixel image
 * column first, then SiteName, Size, JobCount and Notes, plus a hidden Site column; every cell is
 * NoEdit. The injected presenter gets this view and fills rows through SiteGrid. A column chooser
 * overlays the grid, hidden at design time and again on each layout initialization. The grid's
 * MouseDown handler opens and closes it, placing it relative to the click. Disposing the view
 * disposes the presenter and the designer container.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;
using Infragistics.Shared;
using Infragistics.Win;
using UIElement = Infragistics.Win.UIElement;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinMaskedEdit;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library;
using MimeRia.Modules.SharedServices.Services;
using MimeRia.Modules.Jobs.Interface;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Modules.CutConfig;
using Microsoft.Win32;
using Infragistics.Win.UltraWinTabControl;
using System.Drawing.Printing;
using Infragistics.Win.Printing;


namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// Read-only grid of sites. Right-clicking a column header shows the column chooser at the
    /// cursor, and the next click on the grid hides it.
    /// </summary>
    [SmartPart]
    public class SiteDetailGridView : bribeLioUserControlBase, ISiteDetailGridView
 	{
        /// <summary>
        /// Set only through the Presenter property, so it stays null until injection runs.
        /// </summary>
        private SiteDetailGridViewPresenter _presenter;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Built with the components container, so it is disposed along with that container.
        /// </summary>
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
        private Infragistics.Win.UltraWinGrid.UltraGrid GrdSiteDetails;
        /// <summary>
        /// The chooser is a child control of this view, not of the grid. Its Left and Top are
        /// therefore set in view coordinates, with SourceGrid pointing at GrdSiteDetails.
        /// </summary>
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ultraGridColumnChooser1;

        public SiteDetailGridView()
		{
            // The chooser is added to Controls before the grid, which places it in front of the
            // fill-docked grid so it can cover it when shown.
            InitializeComponent();
        }

        /// <summary>
        /// ObjectBuilder creates a new presenter for each view. The setter links it back to this
        /// view, which then owns it and disposes it.
        /// </summary>
        [CreateNew]
        public SiteDetailGridViewPresenter Presenter
        {
            set
            {
                _presenter = value;
                // Setting the back-reference in the same setter means the presenter never holds a
                // null View after injection.
                _presenter.View = this;
            }
        }

        #region UserControl events

        protected override void OnLoad(EventArgs e)
        {
            // No view-specific load work; only the base handling runs.
            base.OnLoad(e);
        }

        #endregion UserControl events

        /// <summary>
        /// Exposed so the presenter can bind and fill the grid; the view loads no rows itself.
        /// </summary>
        public Infragistics.Win.UltraWinGrid.UltraGrid SiteGrid
        {
            get
            {
                return this.GrdSiteDetails;
            }
        }

        private void createDummyTable()
        {
            
        }

        /// <summary>
        /// Every layout initialization starts with the chooser closed.
        /// </summary>
        private void GrdSiteDetails_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            //Hide the UltraGridColumnChooser
            this.ultraGridColumnChooser1.Visible = false;
        }

        #region Dispose

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Managed members are released only on an explicit Dispose call, not on the finalizer
            // path.
            if (disposing)
            {
                // The presenter is null if injection never ran.
                if (_presenter != null)
                    _presenter.Dispose();

                // The container owns ultraDataSource1, so this also releases the data source.
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // Base disposal also releases the child controls, including the grid and the chooser.
            base.Dispose(disposing);
        }
        #endregion Dispose

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance49 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("SiteName");
            Infragistics.Win.Appearance appearance50 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Size");
            Infragistics.Win.Appearance appearance51 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobCount");
            Infragistics.Win.Appearance appearance52 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes");
            Infragistics.Win.Appearance appearance53 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn8 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Site", 0);
            Infragistics.Win.Appearance appearance54 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn9 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon", 1);
            Infragistics.Win.Appearance appearance55 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance56 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance57 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance58 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance59 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance60 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance61 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance62 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance63 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance64 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance65 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance66 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance67 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance68 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance69 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion1 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion3 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion4 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion5 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion6 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion7 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion8 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion9 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion10 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(204)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion12 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(202)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion13 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(202)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion14 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(202)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion15 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(202)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion16 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(156)));
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion17 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(((short)(138)));
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.GrdSiteDetails = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraGridColumnChooser1 = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GrdSiteDetails)).BeginInit();
            this.SuspendLayout();
            // 
            // GrdSiteDetails
            // 
            appearance49.BackColor = System.Drawing.SystemColors.Window;
            appearance49.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance49.TextHAlignAsString = "Left";
            appearance49.TextVAlignAsString = "Middle";
            this.GrdSiteDetails.DisplayLayout.Appearance = appearance49;
            this.GrdSiteDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn2.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance50.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn2.Header.Appearance = appearance50;
            ultraGridColumn2.Header.Caption = "Site";
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(101, 18);
            ultraGridColumn2.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(100, 24);
            ultraGridColumn2.RowLayoutColumnInfo.OriginX = 2;
            ultraGridColumn2.RowLayoutColumnInfo.OriginY = 2;
            ultraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(100, 18);
            ultraGridColumn2.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(99, 0);
            ultraGridColumn2.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn2.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn3.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn3.Header.Appearance = appearance51;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(100, 18);
            ultraGridColumn3.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(99, 24);
            ultraGridColumn3.RowLayoutColumnInfo.OriginX = 6;
            ultraGridColumn3.RowLayoutColumnInfo.OriginY = 2;
            ultraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 18);
            ultraGridColumn3.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(57, 0);
            ultraGridColumn3.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn3.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn4.Header.Appearance = appearance52;
            ultraGridColumn4.Header.Caption = "Number of Jobs";
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(138, 18);
            ultraGridColumn4.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(137, 24);
            ultraGridColumn4.RowLayoutColumnInfo.OriginX = 10;
            ultraGridColumn4.RowLayoutColumnInfo.OriginY = 2;
            ultraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(137, 0);
            ultraGridColumn4.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(127, 0);
            ultraGridColumn4.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn4.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn5.AutoEdit = false;
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance53.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn5.Header.Appearance = appearance53;
            ultraGridColumn5.Header.VisiblePosition = 5;
            ultraGridColumn5.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(146, 18);
            ultraGridColumn5.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(145, 24);
            ultraGridColumn5.RowLayoutColumnInfo.OriginX = 12;
            ultraGridColumn5.RowLayoutColumnInfo.OriginY = 2;
            ultraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(143, 18);
            ultraGridColumn5.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(28, 24);
            ultraGridColumn5.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn5.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn5.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.MultiLineEdit;
            ultraGridColumn8.AutoEdit = false;
            ultraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn8.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance54.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn8.Header.Appearance = appearance54;
            ultraGridColumn8.Header.VisiblePosition = 4;
            ultraGridColumn8.Hidden = true;
            ultraGridColumn8.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn8.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn8.RowLayoutColumnInfo.LabelPosition = Infragistics.Win.UltraWinGrid.LabelPosition.LabelOnly;
            ultraGridColumn8.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn8.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(142, 16);
            ultraGridColumn8.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(83, 24);
            ultraGridColumn8.RowLayoutColumnInfo.SpanX = 6;
            ultraGridColumn8.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn9.AutoEdit = false;
            ultraGridColumn9.AutoSizeEdit = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance55.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance55.ImageVAlign = Infragistics.Win.VAlign.Middle;
            ultraGridColumn9.CellAppearance = appearance55;
            ultraGridColumn9.ColumnChooserCaption = "Site Icons";
            ultraGridColumn9.DataType = typeof(System.Drawing.Bitmap);
            ultraGridColumn9.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance56.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn9.Header.Appearance = appearance56;
            ultraGridColumn9.Header.Caption = "";
            ultraGridColumn9.Header.Fixed = true;
            ultraGridColumn9.Header.VisiblePosition = 0;
            ultraGridColumn9.MaxWidth = 40;
            ultraGridColumn9.MinWidth = 40;
            ultraGridColumn9.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(40, 18);
            ultraGridColumn9.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(40, 24);
            ultraGridColumn9.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn9.RowLayoutColumnInfo.OriginY = 2;
            ultraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(37, 18);
            ultraGridColumn9.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(27, 24);
            ultraGridColumn9.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn9.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn9.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending;
            ultraGridColumn9.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5,
            ultraGridColumn8,
            ultraGridColumn9});
            ultraGridBand1.Expandable = false;
            ultraGridBand1.UseRowLayout = true;
            this.GrdSiteDetails.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.GrdSiteDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.GrdSiteDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance57.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance57.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance57.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdSiteDetails.DisplayLayout.GroupByBox.Appearance = appearance57;
            appearance58.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdSiteDetails.DisplayLayout.GroupByBox.BandLabelAppearance = appearance58;
            this.GrdSiteDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance59.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance59.BackColor2 = System.Drawing.SystemColors.Control;
            appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance59.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdSiteDetails.DisplayLayout.GroupByBox.PromptAppearance = appearance59;
            this.GrdSiteDetails.DisplayLayout.MaxColScrollRegions = 1;
            this.GrdSiteDetails.DisplayLayout.MaxRowScrollRegions = 1;
            appearance60.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance60.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdSiteDetails.DisplayLayout.Override.ActiveCellAppearance = appearance60;
            appearance61.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance61.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdSiteDetails.DisplayLayout.Override.ActiveRowAppearance = appearance61;
            this.GrdSiteDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.GrdSiteDetails.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Synchronized;
            this.GrdSiteDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            appearance62.BackColor = System.Drawing.SystemColors.Window;
            this.GrdSiteDetails.DisplayLayout.Override.CardAreaAppearance = appearance62;
            appearance63.BorderColor = System.Drawing.Color.Silver;
            appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.GrdSiteDetails.DisplayLayout.Override.CellAppearance = appearance63;
            this.GrdSiteDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.GrdSiteDetails.DisplayLayout.Override.CellPadding = 0;
            appearance64.BackColor = System.Drawing.SystemColors.Control;
            appearance64.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance64.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance64.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdSiteDetails.DisplayLayout.Override.GroupByRowAppearance = appearance64;
            appearance65.TextHAlignAsString = "Left";
            this.GrdSiteDetails.DisplayLayout.Override.HeaderAppearance = appearance65;
            this.GrdSiteDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.GrdSiteDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            this.GrdSiteDetails.DisplayLayout.Override.MergedCellContentArea = Infragistics.Win.UltraWinGrid.MergedCellContentArea.FormattedText;
            appearance66.BackColor = System.Drawing.SystemColors.Window;
            appearance66.BorderColor = System.Drawing.Color.Silver;
            this.GrdSiteDetails.DisplayLayout.Override.RowAppearance = appearance66;
            this.GrdSiteDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance67.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance67.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdSiteDetails.DisplayLayout.Override.SelectedRowAppearance = appearance67;
            appearance68.BackColor = System.Drawing.SystemColors.ControlLight;
            this.GrdSiteDetails.DisplayLayout.Override.TemplateAddRowAppearance = appearance68;
            this.GrdSiteDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.GrdSiteDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.GrdSiteDetails.DisplayLayout.UseFixedHeaders = true;
            this.GrdSiteDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.GrdSiteDetails.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GrdSiteDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GrdSiteDetails.Location = new System.Drawing.Point(0, 0);
            this.GrdSiteDetails.Name = "GrdSiteDetails";
            this.GrdSiteDetails.Size = new System.Drawing.Size(523, 298);
            this.GrdSiteDetails.TabIndex = 1;
            this.GrdSiteDetails.Text = "ultraGrid1";
            this.GrdSiteDetails.MouseDown += new System.Windows.Forms.MouseEventHandler(this.GrdSiteDetails_MouseDown);
            this.GrdSiteDetails.InitializeLayout += new InitializeLayoutEventHandler(this.GrdSiteDetails_InitializeLayout);
            // 
            // ultraGridColumnChooser1
            // 
            this.ultraGridColumnChooser1.BackColor = System.Drawing.SystemColors.ButtonFace;
            this.ultraGridColumnChooser1.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.AlphabeticalByBand;
            appearance69.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance69.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance69.TextHAlignAsString = "Left";
            appearance69.TextVAlignAsString = "Middle";
            this.ultraGridColumnChooser1.DisplayLayout.Appearance = appearance69;
            this.ultraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.ultraGridColumnChooser1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion1);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion3);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion4);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion5);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion6);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion7);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion8);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion9);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion10);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion12);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion13);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion14);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion15);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion16);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion17);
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
            this.ultraGridColumnChooser1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Both;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGridColumnChooser1.Location = new System.Drawing.Point(159, 99);
            this.ultraGridColumnChooser1.Name = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.SerializedCurrentBandKey = "Band 0";
            this.ultraGridColumnChooser1.Size = new System.Drawing.Size(204, 77);
            this.ultraGridColumnChooser1.SourceGrid = this.GrdSiteDetails;
            this.ultraGridColumnChooser1.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.DialogBoxAreaAlwaysVisible;
            this.ultraGridColumnChooser1.StyleSetName = " ";
            this.ultraGridColumnChooser1.SyncLookWithSourceGrid = false;
            this.ultraGridColumnChooser1.TabIndex = 2;
            this.ultraGridColumnChooser1.Text = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.Visible = false;
            // 
            // SiteDetailGridView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGridColumnChooser1);
            this.Controls.Add(this.GrdSiteDetails);
            this.Name = "SiteDetailGridView";
            this.Size = new System.Drawing.Size(523, 298);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GrdSiteDetails)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        #region GrdSiteDetails_MouseDown

        private void GrdSiteDetails_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Any button closes an open chooser and ends the click there, so a right-click on a
            // header while it is open only closes it.
            if (this.ultraGridColumnChooser1.Visible)
            {
                // Any button, on any part of the grid, closes the chooser.
                this.ultraGridColumnChooser1.Visible = false;
            }
            else
            {
                // Left and middle clicks fall through with no effect while the chooser is hidden.
                if (e.Button == MouseButtons.Right)
                {
                    Point p = new Point(e.X, e.Y);


                    // e.X and e.Y are relative to the grid because the handler is attached to it,
                    // which is the space ElementFromPoint expects.
                    UIElement element = ((UltraGrid)sender).DisplayLayout.UIElement.ElementFromPoint(p);

                    UltraGridCell cell = (UltraGridCell)(element.GetContext(typeof(UltraGridCell)));

                    // GetAncestor walks up from the hit element, so a click on a header's caption
                    // text or sort indicator still resolves to the header.
                    HeaderUIElement headerUIElement = (HeaderUIElement)element.GetAncestor(typeof(HeaderUIElement));

                    // Right-clicks outside a column header are ignored.
                    if (headerUIElement == null)
                        return;


                    if (headerUIElement != null)
                    {
                        //Alter position of ultraGridColumnChooser depending upon the way the user right clicked
                        //the grid. i.e. right clicked at the lower right corner or upper corner

                        if (this.GrdSiteDetails.Width - e.X < this.ultraGridColumnChooser1.Width)
                        {
                            // Near the right edge the chooser opens leftwards, with its right edge
                            // at the cursor. With a 523-wide grid, a 204-wide chooser and a click
                            // at X=400, only 123 remains, so Left = 196.
                            this.ultraGridColumnChooser1.Left = e.X - ultraGridColumnChooser1.Width;
                            // Only the horizontal side flips; the top always sits at the cursor's
                            // height.
                            this.ultraGridColumnChooser1.Top = this.GrdSiteDetails.Top + e.Y;
                        }
                        else
                        {

                            // e.X and e.Y are grid coordinates, shifted by the grid's position to
                            // place the chooser's top-left corner at the cursor.
                            this.ultraGridColumnChooser1.Left = this.GrdSiteDetails.Left + e.X;

                            // The grid is docked to fill at (0, 0), so adding its Left and Top
                            // leaves the grid coordinates unchanged in practice.
                            this.ultraGridColumnChooser1.Top = this.GrdSiteDetails.Top + e.Y;
                        }

                    }

                    // Reached only for right-clicks on a header, after the position has been set,
                    // so the chooser appears at its new place.
                    this.ultraGridColumnChooser1.Visible = true;
                }
            }
        }
        #endregion GrdSiteDetails_MouseDown
	}
}
