/*
 * Shows jobs in a read-only Infragistics grid and lets the user choose which columns are visible
 * through a column chooser that opens on a right-click over a column header. The designer method
 * builds one band of twelve row-layout columns, with the icon column fixed at 40 pixels and placed
 * first. ObjectBuilder injects a presenter, which gets this control as its View and is disposed
 * with it. The grid's MouseDown and InitializeLayout handlers share the chooser's Visible flag:
 * layout hides it, and a mouse down either closes it or positions and opens it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Library.UI;
using Infragistics.Win.UltraWinGrid;


namespace MimeRia.Modules.Jobs
{
    /// <summary>
    /// Read-only job list: cells use NoEdit and updates and deletes are turned off.
    /// </summary>
    [SmartPart]
    public class JobDetailGridView : bribeLioUserControlBase, IJobDetailGridView
    {
        /// <summary>
        /// Assigned only through the Presenter setter and null until then, which is why Dispose
        /// checks it before use.
        /// </summary>
        private JobDetailGridViewPresenter _presenter;
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.UltraWinGrid.UltraGrid GrdJobDetails;
        /// <summary>
        /// Bound to GrdJobDetails through SourceGrid and lists its columns with checkboxes, except
        /// the ones marked ExcludeFromColumnChooser.
        /// </summary>
        private Infragistics.Win.UltraWinGrid.UltraGridColumnChooser ultraGridColumnChooser1;
        public JobDetailGridView()
        {
            // This creates the grid and chooser fields, so it must run before anything reads them.
            InitializeComponent();
        }
        /// <summary>
        /// ObjectBuilder builds a new presenter for each view and injects it here; the setter links
        /// the presenter back to this view.
        /// </summary>
        [CreateNew]
        public JobDetailGridViewPresenter Presenter
        {
            set
            {
                this._presenter = value;
                // Without this back reference the presenter could not reach the grid it drives.
                this._presenter.View = this;

            }
        }
        protected override void OnLoad(System.EventArgs e)
        {
            base.OnLoad(e);
        }

        /// <summary>
        /// Returns the live grid itself, so any change a caller makes shows on screen.
        /// </summary>
        public UltraGrid JobGrid
        {
            get { return this.GrdJobDetails; }
        }
        /// <summary>
        /// Binds a one-row sample table. Its column keys must match the band's column keys to fill
        /// those columns, and unset fields stay DBNull.
        /// </summary>
        private void createDummyTable()
        {
            DataTable dataTable = new DataTable("Site");
            dataTable.Columns.Add("JobNames").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobIcon").DataType = typeof(Image);

            dataTable.Columns.Add("ShipDate").DataType = System.Type.GetType("System.DateTime");
            dataTable.Columns.Add("Status").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobGroup").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobType").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobSubtype").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobLocation").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("JobNumber").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("OutfeedOptimization").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("Notes").DataType = System.Type.GetType("System.String");
            dataTable.Columns.Add("Size").DataType = System.Type.GetType("System.String");
            // NewRow only takes the table's schema; the row is not part of the table until
            // Rows.Add.
            DataRow curRow=dataTable.NewRow();
            curRow["JobIcon"]=Properties.Resources.Acct;
            curRow["JobNames"]="Job One";
            curRow["Size"] = "1244'";
            curRow["JobNumber"] = "2'";
            curRow["Notes"] = "Notes notes";
            dataTable.Rows.Add(curRow);
            GrdJobDetails.DataSource=dataTable;
            GrdJobDetails.DataBind();
        }

        /// <summary>
        /// The chooser starts hidden every time the grid builds its layout, so a rebind never
        /// leaves it showing.
        /// </summary>
        private void GrdJobDetails_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            ultraGridColumnChooser1.Visible = false;
        }
        /// <summary>
        /// The view owns the presenter and disposes it together with the designer components.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // When disposing is false, on the finalizer path, only the base runs and managed
            // objects are left alone.
            if (disposing)
            {
                if (_presenter != null)
                    _presenter.Dispose();
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // Runs last so base cleanup follows this view's own objects.
            base.Dispose(disposing);
        }

        /// <summary>
        /// BeginInit and EndInit bracket the grid setup so the grid applies its settings together.
        /// The chooser is added to Controls before the grid, giving it the lower index and so
        /// placing it in front.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand77 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn258 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobName", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn259 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ShipDate");
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn260 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Status", -1, 86521802);
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn261 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Size");
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn262 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("WorkflowJobType");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn263 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobLocation");
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn264 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobSubType");
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn265 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobNumber");
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn266 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("OutfeedOptimization");
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn267 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes");
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn268 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("JobGroup");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn269 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ImageIcon", 0);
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
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion16 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion17 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion18 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion19 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion20 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion21 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion22 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion23 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion24 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion25 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion26 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion27 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion28 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion29 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion30 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion31 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion32 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion33 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion34 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(204);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion35 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion36 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion37 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion38 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion39 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion40 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion41 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(202);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion42 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(156);
            Infragistics.Win.UltraWinGrid.ColScrollRegion colScrollRegion43 = new Infragistics.Win.UltraWinGrid.ColScrollRegion(138);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion7 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(0);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion8 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(0);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion9 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(0);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion10 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(0);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion11 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(0);
            Infragistics.Win.UltraWinGrid.RowScrollRegion rowScrollRegion12 = new Infragistics.Win.UltraWinGrid.RowScrollRegion(195);
            this.GrdJobDetails = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraGridColumnChooser1 = new Infragistics.Win.UltraWinGrid.UltraGridColumnChooser();
            ((System.ComponentModel.ISupportInitialize)(this.GrdJobDetails)).BeginInit();
            this.SuspendLayout();
            // 
            // GrdJobDetails
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.GrdJobDetails.DisplayLayout.Appearance = appearance1;
            this.GrdJobDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn258.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn258.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn258.Header.Appearance = appearance2;
            ultraGridColumn258.Header.Caption = "Job";
            ultraGridColumn258.Header.VisiblePosition = 1;
            ultraGridColumn258.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(89, 18);
            ultraGridColumn258.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(88, 24);
            ultraGridColumn258.RowLayoutColumnInfo.OriginX = 2;
            ultraGridColumn258.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn258.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(88, 18);
            ultraGridColumn258.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(25, 0);
            ultraGridColumn258.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn258.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn259.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn259.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn259.Header.Appearance = appearance3;
            ultraGridColumn259.Header.Caption = "Ship Date";
            ultraGridColumn259.Header.VisiblePosition = 2;
            ultraGridColumn259.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(86, 18);
            ultraGridColumn259.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(85, 24);
            ultraGridColumn259.RowLayoutColumnInfo.OriginX = 4;
            ultraGridColumn259.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn259.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(85, 18);
            ultraGridColumn259.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(26, 0);
            ultraGridColumn259.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn259.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn259.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownCalendar;
            ultraGridColumn260.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn260.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn260.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.False;
            appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn260.Header.Appearance = appearance4;
            ultraGridColumn260.Header.VisiblePosition = 3;
            ultraGridColumn260.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(63, 18);
            ultraGridColumn260.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(62, 24);
            ultraGridColumn260.RowLayoutColumnInfo.OriginX = 6;
            ultraGridColumn260.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn260.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(62, 0);
            ultraGridColumn260.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(37, 0);
            ultraGridColumn260.RowLayoutColumnInfo.SpanX = 1;
            ultraGridColumn260.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn260.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown;
            ultraGridColumn261.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn261.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn261.Header.Appearance = appearance5;
            ultraGridColumn261.Header.VisiblePosition = 4;
            ultraGridColumn261.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(71, 18);
            ultraGridColumn261.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(70, 24);
            ultraGridColumn261.RowLayoutColumnInfo.OriginX = 7;
            ultraGridColumn261.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn261.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(70, 18);
            ultraGridColumn261.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(28, 0);
            ultraGridColumn261.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn261.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn262.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn262.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn262.Header.Caption = "Job Type";
            ultraGridColumn262.Header.VisiblePosition = 5;
            ultraGridColumn262.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(88, 18);
            ultraGridColumn262.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(87, 24);
            ultraGridColumn262.RowLayoutColumnInfo.OriginX = 11;
            ultraGridColumn262.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn262.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(87, 18);
            ultraGridColumn262.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(87, 24);
            ultraGridColumn262.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn262.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn263.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn263.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn263.Header.Appearance = appearance6;
            ultraGridColumn263.Header.Caption = "Job Location";
            ultraGridColumn263.Header.VisiblePosition = 11;
            ultraGridColumn263.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(89, 18);
            ultraGridColumn263.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(88, 24);
            ultraGridColumn263.RowLayoutColumnInfo.OriginX = 13;
            ultraGridColumn263.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn263.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(88, 18);
            ultraGridColumn263.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(39, 0);
            ultraGridColumn263.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn263.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn263.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
            ultraGridColumn264.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn264.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn264.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn264.Header.Appearance = appearance7;
            ultraGridColumn264.Header.VisiblePosition = 9;
            ultraGridColumn264.Hidden = true;
            ultraGridColumn264.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(0, 0);
            ultraGridColumn264.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(0, 0);
            ultraGridColumn264.RowLayoutColumnInfo.OriginX = 20;
            ultraGridColumn264.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn264.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(59, 18);
            ultraGridColumn264.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(39, 0);
            ultraGridColumn264.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn264.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn264.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
            ultraGridColumn265.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn265.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn265.Header.Appearance = appearance8;
            ultraGridColumn265.Header.Caption = "Job Number";
            ultraGridColumn265.Header.VisiblePosition = 6;
            ultraGridColumn265.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(79, 18);
            ultraGridColumn265.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(78, 24);
            ultraGridColumn265.RowLayoutColumnInfo.OriginX = 15;
            ultraGridColumn265.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn265.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(78, 18);
            ultraGridColumn265.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(38, 0);
            ultraGridColumn265.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn265.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn266.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn266.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn266.Header.Appearance = appearance9;
            ultraGridColumn266.Header.Caption = "Outfeed Optimization";
            ultraGridColumn266.Header.VisiblePosition = 7;
            ultraGridColumn266.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(100, 18);
            ultraGridColumn266.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(99, 24);
            ultraGridColumn266.RowLayoutColumnInfo.OriginX = 17;
            ultraGridColumn266.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn266.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 18);
            ultraGridColumn266.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(46, 0);
            ultraGridColumn266.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn266.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn266.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
            ultraGridColumn267.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn267.Header.Appearance = appearance10;
            ultraGridColumn267.Header.VisiblePosition = 8;
            ultraGridColumn267.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(78, 18);
            ultraGridColumn267.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(77, 24);
            ultraGridColumn267.RowLayoutColumnInfo.OriginX = 19;
            ultraGridColumn267.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn267.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(77, 18);
            ultraGridColumn267.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(39, 0);
            ultraGridColumn267.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn267.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn268.Header.Caption = "Job Group";
            ultraGridColumn268.Header.VisiblePosition = 10;
            ultraGridColumn268.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(100, 18);
            ultraGridColumn268.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(99, 24);
            ultraGridColumn268.RowLayoutColumnInfo.OriginX = 9;
            ultraGridColumn268.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn268.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(99, 18);
            ultraGridColumn268.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(98, 24);
            ultraGridColumn268.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn268.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn269.AutoEdit = false;
            ultraGridColumn269.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            appearance11.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle;
            ultraGridColumn269.CellAppearance = appearance11;
            ultraGridColumn269.ColumnChooserCaption = "Job Icons";
            ultraGridColumn269.DataType = typeof(System.Drawing.Bitmap);
            ultraGridColumn269.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True;
            appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            ultraGridColumn269.Header.Appearance = appearance12;
            ultraGridColumn269.Header.Caption = "";
            ultraGridColumn269.Header.Fixed = true;
            ultraGridColumn269.Header.VisiblePosition = 0;
            ultraGridColumn269.MaxWidth = 40;
            ultraGridColumn269.MinWidth = 40;
            ultraGridColumn269.RowLayoutColumnInfo.ActualCellSize = new System.Drawing.Size(40, 18);
            ultraGridColumn269.RowLayoutColumnInfo.ActualLabelSize = new System.Drawing.Size(40, 24);
            ultraGridColumn269.RowLayoutColumnInfo.OriginX = 0;
            ultraGridColumn269.RowLayoutColumnInfo.OriginY = 0;
            ultraGridColumn269.RowLayoutColumnInfo.PreferredCellSize = new System.Drawing.Size(36, 18);
            ultraGridColumn269.RowLayoutColumnInfo.PreferredLabelSize = new System.Drawing.Size(17, 24);
            ultraGridColumn269.RowLayoutColumnInfo.SpanX = 2;
            ultraGridColumn269.RowLayoutColumnInfo.SpanY = 2;
            ultraGridColumn269.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn269.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image;
            ultraGridBand77.Columns.AddRange(new object[] {
            ultraGridColumn258,
            ultraGridColumn259,
            ultraGridColumn260,
            ultraGridColumn261,
            ultraGridColumn262,
            ultraGridColumn263,
            ultraGridColumn264,
            ultraGridColumn265,
            ultraGridColumn266,
            ultraGridColumn267,
            ultraGridColumn268,
            ultraGridColumn269});
            ultraGridBand77.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
            ultraGridBand77.UseRowLayout = true;
            this.GrdJobDetails.DisplayLayout.BandsSerializer.Add(ultraGridBand77);
            this.GrdJobDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.GrdJobDetails.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance13.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdJobDetails.DisplayLayout.GroupByBox.Appearance = appearance13;
            appearance14.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdJobDetails.DisplayLayout.GroupByBox.BandLabelAppearance = appearance14;
            this.GrdJobDetails.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance15.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance15.BackColor2 = System.Drawing.SystemColors.Control;
            appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance15.ForeColor = System.Drawing.SystemColors.GrayText;
            this.GrdJobDetails.DisplayLayout.GroupByBox.PromptAppearance = appearance15;
            this.GrdJobDetails.DisplayLayout.MaxColScrollRegions = 1;
            this.GrdJobDetails.DisplayLayout.MaxRowScrollRegions = 1;
            appearance16.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance16.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdJobDetails.DisplayLayout.Override.ActiveCellAppearance = appearance16;
            appearance17.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance17.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdJobDetails.DisplayLayout.Override.ActiveRowAppearance = appearance17;
            this.GrdJobDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            this.GrdJobDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
            this.GrdJobDetails.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Synchronized;
            this.GrdJobDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.GrdJobDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            appearance18.BackColor = System.Drawing.SystemColors.Window;
            this.GrdJobDetails.DisplayLayout.Override.CardAreaAppearance = appearance18;
            appearance19.BorderColor = System.Drawing.Color.Silver;
            appearance19.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.GrdJobDetails.DisplayLayout.Override.CellAppearance = appearance19;
            this.GrdJobDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.GrdJobDetails.DisplayLayout.Override.CellPadding = 0;
            appearance20.BackColor = System.Drawing.SystemColors.Control;
            appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance20.BorderColor = System.Drawing.SystemColors.Window;
            this.GrdJobDetails.DisplayLayout.Override.GroupByRowAppearance = appearance20;
            appearance21.TextHAlignAsString = "Left";
            this.GrdJobDetails.DisplayLayout.Override.HeaderAppearance = appearance21;
            this.GrdJobDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.GrdJobDetails.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed;
            this.GrdJobDetails.DisplayLayout.Override.MergedCellContentArea = Infragistics.Win.UltraWinGrid.MergedCellContentArea.VirtualRect;
            appearance22.BackColor = System.Drawing.SystemColors.Window;
            appearance22.BorderColor = System.Drawing.Color.Silver;
            this.GrdJobDetails.DisplayLayout.Override.RowAppearance = appearance22;
            this.GrdJobDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            appearance23.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance23.ForeColor = System.Drawing.SystemColors.ControlText;
            this.GrdJobDetails.DisplayLayout.Override.SelectedRowAppearance = appearance23;
            appearance24.BackColor = System.Drawing.SystemColors.ControlLight;
            this.GrdJobDetails.DisplayLayout.Override.TemplateAddRowAppearance = appearance24;
            this.GrdJobDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.GrdJobDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.GrdJobDetails.DisplayLayout.UseFixedHeaders = true;
            this.GrdJobDetails.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GrdJobDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.GrdJobDetails.Location = new System.Drawing.Point(0, 0);
            this.GrdJobDetails.Name = "GrdJobDetails";
            this.GrdJobDetails.Size = new System.Drawing.Size(766, 374);
            this.GrdJobDetails.TabIndex = 2;
            this.GrdJobDetails.Text = "ultraGrid1";
            this.GrdJobDetails.MouseDown += new System.Windows.Forms.MouseEventHandler(this.GrdJobDetails_MouseDown);
            this.GrdJobDetails.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.GrdJobDetails_InitializeLayout);
            // 
            // ultraGridColumnChooser1
            // 
            this.ultraGridColumnChooser1.BackColor = System.Drawing.SystemColors.Control;
            this.ultraGridColumnChooser1.ColumnDisplayOrder = Infragistics.Win.UltraWinGrid.ColumnDisplayOrder.SameAsGrid;
            appearance25.BackColor = System.Drawing.SystemColors.ButtonFace;
            appearance25.BorderColor = System.Drawing.SystemColors.AppWorkspace;
            appearance25.TextHAlignAsString = "Left";
            appearance25.TextVAlignAsString = "Middle";
            this.ultraGridColumnChooser1.DisplayLayout.Appearance = appearance25;
            this.ultraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            this.ultraGridColumnChooser1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ultraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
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
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion30);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion31);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion32);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion33);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion34);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion35);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion36);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion37);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion38);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion39);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion40);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion41);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion42);
            this.ultraGridColumnChooser1.DisplayLayout.ColScrollRegions.Add(colScrollRegion43);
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
            this.ultraGridColumnChooser1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed;
            this.ultraGridColumnChooser1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridColumnChooser1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridColumnChooser1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None;
            rowScrollRegion7.ScrollPosition = 0;
            rowScrollRegion8.ScrollPosition = 0;
            rowScrollRegion9.ScrollPosition = 0;
            rowScrollRegion10.ScrollPosition = 0;
            rowScrollRegion11.ScrollPosition = 0;
            rowScrollRegion12.ScrollPosition = 0;
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion7);
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion8);
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion9);
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion10);
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion11);
            this.ultraGridColumnChooser1.DisplayLayout.RowScrollRegions.Add(rowScrollRegion12);
            this.ultraGridColumnChooser1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGridColumnChooser1.Location = new System.Drawing.Point(289, 85);
            this.ultraGridColumnChooser1.Name = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.SerializedCurrentBandKey = "Band 0";
            this.ultraGridColumnChooser1.Size = new System.Drawing.Size(204, 230);
            this.ultraGridColumnChooser1.SourceGrid = this.GrdJobDetails;
            this.ultraGridColumnChooser1.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsWithCheckBoxes;
            this.ultraGridColumnChooser1.StyleSetName = " ";
            this.ultraGridColumnChooser1.SyncLookWithSourceGrid = false;
            this.ultraGridColumnChooser1.TabIndex = 3;
            this.ultraGridColumnChooser1.Text = "ultraGridColumnChooser1";
            this.ultraGridColumnChooser1.Visible = false;
            // 
            // JobDetailGridView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ultraGridColumnChooser1);
            this.Controls.Add(this.GrdJobDetails);
            this.Name = "JobDetailGridView";
            this.Size = new System.Drawing.Size(766, 374);
            ((System.ComponentModel.ISupportInitialize)(this.GrdJobDetails)).EndInit();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Wired to the grid's MouseDown in InitializeComponent, so e.X and e.Y are grid client
        /// coordinates.
        /// </summary>
        private void GrdJobDetails_MouseDown(object sender, MouseEventArgs e)
        {
           
            // Any click while the chooser is open only closes it and stops here, so the same
            // right-click never both closes and reopens it.
            if (ultraGridColumnChooser1.Visible)
            {
                ultraGridColumnChooser1.Visible = false;
                return;
            }
            //user right-clicks on headers
            if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                System.Drawing.Point p = new System.Drawing.Point(e.X, e.Y);
                // The point is in grid client coordinates, which match the control's coordinates
                // here because the grid is docked to fill at (0, 0).
                Infragistics.Win.UIElement ele = ((UltraGrid)sender).DisplayLayout.UIElement.ElementFromPoint(p);
                UltraGridCell cell = (UltraGridCell)ele.GetContext(typeof(UltraGridCell));
                // GetAncestor walks up from the element under the point and returns null unless
                // that point lies inside a column header.
                HeaderUIElement h = (HeaderUIElement)ele.GetAncestor(typeof(HeaderUIElement));

                // Only a point inside a column header opens the chooser; right-clicks on cells or
                // empty space do nothing.
                if (h == null)
                    return;

                if (h != null)
                {
                    // When the chooser would overflow the grid's right edge, it opens to the left
                    // of the cursor instead. With the grid 766 wide and the chooser 204 wide, a
                    // click at X=700 leaves 66, so Left becomes 700 - 204 = 496.
                    if ((GrdJobDetails.Width - e.X) < ultraGridColumnChooser1.Width)
                    {
                        ultraGridColumnChooser1.Left = e.X - ultraGridColumnChooser1.Width;
                        ultraGridColumnChooser1.Top = GrdJobDetails.Top + e.Y;
                    }
                    else
                    {
                        // With room to spare, a click at X=100 gives Left=100, so the chooser
                        // spans 100 to 304 inside the 766-wide grid.
                        ultraGridColumnChooser1.Left = GrdJobDetails.Left + e.X;
                        ultraGridColumnChooser1.Top = GrdJobDetails.Top + e.Y;
                    }
                    
                }
                // Only reached after the header check, and the next mouse down on the grid takes
                // the first branch and hides it again.
                ultraGridColumnChooser1.Visible = true;
            }
        }
    }
}
