namespace MimeRia.Modules.CutConfig
{
    partial class frmAlpineSettingsSawsView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private System.Windows.Forms.Panel panelSettings;
        private System.Windows.Forms.Panel panelFiles;

        [Interface.ConfigKey("AlpineCostCode")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtDefaultCost;
        private Infragistics.Win.Misc.UltraLabel lblDefaultCost;
        private Infragistics.Win.Misc.UltraLabel lblTrimCut;
        private Infragistics.Win.Misc.UltraLabel lblSawKerf;
        [Interface.ConfigKey("AlpineOptimized")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxOptimizedFiles;

        [Interface.ConfigKey("AlpineLSTExtension")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtLSTFile;
        private Infragistics.Win.Misc.UltraLabel lblLSTFile;
        [Interface.ConfigKey("AlpineLST")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxLST;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        private System.Windows.Forms.BindingSource bindingSourceAlpineSettingsSaw;
        [Interface.ConfigKey("AlpineTrimCut")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnTrimCutWidthAlpine;
        [Interface.ConfigKey("AlpineSawKerf")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnSawKerfWidthAlpine;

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

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAlpineSettingsSawsView));
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelSettings = new System.Windows.Forms.Panel();
            this.spnTrimCutWidthAlpine = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnSawKerfWidthAlpine = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtDefaultCost = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblDefaultCost = new Infragistics.Win.Misc.UltraLabel();
            this.lblTrimCut = new Infragistics.Win.Misc.UltraLabel();
            this.lblSawKerf = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panelFiles = new System.Windows.Forms.Panel();
            this.ckbxOptimizedFiles = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.txtLSTFile = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblLSTFile = new Infragistics.Win.Misc.UltraLabel();
            this.ckbxLST = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.bindingSourceAlpineSettingsSaw = new System.Windows.Forms.BindingSource(this.components);
            this.ultraTabPageControl1.SuspendLayout();
            this.panelSettings.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnTrimCutWidthAlpine)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnSawKerfWidthAlpine)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultCost)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            this.panelFiles.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLSTFile)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bindingSourceAlpineSettingsSaw)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.panelSettings);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(1, 27);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(319, 127);
            // 
            // panelSettings
            // 
            this.panelSettings.BackColor = System.Drawing.Color.White;
            this.panelSettings.Controls.Add(this.spnTrimCutWidthAlpine);
            this.panelSettings.Controls.Add(this.spnSawKerfWidthAlpine);
            this.panelSettings.Controls.Add(this.txtDefaultCost);
            this.panelSettings.Controls.Add(this.lblDefaultCost);
            this.panelSettings.Controls.Add(this.lblTrimCut);
            this.panelSettings.Controls.Add(this.lblSawKerf);
            this.panelSettings.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelSettings.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelSettings.Location = new System.Drawing.Point(0, 0);
            this.panelSettings.Name = "panelSettings";
            this.panelSettings.Size = new System.Drawing.Size(319, 127);
            this.panelSettings.TabIndex = 0;
            // 
            // spnTrimCutWidthAlpine
            // 
            this.spnTrimCutWidthAlpine.Location = new System.Drawing.Point(149, 47);
            this.spnTrimCutWidthAlpine.MaskInput = "nn.nn";
            this.spnTrimCutWidthAlpine.MaxValue = ((object)(20));
            this.spnTrimCutWidthAlpine.MinValue = ((object)(0));
            this.spnTrimCutWidthAlpine.Name = "spnTrimCutWidthAlpine";
            this.spnTrimCutWidthAlpine.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnTrimCutWidthAlpine.PromptChar = ' ';
            this.spnTrimCutWidthAlpine.Size = new System.Drawing.Size(71, 21);
            this.spnTrimCutWidthAlpine.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnTrimCutWidthAlpine.TabIndex = 40;
            // 
            // spnSawKerfWidthAlpine
            // 
            this.spnSawKerfWidthAlpine.Location = new System.Drawing.Point(149, 16);
            this.spnSawKerfWidthAlpine.MaskInput = "nn.nn";
            this.spnSawKerfWidthAlpine.MaxValue = ((object)(20));
            this.spnSawKerfWidthAlpine.MinValue = ((object)(0));
            this.spnSawKerfWidthAlpine.Name = "spnSawKerfWidthAlpine";
            this.spnSawKerfWidthAlpine.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnSawKerfWidthAlpine.PromptChar = ' ';
            this.spnSawKerfWidthAlpine.Size = new System.Drawing.Size(71, 21);
            this.spnSawKerfWidthAlpine.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnSawKerfWidthAlpine.TabIndex = 39;
            // 
            // txtDefaultCost
            // 
            this.txtDefaultCost.Location = new System.Drawing.Point(149, 78);
            this.txtDefaultCost.Margin = new System.Windows.Forms.Padding(5);
            this.txtDefaultCost.Name = "txtDefaultCost";
            this.txtDefaultCost.Size = new System.Drawing.Size(133, 21);
            this.txtDefaultCost.TabIndex = 11;
            // 
            // lblDefaultCost
            // 
            this.lblDefaultCost.Location = new System.Drawing.Point(15, 81);
            this.lblDefaultCost.Margin = new System.Windows.Forms.Padding(3, 3, 3, 5);
            this.lblDefaultCost.Name = "lblDefaultCost";
            this.lblDefaultCost.Size = new System.Drawing.Size(100, 23);
            this.lblDefaultCost.TabIndex = 8;
            this.lblDefaultCost.Text = "Default Cost Code";
            // 
            // lblTrimCut
            // 
            this.lblTrimCut.Location = new System.Drawing.Point(15, 50);
            this.lblTrimCut.Margin = new System.Windows.Forms.Padding(3, 3, 3, 5);
            this.lblTrimCut.Name = "lblTrimCut";
            this.lblTrimCut.Size = new System.Drawing.Size(114, 23);
            this.lblTrimCut.TabIndex = 7;
            this.lblTrimCut.Text = "Trim Cut Width (mm)";
            // 
            // lblSawKerf
            // 
            this.lblSawKerf.Location = new System.Drawing.Point(15, 16);
            this.lblSawKerf.Margin = new System.Windows.Forms.Padding(5);
            this.lblSawKerf.Name = "lblSawKerf";
            this.lblSawKerf.Size = new System.Drawing.Size(114, 23);
            this.lblSawKerf.TabIndex = 6;
            this.lblSawKerf.Text = "Saw Kerf Width (mm)";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panelFiles);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(319, 127);
            // 
            // panelFiles
            // 
            this.panelFiles.BackColor = System.Drawing.Color.White;
            this.panelFiles.Controls.Add(this.ckbxOptimizedFiles);
            this.panelFiles.Controls.Add(this.txtLSTFile);
            this.panelFiles.Controls.Add(this.lblLSTFile);
            this.panelFiles.Controls.Add(this.ckbxLST);
            this.panelFiles.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelFiles.Location = new System.Drawing.Point(0, 0);
            this.panelFiles.Name = "panelFiles";
            this.panelFiles.Size = new System.Drawing.Size(319, 127);
            this.panelFiles.TabIndex = 0;
            // 
            // ckbxOptimizedFiles
            // 
            this.ckbxOptimizedFiles.Location = new System.Drawing.Point(9, 81);
            this.ckbxOptimizedFiles.Name = "ckbxOptimizedFiles";
            this.ckbxOptimizedFiles.Size = new System.Drawing.Size(147, 20);
            this.ckbxOptimizedFiles.TabIndex = 3;
            this.ckbxOptimizedFiles.Text = "Create Optimized Files";
            // 
            // txtLSTFile
            // 
            this.txtLSTFile.Location = new System.Drawing.Point(149, 49);
            this.txtLSTFile.Name = "txtLSTFile";
            this.txtLSTFile.Size = new System.Drawing.Size(145, 21);
            this.txtLSTFile.TabIndex = 2;
            // 
            // lblLSTFile
            // 
            this.lblLSTFile.Location = new System.Drawing.Point(29, 52);
            this.lblLSTFile.Name = "lblLSTFile";
            this.lblLSTFile.Size = new System.Drawing.Size(100, 23);
            this.lblLSTFile.TabIndex = 1;
            this.lblLSTFile.Text = "LST File Extension";
            // 
            // ckbxLST
            // 
            this.ckbxLST.Location = new System.Drawing.Point(9, 14);
            this.ckbxLST.Name = "ckbxLST";
            this.ckbxLST.Size = new System.Drawing.Size(120, 20);
            this.ckbxLST.TabIndex = 0;
            this.ckbxLST.Text = "Create LST File";
            // 
            // ultraTabControl1
            // 
            this.ultraTabControl1.Controls.Add(this.ultraTabSharedControlsPage1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl1);
            this.ultraTabControl1.Controls.Add(this.ultraTabPageControl2);
            this.ultraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraTabControl1.Location = new System.Drawing.Point(10, 10);
            this.ultraTabControl1.Name = "ultraTabControl1";
            this.ultraTabControl1.SharedControlsPage = this.ultraTabSharedControlsPage1;
            this.ultraTabControl1.Size = new System.Drawing.Size(323, 157);
            this.ultraTabControl1.TabIndex = 0;
            this.ultraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.FixedSize;
            this.ultraTabControl1.TabPadding = new System.Drawing.Size(1, 3);
            ultraTab1.Key = "Settings";
            ultraTab1.TabPage = this.ultraTabPageControl1;
            ultraTab1.Text = "Settings";
            ultraTab2.Key = "Files";
            ultraTab2.TabPage = this.ultraTabPageControl2;
            ultraTab2.Text = "Files";
            this.ultraTabControl1.Tabs.AddRange(new Infragistics.Win.UltraWinTabControl.UltraTab[] {
            ultraTab1,
            ultraTab2});
            // 
            // ultraTabSharedControlsPage1
            // 
            this.ultraTabSharedControlsPage1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1";
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(319, 127);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(255, 178);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 6;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Location = new System.Drawing.Point(160, 178);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 5;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmAlpineSettingsSawsView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(343, 217);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.ultraTabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmAlpineSettingsSawsView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 50);
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Alpine Settings";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmAlpineSettingsSawsView_FormClosing);
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panelSettings.ResumeLayout(false);
            this.panelSettings.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnTrimCutWidthAlpine)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnSawKerfWidthAlpine)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultCost)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panelFiles.ResumeLayout(false);
            this.panelFiles.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtLSTFile)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bindingSourceAlpineSettingsSaw)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
