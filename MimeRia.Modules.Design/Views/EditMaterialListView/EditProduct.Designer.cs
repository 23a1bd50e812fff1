using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

namespace MimeRia.Modules.Design.Views.EditMaterialListView
{
    partial class EditProduct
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
            Infragistics.Win.UltraWinEditors.EditorButton editorButton = new Infragistics.Win.UltraWinEditors.EditorButton();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.lblCP = new UltraLabel();
            this.lblCurrentProduct = new UltraLabel();
            this.lblNewProd = new UltraLabel();
            this.btnCancel = new UltraButton();
            this.btnOK = new UltraButton();
            this.txtProduct = new UltraTextEditor();
            this.btnAvailableProducts = new UltraButton();
            ((System.ComponentModel.ISupportInitialize)(this.txtProduct)).BeginInit();
            this.SuspendLayout();
            // 
            // lblCP
            // 
            appearance.TextHAlignAsString = "Left";
            appearance.TextVAlignAsString = "Middle";
            this.lblCP.Appearance = appearance;
            this.lblCP.Location = new System.Drawing.Point(12, 12);
            this.lblCP.Name = "lblCP";
            this.lblCP.Size = new System.Drawing.Size(98, 23);
            this.lblCP.TabIndex = 0;
            this.lblCP.Text = "Current Product :";
            // 
            // lblCurrentProduct
            // 
            appearance1.TextHAlignAsString = "Left";
            appearance1.TextVAlignAsString = "Middle";
            this.lblCurrentProduct.Appearance = appearance1;
            this.lblCurrentProduct.Location = new System.Drawing.Point(101, 12);
            this.lblCurrentProduct.Name = "lblCurrentProduct";
            this.lblCurrentProduct.Size = new System.Drawing.Size(212, 23);
            this.lblCurrentProduct.TabIndex = 0;
            this.lblCurrentProduct.Text = "ABC";
            // 
            // lblNewProd
            // 
            appearance2.TextHAlignAsString = "Left";
            appearance2.TextVAlignAsString = "Middle";
            this.lblNewProd.Appearance = appearance2;
            this.lblNewProd.Location = new System.Drawing.Point(12, 41);
            this.lblNewProd.Name = "lblNewProd";
            this.lblNewProd.Size = new System.Drawing.Size(75, 23);
            this.lblNewProd.TabIndex = 0;
            this.lblNewProd.Text = "New Product";
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            btnCancel.Location = new System.Drawing.Point(238, 80);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 3;
            this.btnCancel.Text = "Cancel";
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(157, 80);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 2;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // txtProduct
            // 
            appearance3.TextHAlignAsString = "Center";
            editorButton.Appearance = appearance3;
            editorButton.Text = "...";
            this.txtProduct.ButtonsRight.Add(editorButton);
            this.txtProduct.Location = new System.Drawing.Point(101, 43);
            this.txtProduct.Name = "txtProduct";
            this.txtProduct.ReadOnly = true;
            this.txtProduct.Size = new System.Drawing.Size(212, 21);
            this.txtProduct.TabIndex = 1;
            this.txtProduct.EditorButtonClick += new Infragistics.Win.UltraWinEditors.EditorButtonEventHandler(this.txtProduct_EditorButtonClick);
            // 
            // btnAvailableProducts
            // 
            btnAvailableProducts.Location = new System.Drawing.Point(12, 80);
            this.btnAvailableProducts.Name = "btnAvailableProducts";
            this.btnAvailableProducts.Size = new System.Drawing.Size(112, 23);
            this.btnAvailableProducts.TabIndex = 4;
            this.btnAvailableProducts.Text = "Available Products";
            this.btnAvailableProducts.Click += new System.EventHandler(this.btnAvailableProducts_Click);
            // 
            // EditProduct
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(323, 115);
            this.Controls.Add(this.btnAvailableProducts);
            this.Controls.Add(this.txtProduct);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.lblCurrentProduct);
            this.Controls.Add(this.lblNewProd);
            this.Controls.Add(this.lblCP);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "EditProduct";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Edit Product";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.EditProduct_FormClosing);
            this.Load += new System.EventHandler(this.EditProduct_Load);
            ((System.ComponentModel.ISupportInitialize)(this.txtProduct)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
     
        // UI Components
        private Infragistics.Win.Misc.UltraLabel lblCP;
        private Infragistics.Win.Misc.UltraLabel lblCurrentProduct;
        private Infragistics.Win.Misc.UltraLabel lblNewProd;
        private Infragistics.Win.Misc.UltraButton btnCancel;
        private Infragistics.Win.Misc.UltraButton btnOK;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtProduct;
        private Infragistics.Win.Misc.UltraButton btnAvailableProducts;
    }
}
