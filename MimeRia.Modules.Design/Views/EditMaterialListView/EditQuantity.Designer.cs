namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    partial class EditQuantity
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

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.ValueListItem valueListItem2 = new Infragistics.Win.ValueListItem();
            this.lblCQ = new Infragistics.Win.Misc.UltraLabel();
            this.lblCurrentQuantity = new Infragistics.Win.Misc.UltraLabel();
            this.rdoQuantity = new Infragistics.Win.UltraWinEditors.UltraOptionSet();
            this.txtNewQuantity = new System.Windows.Forms.TextBox();
            this.txtManipulateQty = new System.Windows.Forms.TextBox();
            this.BtnOK = new Infragistics.Win.Misc.UltraButton();
            this.BtnCancel = new Infragistics.Win.Misc.UltraButton();
            ((System.ComponentModel.ISupportInitialize)(this.rdoQuantity)).BeginInit();
            this.SuspendLayout();
            // 
            // lblCQ
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblCQ.Appearance = appearance1;
            this.lblCQ.Location = new System.Drawing.Point(12, 12);
            this.lblCQ.Name = "lblCQ";
            this.lblCQ.Size = new System.Drawing.Size(100, 23);
            this.lblCQ.TabIndex = 0;
            this.lblCQ.Text = "Current Quantity :";
            // 
            // lblCurrentQuantity
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblCurrentQuantity.Appearance = appearance2;
            this.lblCurrentQuantity.Location = new System.Drawing.Point(106, 12);
            this.lblCurrentQuantity.Name = "lblCurrentQuantity";
            this.lblCurrentQuantity.Size = new System.Drawing.Size(100, 23);
            this.lblCurrentQuantity.TabIndex = 1;
            this.lblCurrentQuantity.Text = "(various)";
            // 
            // rdoQuantity
            // 
            this.rdoQuantity.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            valueListItem1.DataValue = "New";
            valueListItem1.DisplayText = " New Quantity";
            valueListItem2.DataValue = "Manipulate";
            valueListItem2.DisplayText = " +/-Quantity";
            this.rdoQuantity.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1,
            valueListItem2});
            this.rdoQuantity.ItemSpacingVertical = 15;
            this.rdoQuantity.Location = new System.Drawing.Point(21, 47);
            this.rdoQuantity.Name = "rdoQuantity";
            this.rdoQuantity.Size = new System.Drawing.Size(96, 54);
            this.rdoQuantity.TabIndex = 1;
            this.rdoQuantity.TextChanged += new System.EventHandler(this.rdoQuantity_TextChanged);
            // 
            // txtNewQuantity
            // 
            this.txtNewQuantity.Location = new System.Drawing.Point(123, 51);
            this.txtNewQuantity.Name = "txtNewQuantity";
            this.txtNewQuantity.Size = new System.Drawing.Size(51, 20);
            this.txtNewQuantity.TabIndex = 2;
            // 
            // txtManipulateQty
            // 
            this.txtManipulateQty.Location = new System.Drawing.Point(123, 81);
            this.txtManipulateQty.Name = "txtManipulateQty";
            this.txtManipulateQty.Size = new System.Drawing.Size(51, 20);
            this.txtManipulateQty.TabIndex = 3;
            // 
            // BtnOK
            // 
            this.BtnOK.Location = new System.Drawing.Point(38, 124);
            this.BtnOK.Name = "BtnOK";
            this.BtnOK.Size = new System.Drawing.Size(75, 23);
            this.BtnOK.TabIndex = 4;
            this.BtnOK.Text = "OK";
            this.BtnOK.Click += new System.EventHandler(this.BtnOK_Click);
            // 
            // BtnCancel
            // 
            this.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BtnCancel.Location = new System.Drawing.Point(123, 124);
            this.BtnCancel.Name = "BtnCancel";
            this.BtnCancel.Size = new System.Drawing.Size(75, 23);
            this.BtnCancel.TabIndex = 5;
            this.BtnCancel.Text = "Cancel";
            // 
            // EditQuantity
            // 
            this.AcceptButton = this.BtnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(208, 157);
            this.Controls.Add(this.BtnCancel);
            this.Controls.Add(this.BtnOK);
            this.Controls.Add(this.txtManipulateQty);
            this.Controls.Add(this.txtNewQuantity);
            this.Controls.Add(this.rdoQuantity);
            this.Controls.Add(this.lblCurrentQuantity);
            this.Controls.Add(this.lblCQ);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EditQuantity";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Quantity";
            this.Load += new System.EventHandler(this.EditQuantity_Load);
            ((System.ComponentModel.ISupportInitialize)(this.rdoQuantity)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Infragistics.Win.Misc.UltraLabel lblCQ;
        private Infragistics.Win.Misc.UltraLabel lblCurrentQuantity;
        private Infragistics.Win.UltraWinEditors.UltraOptionSet rdoQuantity;
        private System.Windows.Forms.TextBox txtNewQuantity;
        private System.Windows.Forms.TextBox txtManipulateQty;
        private Infragistics.Win.Misc.UltraButton BtnOK;
        private Infragistics.Win.Misc.UltraButton BtnCancel;
    }
}
