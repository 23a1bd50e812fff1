namespace MimeRia.Modules.CutConfig
{
    partial class frmOptimizerSettingsView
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
                if(components != null)
                    components.Dispose();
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
            System.ComponentModel.ComponentResourceManager resources =
                                        new System.ComponentModel.ComponentResourceManager(typeof(frmOptimizerSettingsView));
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.txtSearchDepth = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtMathVariance = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblSearchDepth = new Infragistics.Win.Misc.UltraLabel();
            this.lblMathVariance = new Infragistics.Win.Misc.UltraLabel();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtSearchDepth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMathVariance)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Transparent;
            this.panel1.Controls.Add(this.btnCancel);
            this.panel1.Controls.Add(this.btnOK);
            this.panel1.Controls.Add(this.txtSearchDepth);
            this.panel1.Controls.Add(this.txtMathVariance);
            this.panel1.Controls.Add(this.lblSearchDepth);
            this.panel1.Controls.Add(this.lblMathVariance);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(269, 132);
            this.panel1.TabIndex = 0;
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(184, 94);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 4;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(103, 94);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 4;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // txtSearchDepth
            // 
            this.txtSearchDepth.Location = new System.Drawing.Point(132, 50);
            this.txtSearchDepth.Name = "txtSearchDepth";
            this.txtSearchDepth.Size = new System.Drawing.Size(97, 21);
            this.txtSearchDepth.TabIndex = 3;
            this.txtSearchDepth.Leave += new System.EventHandler(this.txtSearchDepth_Leave);
            // 
            // txtMathVariance
            // 
            this.txtMathVariance.Location = new System.Drawing.Point(132, 18);
            this.txtMathVariance.Name = "txtMathVariance";
            this.txtMathVariance.Size = new System.Drawing.Size(97, 21);
            this.txtMathVariance.TabIndex = 2;
            this.txtMathVariance.Leave += new System.EventHandler(this.txtMathVariance_Leave);
            // 
            // lblSearchDepth
            // 
            this.lblSearchDepth.Location = new System.Drawing.Point(12, 50);
            this.lblSearchDepth.Name = "lblSearchDepth";
            this.lblSearchDepth.Size = new System.Drawing.Size(114, 23);
            this.lblSearchDepth.TabIndex = 1;
            this.lblSearchDepth.Text = "Search Depth";
            // 
            // lblMathVariance
            // 
            this.lblMathVariance.Location = new System.Drawing.Point(12, 21);
            this.lblMathVariance.Name = "lblMathVariance";
            this.lblMathVariance.Size = new System.Drawing.Size(114, 23);
            this.lblMathVariance.TabIndex = 0;
            this.lblMathVariance.Text = "Math Variance (mm)";
            // 
            // frmOptimizerSettingsView
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(269, 132);
            this.Controls.Add(this.panel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmOptimizerSettingsView";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Optimizer Settings";
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtSearchDepth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtMathVariance)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel panel1;
        private Infragistics.Win.Misc.UltraLabel lblSearchDepth;
        private Infragistics.Win.Misc.UltraLabel lblMathVariance;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        [Modules.CutConfig.Interface.ConfigKey("SearchDepth")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtSearchDepth;
        [Modules.CutConfig.Interface.ConfigKey("MathVariance")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtMathVariance;

    }
}
