using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace MimeRia.Modules.CutOptimizer
{
	/// <summary>
	/// Summary description for BatchNavigationView.
	/// </summary>
	public partial class BatchNavigationView : MimeRia.Infrastructure.Library.UI.bribeLioUserControlBase, MimeRia.Modules.CutOptimizer.IBatchNavigationView
	{
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsManager ultraToolbarsManager1;
        private Infragistics.Win.UltraWinListView.UltraListView LVBatchBrowser;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Panel panel1;
        private Splitter splitter1;
        private Infragistics.Win.Misc.UltraDropDownButton DropDownFilter;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Left;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Right;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Top;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _DropDownFilter_Toolbars_Dock_Area_Bottom;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.DropDownFilter = new Infragistics.Win.Misc.UltraDropDownButton();
            this._DropDownFilter_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._DropDownFilter_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this.ultraToolbarsManager1 = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this.LVBatchBrowser = new Infragistics.Win.UltraWinListView.UltraListView();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.panel1.SuspendLayout();
            this.DropDownFilter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.LVBatchBrowser)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraLabel1
            // 
            appearance12.BackColor = System.Drawing.Color.Transparent;
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.ultraLabel1.Appearance = appearance12;
            this.ultraLabel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.ultraLabel1.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraLabel1.Location = new System.Drawing.Point(10, 0);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(250, 30);
            this.ultraLabel1.TabIndex = 0;
            this.ultraLabel1.Text = "Batches";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Transparent;
            this.panel1.Controls.Add(this.DropDownFilter);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(10, 482);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(0, 10, 0, 0);
            this.panel1.Size = new System.Drawing.Size(250, 50);
            this.panel1.TabIndex = 3;
            // 
            // DropDownFilter
            // 
            appearance27.BackColor = System.Drawing.SystemColors.InactiveCaptionText;
            appearance27.BackColor2 = System.Drawing.SystemColors.GradientInactiveCaption;
            appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            appearance27.BorderColor2 = System.Drawing.SystemColors.InactiveCaption;
            appearance27.TextHAlignAsString = "Left";
            this.DropDownFilter.Appearance = appearance27;
            this.DropDownFilter.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            // 
            // DropDownFilter.Toolbars
            // 
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Left);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Right);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Top);
            this.DropDownFilter.Controls.Add(this._DropDownFilter_Toolbars_Dock_Area_Bottom);
            this.DropDownFilter.Dock = System.Windows.Forms.DockStyle.Top;
            this.DropDownFilter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DropDownFilter.Location = new System.Drawing.Point(0, 10);
            this.DropDownFilter.Name = "DropDownFilter";
            this.DropDownFilter.PopupItemKey = "popupMenuTool1";
            this.DropDownFilter.PopupItemProvider = this.ultraToolbarsManager1;
            appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.DropDownFilter.PressedAppearance = appearance10;
            this.DropDownFilter.ShowFocusRect = false;
            this.DropDownFilter.ShowOutline = false;
            this.DropDownFilter.Size = new System.Drawing.Size(250, 28);
            this.DropDownFilter.Style = Infragistics.Win.Misc.SplitButtonDisplayStyle.Custom;
            this.DropDownFilter.TabIndex = 10;
            this.DropDownFilter.Text = "Sort: Batch Date";
            this.DropDownFilter.TextRenderingMode = Infragistics.Win.TextRenderingMode.Standard;
            this.DropDownFilter.UseFlatMode = Infragistics.Win.DefaultableBoolean.True;
            this.DropDownFilter.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Left
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
            this._DropDownFilter_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Left.Location = new System.Drawing.Point(0, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Left.Name = "_DropDownFilter_Toolbars_Dock_Area_Left";
            this._DropDownFilter_Toolbars_Dock_Area_Left.Size = new System.Drawing.Size(0, 28);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Right
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
            this._DropDownFilter_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Right.Location = new System.Drawing.Point(250, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Right.Name = "_DropDownFilter_Toolbars_Dock_Area_Right";
            this._DropDownFilter_Toolbars_Dock_Area_Right.Size = new System.Drawing.Size(0, 28);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Top
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            this._DropDownFilter_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Top.Location = new System.Drawing.Point(0, 0);
            this._DropDownFilter_Toolbars_Dock_Area_Top.Name = "_DropDownFilter_Toolbars_Dock_Area_Top";
            this._DropDownFilter_Toolbars_Dock_Area_Top.Size = new System.Drawing.Size(250, 0);
            // 
            // _DropDownFilter_Toolbars_Dock_Area_Bottom
            // 
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(158)))), ((int)(((byte)(190)))), ((int)(((byte)(245)))));
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Location = new System.Drawing.Point(0, 28);
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Name = "_DropDownFilter_Toolbars_Dock_Area_Bottom";
            this._DropDownFilter_Toolbars_Dock_Area_Bottom.Size = new System.Drawing.Size(250, 0);
            // 
            // ultraToolbarsManager1
            // 
            this.ultraToolbarsManager1.DesignerFlags = 1;
            this.ultraToolbarsManager1.DockWithinContainer = this;
            this.ultraToolbarsManager1.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.WindowsVista;
            // 
            // LVBatchBrowser
            // 
            this.LVBatchBrowser.Dock = System.Windows.Forms.DockStyle.Fill;
            appearance9.BackColor = System.Drawing.SystemColors.Highlight;
            appearance9.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.LVBatchBrowser.ItemSettings.ActiveAppearance = appearance9;
            this.LVBatchBrowser.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
            appearance11.BackColor = System.Drawing.SystemColors.Highlight;
            appearance11.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.LVBatchBrowser.ItemSettings.SelectedAppearance = appearance11;
            this.LVBatchBrowser.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Extended;
            this.LVBatchBrowser.Location = new System.Drawing.Point(10, 30);
            this.LVBatchBrowser.Name = "LVBatchBrowser";
            this.LVBatchBrowser.Size = new System.Drawing.Size(250, 452);
            this.LVBatchBrowser.TabIndex = 4;
            this.LVBatchBrowser.Text = "ultraListView1";
            this.LVBatchBrowser.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Tile;
            this.LVBatchBrowser.ViewSettingsList.MultiColumn = false;
            // 
            // splitter1
            // 
            this.splitter1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.splitter1.Location = new System.Drawing.Point(10, 479);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(250, 3);
            this.splitter1.TabIndex = 5;
            this.splitter1.TabStop = false;
            // 
            // BatchNavigationView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.Controls.Add(this.splitter1);
            this.Controls.Add(this.LVBatchBrowser);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.ultraLabel1);
            this.Name = "BatchNavigationView";
            this.Padding = new System.Windows.Forms.Padding(10, 0, 10, 0);
            this.Size = new System.Drawing.Size(270, 532);
            this.panel1.ResumeLayout(false);
            this.DropDownFilter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraToolbarsManager1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.LVBatchBrowser)).EndInit();
            this.ResumeLayout(false);

		}
        #endregion
    }
}
