using MimeRia.Modules.CutConfig.Interface;

namespace MimeRia.Modules.CutConfig
{
    partial class frmHundeggerSettingsSawsView
    {
        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinTabControl.UltraTabControl ultraTabControl1;
        private Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage ultraTabSharedControlsPage1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl1;
        private System.Windows.Forms.Panel panel1;
        private Infragistics.Win.UltraWinTabControl.UltraTabPageControl ultraTabPageControl2;
        private System.Windows.Forms.Panel panel2;
        private Infragistics.Win.Misc.UltraLabel lblMachineNumber;
        private Infragistics.Win.Misc.UltraLabel lblMaximumPartDepth;
        private Infragistics.Win.Misc.UltraLabel lblDefaultPartDepth;
        [ConfigKey("HundeggerMachineNumber")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtMachineNumber;
        private Infragistics.Win.Misc.UltraLabel lblDefaultDrafter;
        [ConfigKey("BVXConsolidateParts")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxConsolidatePartsBVX;
        private Infragistics.Win.Misc.UltraLabel lblBVXVersion;
        private Infragistics.Win.Misc.UltraLabel lblBVXFileExtension;
        [ConfigKey("HundeggerBVX")]
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ckbxCreateBVX;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtDefaultDrafter;
        [ConfigKey("HundeggerBVXVersion")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBVXVersion;
        [ConfigKey("HundeggerBVXExtension")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtBVXFileExtension;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        [ConfigKey("HundeggerMaxPartDepth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnMaxPartDepth;
        [ConfigKey("Drafter")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtDefaultDrafterHundegger;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        [ConfigKey("HundeggerDefaultPartDepth")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnDefaultPartDepth;
        [ConfigKey("HundeggerBoardRotation")]
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor spnBoardRotationHundegger;

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab1 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            Infragistics.Win.UltraWinTabControl.UltraTab ultraTab2 = new Infragistics.Win.UltraWinTabControl.UltraTab();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmHundeggerSettingsSawsView));
            this.ultraTabPageControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panel1 = new System.Windows.Forms.Panel();
            this.spnDefaultPartDepth = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.spnMaxPartDepth = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtMachineNumber = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblMaximumPartDepth = new Infragistics.Win.Misc.UltraLabel();
            this.lblDefaultPartDepth = new Infragistics.Win.Misc.UltraLabel();
            this.lblMachineNumber = new Infragistics.Win.Misc.UltraLabel();
            this.ultraTabPageControl2 = new Infragistics.Win.UltraWinTabControl.UltraTabPageControl();
            this.panel2 = new System.Windows.Forms.Panel();
            this.spnBoardRotationHundegger = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.txtDefaultDrafterHundegger = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.txtDefaultDrafter = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtBVXVersion = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtBVXFileExtension = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblDefaultDrafter = new Infragistics.Win.Misc.UltraLabel();
            this.ckbxConsolidatePartsBVX = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lblBVXVersion = new Infragistics.Win.Misc.UltraLabel();
            this.lblBVXFileExtension = new Infragistics.Win.Misc.UltraLabel();
            this.ckbxCreateBVX = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ultraTabControl1 = new Infragistics.Win.UltraWinTabControl.UltraTabControl();
            this.ultraTabSharedControlsPage1 = new Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.ultraTabPageControl1.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnDefaultPartDepth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMaxPartDepth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMachineNumber)).BeginInit();
            this.ultraTabPageControl2.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnBoardRotationHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultDrafterHundegger)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultDrafter)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBVXVersion)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBVXFileExtension)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).BeginInit();
            this.ultraTabControl1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ultraTabPageControl1
            // 
            this.ultraTabPageControl1.Controls.Add(this.panel1);
            this.ultraTabPageControl1.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraTabPageControl1.Name = "ultraTabPageControl1";
            this.ultraTabPageControl1.Size = new System.Drawing.Size(319, 219);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.spnDefaultPartDepth);
            this.panel1.Controls.Add(this.spnMaxPartDepth);
            this.panel1.Controls.Add(this.txtMachineNumber);
            this.panel1.Controls.Add(this.lblMaximumPartDepth);
            this.panel1.Controls.Add(this.lblDefaultPartDepth);
            this.panel1.Controls.Add(this.lblMachineNumber);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(319, 219);
            this.panel1.TabIndex = 0;
            // 
            // spnDefaultPartDepth
            // 
            this.spnDefaultPartDepth.Location = new System.Drawing.Point(152, 52);
            this.spnDefaultPartDepth.MaskInput = "nnn.nn";
            this.spnDefaultPartDepth.MaxValue = 458;
            this.spnDefaultPartDepth.MinValue = 100;
            this.spnDefaultPartDepth.Name = "spnDefaultPartDepth";
            this.spnDefaultPartDepth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnDefaultPartDepth.PromptChar = ' ';
            this.spnDefaultPartDepth.Size = new System.Drawing.Size(80, 21);
            this.spnDefaultPartDepth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnDefaultPartDepth.TabIndex = 64;
            // 
            // spnMaxPartDepth
            // 
            this.spnMaxPartDepth.Location = new System.Drawing.Point(152, 96);
            this.spnMaxPartDepth.MaskInput = "nnnnn.nn";
            this.spnMaxPartDepth.MaxValue = 10000;
            this.spnMaxPartDepth.MinValue = 0;
            this.spnMaxPartDepth.Name = "spnMaxPartDepth";
            this.spnMaxPartDepth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double;
            this.spnMaxPartDepth.PromptChar = ' ';
            this.spnMaxPartDepth.Size = new System.Drawing.Size(80, 21);
            this.spnMaxPartDepth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnMaxPartDepth.TabIndex = 63;
            // 
            // txtMachineNumber
            // 
            this.txtMachineNumber.Location = new System.Drawing.Point(152, 14);
            this.txtMachineNumber.Name = "txtMachineNumber";
            this.txtMachineNumber.Size = new System.Drawing.Size(80, 21);
            this.txtMachineNumber.TabIndex = 3;
            this.txtMachineNumber.Leave += new System.EventHandler(this.txtMachineNumber_Leave);
            // 
            // lblMaximumPartDepth
            // 
            this.lblMaximumPartDepth.Location = new System.Drawing.Point(14, 96);
            this.lblMaximumPartDepth.Name = "lblMaximumPartDepth";
            this.lblMaximumPartDepth.Size = new System.Drawing.Size(140, 23);
            this.lblMaximumPartDepth.TabIndex = 2;
            this.lblMaximumPartDepth.Text = "Maximum Part Depth (mm)";
            // 
            // lblDefaultPartDepth
            // 
            this.lblDefaultPartDepth.Location = new System.Drawing.Point(14, 56);
            this.lblDefaultPartDepth.Name = "lblDefaultPartDepth";
            this.lblDefaultPartDepth.Size = new System.Drawing.Size(132, 23);
            this.lblDefaultPartDepth.TabIndex = 1;
            this.lblDefaultPartDepth.Text = "Default Part Depth (mm)";
            // 
            // lblMachineNumber
            // 
            this.lblMachineNumber.Location = new System.Drawing.Point(14, 17);
            this.lblMachineNumber.Name = "lblMachineNumber";
            this.lblMachineNumber.Size = new System.Drawing.Size(114, 23);
            this.lblMachineNumber.TabIndex = 0;
            this.lblMachineNumber.Text = "Machine Number";
            // 
            // ultraTabPageControl2
            // 
            this.ultraTabPageControl2.Controls.Add(this.panel2);
            this.ultraTabPageControl2.Location = new System.Drawing.Point(1, 23);
            this.ultraTabPageControl2.Name = "ultraTabPageControl2";
            this.ultraTabPageControl2.Size = new System.Drawing.Size(319, 219);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.White;
            this.panel2.Controls.Add(this.spnBoardRotationHundegger);
            this.panel2.Controls.Add(this.txtDefaultDrafterHundegger);
            this.panel2.Controls.Add(this.ultraLabel1);
            this.panel2.Controls.Add(this.ultraLabel2);
            this.panel2.Controls.Add(this.txtDefaultDrafter);
            this.panel2.Controls.Add(this.txtBVXVersion);
            this.panel2.Controls.Add(this.txtBVXFileExtension);
            this.panel2.Controls.Add(this.lblDefaultDrafter);
            this.panel2.Controls.Add(this.ckbxConsolidatePartsBVX);
            this.panel2.Controls.Add(this.lblBVXVersion);
            this.panel2.Controls.Add(this.lblBVXFileExtension);
            this.panel2.Controls.Add(this.ckbxCreateBVX);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel2.Location = new System.Drawing.Point(0, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(319, 219);
            this.panel2.TabIndex = 0;
            // 
            // spnBoardRotationHundegger
            // 
            this.spnBoardRotationHundegger.Location = new System.Drawing.Point(151, 131);
            this.spnBoardRotationHundegger.MaxValue = 180;
            this.spnBoardRotationHundegger.MinValue = 0;
            this.spnBoardRotationHundegger.Name = "spnBoardRotationHundegger";
            this.spnBoardRotationHundegger.PromptChar = ' ';
            this.spnBoardRotationHundegger.Size = new System.Drawing.Size(75, 21);
            this.spnBoardRotationHundegger.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.spnBoardRotationHundegger.TabIndex = 137;
            // 
            // txtDefaultDrafterHundegger
            // 
            this.txtDefaultDrafterHundegger.Location = new System.Drawing.Point(151, 161);
            this.txtDefaultDrafterHundegger.Name = "txtDefaultDrafterHundegger";
            this.txtDefaultDrafterHundegger.Size = new System.Drawing.Size(159, 21);
            this.txtDefaultDrafterHundegger.TabIndex = 14;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.Location = new System.Drawing.Point(5, 164);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(120, 23);
            this.ultraLabel1.TabIndex = 12;
            this.ultraLabel1.Text = "Default Drafter";
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(5, 135);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(146, 23);
            this.ultraLabel2.TabIndex = 11;
            this.ultraLabel2.Text = "Board Rotation (degrees)";
            // 
            // txtDefaultDrafter
            // 
            this.txtDefaultDrafter.Location = new System.Drawing.Point(199, 225);
            this.txtDefaultDrafter.Name = "txtDefaultDrafter";
            this.txtDefaultDrafter.Size = new System.Drawing.Size(100, 21);
            this.txtDefaultDrafter.TabIndex = 10;
            // 
            // txtBVXVersion
            // 
            this.txtBVXVersion.Location = new System.Drawing.Point(151, 72);
            this.txtBVXVersion.Name = "txtBVXVersion";
            this.txtBVXVersion.Size = new System.Drawing.Size(159, 21);
            this.txtBVXVersion.TabIndex = 8;
            // 
            // txtBVXFileExtension
            // 
            this.txtBVXFileExtension.Location = new System.Drawing.Point(151, 43);
            this.txtBVXFileExtension.Name = "txtBVXFileExtension";
            this.txtBVXFileExtension.Size = new System.Drawing.Size(159, 21);
            this.txtBVXFileExtension.TabIndex = 7;
            // 
            // lblDefaultDrafter
            // 
            this.lblDefaultDrafter.Location = new System.Drawing.Point(69, 228);
            this.lblDefaultDrafter.Name = "lblDefaultDrafter";
            this.lblDefaultDrafter.Size = new System.Drawing.Size(120, 23);
            this.lblDefaultDrafter.TabIndex = 6;
            this.lblDefaultDrafter.Text = "Default Drafter";
            // 
            // ckbxConsolidatePartsBVX
            // 
            this.ckbxConsolidatePartsBVX.Location = new System.Drawing.Point(31, 104);
            this.ckbxConsolidatePartsBVX.Name = "ckbxConsolidatePartsBVX";
            this.ckbxConsolidatePartsBVX.Size = new System.Drawing.Size(154, 20);
            this.ckbxConsolidatePartsBVX.TabIndex = 3;
            this.ckbxConsolidatePartsBVX.Text = "Consolidate Parts in BVX";
            // 
            // lblBVXVersion
            // 
            this.lblBVXVersion.Location = new System.Drawing.Point(31, 75);
            this.lblBVXVersion.Name = "lblBVXVersion";
            this.lblBVXVersion.Size = new System.Drawing.Size(120, 23);
            this.lblBVXVersion.TabIndex = 2;
            this.lblBVXVersion.Text = "BVX Version";
            // 
            // lblBVXFileExtension
            // 
            this.lblBVXFileExtension.Location = new System.Drawing.Point(31, 46);
            this.lblBVXFileExtension.Name = "lblBVXFileExtension";
            this.lblBVXFileExtension.Size = new System.Drawing.Size(120, 23);
            this.lblBVXFileExtension.TabIndex = 1;
            this.lblBVXFileExtension.Text = "BVX File Extension";
            // 
            // ckbxCreateBVX
            // 
            this.ckbxCreateBVX.Location = new System.Drawing.Point(11, 20);
            this.ckbxCreateBVX.Name = "ckbxCreateBVX";
            this.ckbxCreateBVX.Size = new System.Drawing.Size(120, 20);
            this.ckbxCreateBVX.TabIndex = 0;
            this.ckbxCreateBVX.Text = "Create BVX";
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
            this.ultraTabControl1.Size = new System.Drawing.Size(323, 245);
            this.ultraTabControl1.TabIndex = 0;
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
            this.ultraTabSharedControlsPage1.Size = new System.Drawing.Size(319, 219);
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(258, 271);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 12;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(162, 271);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 11;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmHundeggerSettingsSawsView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(343, 305);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.ultraTabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmHundeggerSettingsSawsView";
            this.Padding = new System.Windows.Forms.Padding(10, 10, 10, 50);
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Hundegger Settings";
            this.ultraTabPageControl1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnDefaultPartDepth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.spnMaxPartDepth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMachineNumber)).EndInit();
            this.ultraTabPageControl2.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spnBoardRotationHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultDrafterHundegger)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtDefaultDrafter)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBVXVersion)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtBVXFileExtension)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraTabControl1)).EndInit();
            this.ultraTabControl1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
