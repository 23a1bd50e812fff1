namespace MimeRia.Modules.Inventory.Views.User_Control
{
    partial class EditInventory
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
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            this.btnCancel = new Infragistics.Win.Misc.UltraButton();
            this.btnOK = new Infragistics.Win.Misc.UltraButton();
            this.txtAvailable = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtAllocated = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtInStock = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.txtLength = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblAvailable = new Infragistics.Win.Misc.UltraLabel();
            this.lblAllocated = new Infragistics.Win.Misc.UltraLabel();
            this.lblInStock = new Infragistics.Win.Misc.UltraLabel();
            this.lblLength = new Infragistics.Win.Misc.UltraLabel();
            this.lblLocation = new Infragistics.Win.Misc.UltraLabel();
            this.cbLocation1 = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            ((System.ComponentModel.ISupportInitialize)(this.txtAvailable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAllocated)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInStock)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLength)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLocation1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(154, 152);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(80, 23);
            this.btnCancel.TabIndex = 23;
            this.btnCancel.Text = "Cancel";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(59, 152);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(79, 23);
            this.btnOK.TabIndex = 22;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // txtAvailable
            // 
            this.txtAvailable.Location = new System.Drawing.Point(59, 113);
            this.txtAvailable.Name = "txtAvailable";
            this.txtAvailable.ReadOnly = true;
            this.txtAvailable.Size = new System.Drawing.Size(174, 21);
            this.txtAvailable.TabIndex = 21;
            this.txtAvailable.Text = "0";
            // 
            // txtAllocated
            // 
            this.txtAllocated.Location = new System.Drawing.Point(59, 86);
            this.txtAllocated.MaxLength = 11;
            this.txtAllocated.Name = "txtAllocated";
            this.txtAllocated.Size = new System.Drawing.Size(174, 21);
            this.txtAllocated.TabIndex = 20;
            this.txtAllocated.Text = "0";
            this.txtAllocated.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtAllocated_KeyDown);
            this.txtAllocated.ValueChanged += new System.EventHandler(this.txtAllocated_ValueChanged);
            // 
            // txtInStock
            // 
            this.txtInStock.Location = new System.Drawing.Point(59, 58);
            this.txtInStock.MaxLength = 11;
            this.txtInStock.Name = "txtInStock";
            this.txtInStock.Size = new System.Drawing.Size(174, 21);
            this.txtInStock.TabIndex = 19;
            this.txtInStock.Text = "0";
            this.txtInStock.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtInStock_KeyDown);
            this.txtInStock.ValueChanged += new System.EventHandler(this.txtInStock_ValueChanged);
            // 
            // txtLength
            // 
            this.txtLength.Location = new System.Drawing.Point(59, 32);
            this.txtLength.MaxLength = 14;
            this.txtLength.Name = "txtLength";
            this.txtLength.Size = new System.Drawing.Size(174, 21);
            this.txtLength.TabIndex = 18;
            this.txtLength.Text = "0' 0\"";
            this.txtLength.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtLength_KeyDown);
            // 
            // lblAvailable
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblAvailable.Appearance = appearance1;
            this.lblAvailable.Location = new System.Drawing.Point(0, 111);
            this.lblAvailable.Name = "lblAvailable";
            this.lblAvailable.Size = new System.Drawing.Size(53, 23);
            this.lblAvailable.TabIndex = 16;
            this.lblAvailable.Text = "Available";
            // 
            // lblAllocated
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblAllocated.Appearance = appearance2;
            this.lblAllocated.Location = new System.Drawing.Point(0, 84);
            this.lblAllocated.Name = "lblAllocated";
            this.lblAllocated.Size = new System.Drawing.Size(53, 23);
            this.lblAllocated.TabIndex = 15;
            this.lblAllocated.Text = "Allocated";
            // 
            // lblInStock
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblInStock.Appearance = appearance3;
            this.lblInStock.Location = new System.Drawing.Point(0, 55);
            this.lblInStock.Name = "lblInStock";
            this.lblInStock.Size = new System.Drawing.Size(53, 23);
            this.lblInStock.TabIndex = 14;
            this.lblInStock.Text = "In Stock";
            // 
            // lblLength
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblLength.Appearance = appearance4;
            this.lblLength.Location = new System.Drawing.Point(0, 30);
            this.lblLength.Name = "lblLength";
            this.lblLength.Size = new System.Drawing.Size(53, 23);
            this.lblLength.TabIndex = 13;
            this.lblLength.Text = "Length";
            // 
            // lblLocation
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.lblLocation.Appearance = appearance5;
            this.lblLocation.Location = new System.Drawing.Point(0, 4);
            this.lblLocation.Name = "lblLocation";
            this.lblLocation.Size = new System.Drawing.Size(53, 23);
            this.lblLocation.TabIndex = 12;
            this.lblLocation.Text = "Location";
            // 
            // cbLocation1
            // 
            this.cbLocation1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown;
            this.cbLocation1.ImeMode = System.Windows.Forms.ImeMode.Disable;
            this.cbLocation1.Location = new System.Drawing.Point(59, 4);
            this.cbLocation1.Name = "cbLocation1";
            this.cbLocation1.Size = new System.Drawing.Size(174, 21);
            this.cbLocation1.TabIndex = 24;
            // 
            // EditInventory
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cbLocation1);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.txtAvailable);
            this.Controls.Add(this.txtAllocated);
            this.Controls.Add(this.txtInStock);
            this.Controls.Add(this.txtLength);
            this.Controls.Add(this.lblAvailable);
            this.Controls.Add(this.lblAllocated);
            this.Controls.Add(this.lblInStock);
            this.Controls.Add(this.lblLength);
            this.Controls.Add(this.lblLocation);
            this.Name = "EditInventory";
            this.Size = new System.Drawing.Size(242, 181);
            this.Load += new System.EventHandler(this.EditInventory_Load);
            ((System.ComponentModel.ISupportInitialize)(this.txtAvailable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtAllocated)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtInStock)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLength)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbLocation1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        public Infragistics.Win.Misc.UltraButton btnCancel;
        public Infragistics.Win.Misc.UltraButton btnOK;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAvailable;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtAllocated;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtInStock;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtLength;
        private Infragistics.Win.Misc.UltraLabel lblAvailable;
        private Infragistics.Win.Misc.UltraLabel lblAllocated;
        private Infragistics.Win.Misc.UltraLabel lblInStock;
        private Infragistics.Win.Misc.UltraLabel lblLength;
        private Infragistics.Win.Misc.UltraLabel lblLocation;
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbLocation1;
    }
}
