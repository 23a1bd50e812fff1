/*
 * Lays out the viewer form: a maximized window whose Crystal viewer fills the area above the
 * Previous, Next and Close buttons, each wired to its click handler.
 */
namespace ReportingFramework
{
    partial class OptiReportViewer
    {
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OptiReportViewer));
            this.crystalReportViewer1 = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.btnPrevRpt = new System.Windows.Forms.Button();
            this.btnNextRpt = new System.Windows.Forms.Button();
            this.btnClose = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // crystalReportViewer1
            // 
            this.crystalReportViewer1.ActiveViewIndex = -1;
            this.crystalReportViewer1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.crystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.crystalReportViewer1.DisplayBackgroundEdge = false;
            this.crystalReportViewer1.DisplayGroupTree = false;
            this.crystalReportViewer1.EnableDrillDown = false;
            this.crystalReportViewer1.Location = new System.Drawing.Point(0, 0);
            this.crystalReportViewer1.Name = "crystalReportViewer1";
            this.crystalReportViewer1.ShowGroupTreeButton = false;
            this.crystalReportViewer1.Size = new System.Drawing.Size(922, 757);
            this.crystalReportViewer1.TabIndex = 0;
            // 
            // btnPrevRpt
            // 
            this.btnPrevRpt.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnPrevRpt.Location = new System.Drawing.Point(359, 763);
            this.btnPrevRpt.Name = "btnPrevRpt";
            this.btnPrevRpt.Size = new System.Drawing.Size(112, 23);
            this.btnPrevRpt.TabIndex = 1;
            this.btnPrevRpt.Text = "< Previous Report";
            this.btnPrevRpt.UseVisualStyleBackColor = true;
            this.btnPrevRpt.Click += new System.EventHandler(this.btnPrevRpt_Click);
            // 
            // btnNextRpt
            // 
            this.btnNextRpt.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnNextRpt.Location = new System.Drawing.Point(477, 763);
            this.btnNextRpt.Name = "btnNextRpt";
            this.btnNextRpt.Size = new System.Drawing.Size(117, 23);
            this.btnNextRpt.TabIndex = 2;
            this.btnNextRpt.Text = "Next Report >";
            this.btnNextRpt.UseVisualStyleBackColor = true;
            this.btnNextRpt.Click += new System.EventHandler(this.btnNextRpt_Click);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.Location = new System.Drawing.Point(835, 763);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(75, 23);
            this.btnClose.TabIndex = 3;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click_1);
            // 
            // OptiReportViewer
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(922, 798);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.btnNextRpt);
            this.Controls.Add(this.crystalReportViewer1);
            this.Controls.Add(this.btnPrevRpt);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "OptiReportViewer";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "Stellar Report Viewer";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.ResumeLayout(false);

        }

        public CrystalDecisions.Windows.Forms.CrystalReportViewer crystalReportViewer1;
        private System.Windows.Forms.Button btnPrevRpt;
        private System.Windows.Forms.Button btnNextRpt;
        private System.Windows.Forms.Button btnClose;
    }
}
