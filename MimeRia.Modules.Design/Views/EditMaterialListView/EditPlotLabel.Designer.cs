using Infragistics.Win.Misc;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    partial class EditPlotLabel
    {
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Dispose function
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Init function
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            this.lblCpl = new UltraLabel();
            this.lblCurrentPlotLabel = new UltraLabel();
            this.lblNewPlotLabel = new UltraLabel();
            this.txtNewPlotLabel = new System.Windows.Forms.TextBox();
            this.BtnCancel = new UltraButton();
            this.BtnOK = new UltraButton();
            this.SuspendLayout();
            // 
            // lblCpl
            // 
            appearance.TextHAlignAsString = "Right";
            appearance.TextVAlignAsString = "Middle";
            this.lblCpl.Appearance = appearance;
            this.lblCpl.Location = new System.Drawing.Point(12, 8);
            this.lblCpl.Name = "lblCpl";
            this.lblCpl.Size = new System.Drawing.Size(106, 23);
            this.lblCpl.TabIndex = 0;
            this.lblCpl.Text = "Current Plot Label :";
            // 
            // lblCurrentPlotLabel
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblCurrentPlotLabel.Appearance = appearance1;
            this.lblCurrentPlotLabel.Location = new System.Drawing.Point(124, 8);
            this.lblCurrentPlotLabel.Name = "lblCurrentPlotLabel";
            this.lblCurrentPlotLabel.Size = new System.Drawing.Size(234, 23);
            this.lblCurrentPlotLabel.TabIndex = 0;
            this.lblCurrentPlotLabel.Text = "[LABEL]";
            // 
            // lblNewPlotLabel
            // 
            appearance2.TextHAlignAsString = "Right";
            appearance2.TextVAlignAsString = "Middle";
            this.lblNewPlotLabel.Appearance = appearance2;
            this.lblNewPlotLabel.Location = new System.Drawing.Point(3, 39);
            this.lblNewPlotLabel.Name = "lblNewPlotLabel";
            this.lblNewPlotLabel.Size = new System.Drawing.Size(115, 23);
            this.lblNewPlotLabel.TabIndex = 0;
            this.lblNewPlotLabel.Text = "New Base Plot Label :";
            // 
            // txtNewPlotLabel
            // 
            this.txtNewPlotLabel.Location = new System.Drawing.Point(124, 40);
            this.txtNewPlotLabel.Name = "txtNewPlotLabel";
            this.txtNewPlotLabel.Size = new System.Drawing.Size(236, 20);
            this.txtNewPlotLabel.TabIndex = 1;
            this.txtNewPlotLabel.Text = "(auto)";
            // 
            // BtnCancel
            // 
            this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            BtnCancel.Location = new System.Drawing.Point(285, 72);
            this.BtnCancel.Name = "BtnCancel";
            this.BtnCancel.Size = new System.Drawing.Size(75, 23);
            this.BtnCancel.TabIndex = 3;
            this.BtnCancel.Text = "Cancel";
            // 
            // BtnOK
            // 
            this.BtnOK.Location = new System.Drawing.Point(227, 72);
            this.BtnOK.Name = "BtnOK";
            this.BtnOK.Size = new System.Drawing.Size(52, 23);
            this.BtnOK.TabIndex = 2;
            this.BtnOK.Text = "OK";
            this.BtnOK.Click += new System.EventHandler(this.BtnOK_Click);

            // 
            // EditPlotLabel
            // 
            this.AcceptButton = this.BtnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BtnCancel;
            this.ClientSize = new System.Drawing.Size(370, 106);
            this.Controls.Add(this.BtnOK);
            this.Controls.Add(this.BtnCancel);
            this.Controls.Add(this.txtNewPlotLabel);
            this.Controls.Add(this.lblCurrentPlotLabel);
            this.Controls.Add(this.lblNewPlotLabel);
            this.Controls.Add(this.lblCpl);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EditPlotLabel";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Plot Label";
            this.Load += new System.EventHandler(this.EditPlotLabel_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
     
        // UI Components
        private Infragistics.Win.Misc.UltraLabel lblCpl;
        private Infragistics.Win.Misc.UltraLabel lblCurrentPlotLabel;
        private Infragistics.Win.Misc.UltraLabel lblNewPlotLabel;
        private System.Windows.Forms.TextBox txtNewPlotLabel;
        private Infragistics.Win.Misc.UltraButton BtnCancel;
        private Infragistics.Win.Misc.UltraButton BtnOK;
    }
}
