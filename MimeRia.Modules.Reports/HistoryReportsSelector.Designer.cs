namespace MimeRia.Modules.Reports
{
    partial class HistoryReportsSelector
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
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            this.gboxSelectProductionRuns = new Infragistics.Win.Misc.UltraGroupBox();
            this.cboProductList = new System.Windows.Forms.ComboBox();
            this.lblSelectProduct = new Infragistics.Win.Misc.UltraLabel();
            this.lstProductionRuns = new Infragistics.Win.UltraWinListView.UltraListView();
            this.ultraGroupBox1 = new Infragistics.Win.Misc.UltraGroupBox();
            this.txtProdRuns = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblNumberOfRuns = new Infragistics.Win.Misc.UltraLabel();
            this.dtpToDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.lblBatchDateTo = new Infragistics.Win.Misc.UltraLabel();
            this.lblFromDate = new Infragistics.Win.Misc.UltraLabel();
            this.dtpFromDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.rdoBatchDate = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.lblChooseProdRun = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.gboxSelectProductionRuns)).BeginInit();
            this.gboxSelectProductionRuns.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lstProductionRuns)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).BeginInit();
            this.ultraGroupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProdRuns)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).BeginInit();
            this.SuspendLayout();
            // 
            // gboxSelectProductionRuns
            // 
            appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.gboxSelectProductionRuns.Appearance = appearance1;
            this.gboxSelectProductionRuns.Controls.Add(this.cboProductList);
            this.gboxSelectProductionRuns.Controls.Add(this.lblSelectProduct);
            this.gboxSelectProductionRuns.Controls.Add(this.lstProductionRuns);
            this.gboxSelectProductionRuns.Controls.Add(this.ultraGroupBox1);
            this.gboxSelectProductionRuns.Controls.Add(this.lblChooseProdRun);
            appearance2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gboxSelectProductionRuns.HeaderAppearance = appearance2;
            this.gboxSelectProductionRuns.Location = new System.Drawing.Point(3, 3);
            this.gboxSelectProductionRuns.Name = "gboxSelectProductionRuns";
            this.gboxSelectProductionRuns.Size = new System.Drawing.Size(300, 389);
            this.gboxSelectProductionRuns.TabIndex = 0;
            this.gboxSelectProductionRuns.Text = "Select Product";
            // 
            // cboProductList
            // 
            this.cboProductList.FormattingEnabled = true;
            this.cboProductList.Location = new System.Drawing.Point(76, 34);
            this.cboProductList.Name = "cboProductList";
            this.cboProductList.Size = new System.Drawing.Size(200, 21);
            this.cboProductList.TabIndex = 9;
            this.cboProductList.SelectedIndexChanged += new System.EventHandler(this.cboProductList_SelectedIndexChanged);
            // 
            // lblSelectProduct
            // 
            this.lblSelectProduct.Location = new System.Drawing.Point(16, 37);
            this.lblSelectProduct.Name = "lblSelectProduct";
            this.lblSelectProduct.Size = new System.Drawing.Size(54, 23);
            this.lblSelectProduct.TabIndex = 8;
            this.lblSelectProduct.Text = "Product:";
            // 
            // lstProductionRuns
            // 
            appearance3.BackColor = System.Drawing.Color.White;
            this.lstProductionRuns.Appearance = appearance3;
            this.lstProductionRuns.ItemSettings.HideSelection = false;
            this.lstProductionRuns.Location = new System.Drawing.Point(16, 240);
            this.lstProductionRuns.Name = "lstProductionRuns";
            this.lstProductionRuns.Size = new System.Drawing.Size(269, 117);
            this.lstProductionRuns.TabIndex = 6;
            this.lstProductionRuns.Text = "lstProductionRuns";
            this.lstProductionRuns.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.List;
            this.lstProductionRuns.ViewSettingsList.ImageSize = new System.Drawing.Size(0, 0);
            this.lstProductionRuns.ViewSettingsList.MultiColumn = false;
            this.lstProductionRuns.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.lstProductionRuns_ItemSelectionChanged);
            // 
            // ultraGroupBox1
            // 
            this.ultraGroupBox1.Controls.Add(this.txtProdRuns);
            this.ultraGroupBox1.Controls.Add(this.lblNumberOfRuns);
            this.ultraGroupBox1.Controls.Add(this.dtpToDate);
            this.ultraGroupBox1.Controls.Add(this.lblBatchDateTo);
            this.ultraGroupBox1.Controls.Add(this.lblFromDate);
            this.ultraGroupBox1.Controls.Add(this.dtpFromDate);
            this.ultraGroupBox1.Controls.Add(this.rdoBatchDate);
            appearance4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultraGroupBox1.HeaderAppearance = appearance4;
            this.ultraGroupBox1.Location = new System.Drawing.Point(16, 64);
            this.ultraGroupBox1.Name = "ultraGroupBox1";
            this.ultraGroupBox1.Size = new System.Drawing.Size(269, 141);
            this.ultraGroupBox1.TabIndex = 5;
            this.ultraGroupBox1.Text = "Show Batches";
            // 
            // txtProdRuns
            // 
            this.txtProdRuns.Location = new System.Drawing.Point(156, 50);
            this.txtProdRuns.Name = "txtProdRuns";
            this.txtProdRuns.Size = new System.Drawing.Size(37, 21);
            this.txtProdRuns.TabIndex = 7;
            this.txtProdRuns.Text = "5";
            this.txtProdRuns.ValueChanged += new System.EventHandler(this.txtProdRuns_ValueChanged);
            // 
            // lblNumberOfRuns
            // 
            this.lblNumberOfRuns.Location = new System.Drawing.Point(60, 53);
            this.lblNumberOfRuns.Name = "lblNumberOfRuns";
            this.lblNumberOfRuns.Size = new System.Drawing.Size(90, 14);
            this.lblNumberOfRuns.TabIndex = 6;
            this.lblNumberOfRuns.Text = "Number of Runs:";
            // 
            // dtpToDate
            // 
            appearance5.BackColor = System.Drawing.Color.White;
            this.dtpToDate.Appearance = appearance5;
            this.dtpToDate.Location = new System.Drawing.Point(156, 104);
            this.dtpToDate.Name = "dtpToDate";
            this.dtpToDate.Size = new System.Drawing.Size(94, 21);
            this.dtpToDate.TabIndex = 5;
            this.dtpToDate.ValueChanged += new System.EventHandler(this.dtpToDate_ValueChanged);
            // 
            // lblBatchDateTo
            // 
            this.lblBatchDateTo.Location = new System.Drawing.Point(112, 108);
            this.lblBatchDateTo.Name = "lblBatchDateTo";
            this.lblBatchDateTo.Size = new System.Drawing.Size(23, 13);
            this.lblBatchDateTo.TabIndex = 4;
            this.lblBatchDateTo.Text = "To:";
            // 
            // lblFromDate
            // 
            this.lblFromDate.Location = new System.Drawing.Point(112, 81);
            this.lblFromDate.Name = "lblFromDate";
            this.lblFromDate.Size = new System.Drawing.Size(38, 13);
            this.lblFromDate.TabIndex = 3;
            this.lblFromDate.Text = "From:";
            // 
            // dtpFromDate
            // 
            appearance6.BackColor = System.Drawing.Color.White;
            this.dtpFromDate.Appearance = appearance6;
            this.dtpFromDate.Location = new System.Drawing.Point(156, 77);
            this.dtpFromDate.Name = "dtpFromDate";
            this.dtpFromDate.Size = new System.Drawing.Size(94, 21);
            this.dtpFromDate.TabIndex = 2;
            this.dtpFromDate.ValueChanged += new System.EventHandler(this.dtpFromDate_ValueChanged);
            // 
            // rdoBatchDate
            // 
            this.rdoBatchDate.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.rdoBatchDate.CheckedIndex = 0;
            valueListItem1.DataValue = "Runs";
            valueListItem1.DisplayText = " Most Recent Batches";
            valueListItem2.DataValue = "Date";
            valueListItem2.DisplayText = " Batch Date";
            this.rdoBatchDate.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2});
            this.rdoBatchDate.ItemSpacingVertical = 36;
            this.rdoBatchDate.Location = new System.Drawing.Point(15, 13);
            this.rdoBatchDate.Name = "rdoBatchDate";
            this.rdoBatchDate.Size = new System.Drawing.Size(178, 85);
            this.rdoBatchDate.TabIndex = 1;
            this.rdoBatchDate.Text = " Most Recent Batches";
            this.rdoBatchDate.ValueChanged += new System.EventHandler(this.rdoBatchDate_ValueChanged);
            // 
            // lblChooseProdRun
            // 
            this.lblChooseProdRun.Location = new System.Drawing.Point(16, 221);
            this.lblChooseProdRun.Name = "lblChooseProdRun";
            this.lblChooseProdRun.Size = new System.Drawing.Size(126, 13);
            this.lblChooseProdRun.TabIndex = 4;
            this.lblChooseProdRun.Text = "Choose Batch";
            // 
            // HistoryReportsSelector
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.gboxSelectProductionRuns);
            this.Name = "HistoryReportsSelector";
            this.Size = new System.Drawing.Size(303, 392);
            ((System.ComponentModel.ISupportInitialize)(this.gboxSelectProductionRuns)).EndInit();
            this.gboxSelectProductionRuns.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.lstProductionRuns)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGroupBox1)).EndInit();
            this.ultraGroupBox1.ResumeLayout(false);
            this.ultraGroupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtProdRuns)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtpToDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dtpFromDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.rdoBatchDate)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private Infragistics.Win.Misc.UltraGroupBox gboxSelectProductionRuns;
        private Infragistics.Win.UltraWinListView.UltraListView lstProductionRuns;
        private Infragistics.Win.Misc.UltraGroupBox ultraGroupBox1;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor dtpToDate;
        private Infragistics.Win.Misc.UltraLabel lblBatchDateTo;
        private Infragistics.Win.Misc.UltraLabel lblFromDate;
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor dtpFromDate;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdoBatchDate;
        private Infragistics.Win.Misc.UltraLabel lblChooseProdRun;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProdRuns;
        private Infragistics.Win.Misc.UltraLabel lblNumberOfRuns;
        private Infragistics.Win.Misc.UltraLabel lblSelectProduct;
        private System.Windows.Forms.ComboBox cboProductList;
    }
}
